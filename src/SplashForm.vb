''' <summary>
''' Splash window that shows the running assembly's version in Label2 on load.
''' </summary>
Public NotInheritable Class SplashForm

    Private Sub SplashForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label2.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

End Class
