''' <summary>
''' Optionen > Zentrale: the type of the central, which the main window shows and by which it
''' enables the SX2 and DCC programmers.
''' </summary>
Public NotInheritable Class SXLogik

    Dim profil As New XmlDataStore.ProfileSection

    Private Sub SXLogik_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListBox1.SelectedItem = profil.GetValue("SX")
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If ListBox1.SelectedIndex >= 0 Then profil.SetValue("SX", CStr(ListBox1.SelectedItem))
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
