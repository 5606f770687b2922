''' <summary>
''' UI tests of the SX0 Lokdecoder programmer dialog, which UseProgrammer opens from the main
''' window's menu; each test sets controls and clicks buttons. Button2 writes the decoder and
''' Button1 reads it, while Button3 sets the fields back to fixed values. Button5, Button4 and
''' Button6 save, load and delete profiles, which are kept as .71439 files in the working directory.
''' Answers to prompts are set up with Answer before the click that raises them, and Run waits out
''' each read or write before its status text is checked.
''' </summary>
Public Class DecoderProgrammerTests

    Private Const Title As String = "SX Modu Yapılandırma Aracı"
    ''' <summary>
    ''' The text GetString(1939074170) returns, since that id has no case; while ComboBox3 shows it,
    ''' saving asks for a name.
    ''' </summary>
    Private Const NewProfile As String = "S1939074170"

    ''' <summary>Programmer > SX0 Lokdecoder with the link up, then the main window closed.</summary>
    Private Shared Sub UseProgrammer(ByVal action As Action(Of SettingsDialog, MainForm3))
        Dim main As MainForm3 = OpenMain()
        Try
            UseDialog(Of SettingsDialog)(main.LokdecoderToolStripMenuItem, Title, Sub(dlg) action(dlg, main))
        Finally
            ' Closed in Finally, so a failing assertion still leaves no main window open.
            main.Close()
        End Try
    End Sub

    Private Shared Sub Run(ByVal dlg As SettingsDialog, ByVal button As Button)
        button.PerformClick()
        ' Cancel_Button being enabled again is taken as the sign that the background read or write
        ' has ended and has set its status text.
        WaitFor(Function() dlg.Cancel_Button.Enabled, "the decoder")
    End Sub

    <Fact>
    Public Sub WritesAndReadsTheDecoderPlainAndExtended()
        UseProgrammer(
            Sub(dlg, main)
                dlg.NumericUpDown1.Value = 40
                dlg.ComboBox1.Text = "Aksiyon"
                dlg.NumericUpDown2.Value = 6
                dlg.CheckBox1.Checked = True
                dlg.CheckBox2.Checked = True
                dlg.RadioButton2.Checked = True
                dlg.ComboBox2.Text = CStr(dlg.ComboBox2.Items(3))
                Run(dlg, dlg.Button2)
                Assert.Equal("Decoder geschrieben", dlg.ToolStripStatusLabel1.Text)

                ' Button3 puts NumericUpDown1 at 3 and clears CheckBox2, so the read after it must
                ' bring every value back from the decoder.
                dlg.Button3.PerformClick()
                Assert.Equal(3D, dlg.NumericUpDown1.Value)
                Assert.False(dlg.CheckBox2.Checked)
                Run(dlg, dlg.Button1)
                Assert.Equal("Decoder gelesen", dlg.ToolStripStatusLabel1.Text)
                Assert.Equal(40D, dlg.NumericUpDown1.Value)
                Assert.Equal("Aksiyon", dlg.ComboBox1.Text)
                Assert.Equal(6D, dlg.NumericUpDown2.Value)
                Assert.True(dlg.CheckBox1.Checked)
                Assert.True(dlg.CheckBox2.Checked)
                Assert.True(dlg.RadioButton2.Checked)
                Assert.Equal("4 Genişlemiş Yön Kontrol", dlg.ComboBox2.Text)

                ' CheckBox1 picks the extended values: this plain write clears CheckBox2 on screen
                ' only, so the extended read below brings back True.
                dlg.CheckBox1.Checked = False
                dlg.NumericUpDown1.Value = 41
                dlg.CheckBox2.Checked = False
                Run(dlg, dlg.Button2)
                dlg.CheckBox1.Checked = True
                Run(dlg, dlg.Button1)
                Assert.Equal(41D, dlg.NumericUpDown1.Value)
                Assert.True(dlg.CheckBox2.Checked)
                dlg.CheckBox1.Checked = False
                dlg.Button3.PerformClick()
                ' A plain read fills NumericUpDown1 with 41 but leaves CheckBox1 cleared and
                ' CheckBox2 as Button3 set it.
                Run(dlg, dlg.Button1)
                Assert.Equal(41D, dlg.NumericUpDown1.Value)
                Assert.False(dlg.CheckBox1.Checked)
                Assert.False(dlg.CheckBox2.Checked)
                dlg.Cancel_Button.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub WithTheLinkDownReadAndWriteSaySoAndChangeNoField()
        UseProgrammer(
            Sub(dlg, main)
                Bus.BeginDisconnect()
                WaitFor(Function() Not Bus.IsConnected, "the link down")
                dlg.NumericUpDown1.Value = 50
                Run(dlg, dlg.Button2)
                Assert.StartsWith("Keine Verbindung", dlg.ToolStripStatusLabel1.Text)
                Run(dlg, dlg.Button1)
                Assert.StartsWith("Keine Verbindung", dlg.ToolStripStatusLabel1.Text)
                ' A read that cannot reach the decoder changes no field, so 50 stays.
                Assert.Equal(50D, dlg.NumericUpDown1.Value)
                dlg.Cancel_Button.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub ProfilesAreSavedOverwrittenLoadedAndDeleted()
        ' Removes *.71439 files left by earlier runs.
        For Each old As String In IO.Directory.GetFiles(".", "*.71439")
            IO.File.Delete(old)
        Next
        UseProgrammer(
            Sub(dlg, main)
                dlg.ComboBox3.Text = NewProfile
                dlg.NumericUpDown1.Value = 60
                dlg.CheckBox1.Checked = True
                dlg.ComboBox2.Text = CStr(dlg.ComboBox2.Items(1))
                Answer("Çeşitlilik Profillerin", "OK", "Lok 1")
                dlg.Button5.PerformClick()
                Assert.True(IO.File.Exists("Lok 1.71439"))
                Assert.Equal("Lok 1", dlg.ComboBox3.Text)
                Assert.True(dlg.Button4.Enabled)

                dlg.NumericUpDown1.Value = 61
                ' With Lok 1 selected, saving overwrites the file without a prompt, so the load
                ' below gets 61, not 60.
                dlg.Button5.PerformClick()
                dlg.Button3.PerformClick()
                dlg.CheckBox1.Checked = False
                dlg.ComboBox3.Text = "Lok 1"
                dlg.Button4.PerformClick()
                Assert.Equal(61D, dlg.NumericUpDown1.Value)
                Assert.True(dlg.CheckBox1.Checked)
                Assert.Equal("2 Yön Kontrol", dlg.ComboBox2.Text)

                ' The file carries the root and child names that GetString(1939071424) joins, but
                ' other content. Saving Lok 2 refills the list so Kaputt appears, and loading
                ' Kaputt brings a message and keeps 61.
                IO.File.WriteAllText("Kaputt.71439", "<?xml version=""1.0""?><S1939071407><S1939071393><RS_Type>5</RS_Type><RS_Unit>1</RS_Unit><RS_Row>9</RS_Row><RS_Column>1</RS_Column><RS_Format>1</RS_Format><Drive>0</Drive></S1939071393></S1939071407>")
                dlg.ComboBox3.Text = NewProfile
                Answer("Çeşitlilik Profillerin", "OK", "Lok 2")
                dlg.Button5.PerformClick()
                Assert.True(dlg.ComboBox3.Items.Contains("Kaputt"))
                dlg.ComboBox3.Text = "Kaputt"
                Answer("Dil Bilgisi Verileri", "OK")
                dlg.Button4.PerformClick()
                Assert.Equal(61D, dlg.NumericUpDown1.Value)

                dlg.ComboBox3.Text = "Lok 1"
                ' No keeps the file; the retry with Yes deletes it and takes Lok 1 off the list.
                Answer("Silme yapılandırmayı üzerine yazma", "No")
                dlg.Button6.PerformClick()
                Assert.True(IO.File.Exists("Lok 1.71439"))
                dlg.ComboBox3.Text = "Lok 1"
                Answer("Silme yapılandırmayı üzerine yazma", "Yes")
                dlg.Button6.PerformClick()
                Assert.False(IO.File.Exists("Lok 1.71439"))
                Assert.False(dlg.ComboBox3.Items.Contains("Lok 1"))
                dlg.Cancel_Button.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub ProfileNamesWithRefusedCharactersOrOf255AreAskedAgain()
        UseProgrammer(
            Sub(dlg, main)
                dlg.ComboBox3.Text = NewProfile
                ' Each of these eleven names is refused and the prompt comes again, so the
                ' 100-character name is the twelfth answer and the one taken.
                For Each refused As String In {"a/b", "a\b", "a:b", "a*b", "a?b", "a""b", "a<b", "a>b", "a|b", "Aksiyon 2", New String("x"c, 255)}
                    Answer("Çeşitlilik Profillerin", "OK", refused)
                Next
                Answer("Çeşitlilik Profillerin", "OK", New String("y"c, 100))
                dlg.Button5.PerformClick()
                Assert.Equal(New String("y"c, 100), dlg.ComboBox3.Text)
                ' Deletes the new profile so that its file does not stay behind.
                Answer("Silme yapılandırmayı üzerine yazma", "Yes")
                dlg.Button6.PerformClick()
                dlg.Cancel_Button.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub ClosingHandsTheAddressToTheMainWindowWhenTicked()
        UseProgrammer(
            Sub(dlg, main)
                ' Unticked, closing leaves the main window at 1; ticked, as below, the main window
                ' takes 25.
                dlg.NumericUpDown1.Value = 25
                dlg.Cancel_Button.PerformClick()
                Assert.Equal(1D, main.NumericUpDown1.Value)
            End Sub)
        UseProgrammer(
            Sub(dlg, main)
                dlg.NumericUpDown1.Value = 25
                dlg.CheckBox5.Checked = True
                dlg.Cancel_Button.PerformClick()
                Assert.Equal(25D, main.NumericUpDown1.Value)
            End Sub)
        ' 110 is not handed on even when ticked: the main window keeps 1 and the dialog still
        ' closes with Cancel.
        UseProgrammer(
            Sub(dlg, main)
                dlg.NumericUpDown1.Value = 110
                dlg.CheckBox5.Checked = True
                dlg.Cancel_Button.PerformClick()
                Assert.Equal(DialogResult.Cancel, dlg.DialogResult)
                Assert.Equal(1D, main.NumericUpDown1.Value)
            End Sub)
    End Sub

End Class
