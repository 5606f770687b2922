''' <summary>
''' Optionen > Allgemein: connect at start (text "Startup"), start the joystick on connect (flag
''' "Startup"), remember the address ("loremipsum"), monitor bits LSB first ("LSB") and hand the
''' SX0 Lokdecoder's address to the main window ("DefaultChanges").
''' </summary>
Public NotInheritable Class Konfiguration

    Dim texte As New XmlDataStore.TextSection
    Dim flags As New XmlDataStore.FlagSection
    Dim ini As New XmlDataStore.PathSection

    Private Sub Konfiguration_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckBox1.Checked = (texte.GetText("Startup") = "On")
        CheckBox2.Checked = CBool(flags.GetFlag("Startup"))
        CheckBox3.Checked = CBool(ini.GetPath("loremipsum"))
        CheckBox4.Checked = CBool(ini.GetPath("LSB"))
        CheckBox5.Checked = CBool(ini.GetPath("DefaultChanges"))
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        texte.SetText("Startup", If(CheckBox1.Checked, "On", "Off"))
        flags.SetFlag("Startup", CStr(CheckBox2.Checked))
        ini.SetPath("loremipsum", If(CheckBox3.Checked, "1", "0"))
        ini.SetPath("LSB", If(CheckBox4.Checked, "1", "0"))
        ini.SetPath("DefaultChanges", If(CheckBox5.Checked, "1", "0"))
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
