''' <summary>
''' Starts the main window after deleting its settings file, then checks that a fresh file is
''' written with four entries, that monitor SX0 is on, and that the status ends in STOP.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainWindowLoadsWithNoSettingsFile()
        FreshStart()
        IO.File.Delete("S1939071709")
        Dim main As MainForm3 = My.Forms.MainForm3
        main.Show()
        Try
            Dim settings As New Xml.XmlDocument
            settings.Load("S1939071709")
            Assert.Equal(4, settings.DocumentElement.ChildNodes.Count)
            Assert.Equal("1", New XmlDataStore.TextSection().GetText("MonitorSX0"))
            Assert.EndsWith("STOP", main.ToolStripStatusLabel1.Text)
        Finally
            main.Close()
        End Try
    End Sub

End Class
