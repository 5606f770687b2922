''' <summary>
''' About dialog that shows the running assembly's version in Label2 on load and closes with
''' DialogResult OK.
''' </summary>
Public NotInheritable Class InfoBox

    Private Sub InfoBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label2.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
