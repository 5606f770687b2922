''' <summary>
''' Optionen > SX0 Interface: the ports of the three buses, which monitors may open, and the
''' interface's texts that the main window shows in its status bar.
''' </summary>
Public NotInheritable Class SXInterface

    Dim texte As New XmlDataStore.TextSection

    Private Sub SXInterface_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each Ctl As Control In Controls
            If TypeOf Ctl Is TextBox Then Ctl.Text = texte.GetText(Ctl.Name)
            If TypeOf Ctl Is CheckBox Then CType(Ctl, CheckBox).Checked = CBool(texte.GetText(Ctl.Name))
        Next
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        For Each Ctl As Control In Controls
            If TypeOf Ctl Is TextBox Then texte.SetText(Ctl.Name, Ctl.Text)
            If TypeOf Ctl Is CheckBox Then texte.SetText(Ctl.Name, CStr(CType(Ctl, CheckBox).Checked))
        Next
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
