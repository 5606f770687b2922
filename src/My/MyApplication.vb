' Configures startup for a single running instance with visual styles and settings saved on exit,
' and ends the program when MainForm3 closes.
Namespace My

    Partial Friend Class MyApplication

        <System.Diagnostics.DebuggerStepThrough()> _
        Public Sub New()
            MyBase.New(Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = True
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Protected Overrides Sub OnCreateMainForm()
            ' AcquireDevice also binds DirectInput's cooperative level to this same form.
            Me.MainForm = My.Forms.MainForm3
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Protected Overrides Sub OnCreateSplashScreen()
            Me.SplashScreen = My.Forms.SplashForm
        End Sub

    End Class

End Namespace
