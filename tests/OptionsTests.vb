''' <summary>
''' Drives the main window's option dialogs through their menu items and checks three things: OK
''' stores a choice, Cancel drops it, and the stored value reaches the screens that read it. Each
''' test opens the main window and works its dialogs through UseDialog. The Finally block closes the
''' window so a failed assertion does not leave it open for the next test. Settings persist through
''' the XmlDataStore sections, so a dialog that is opened again shows what was saved before.
''' </summary>
Public Class OptionsTests

    <Fact>
    Public Sub ZentraleSavesTheCentralTypeThatTheMainWindowShows()
        Dim main As MainForm3 = OpenMainOffline()
        Try
            UseDialog(Of SXLogik)(main.ZentraleToolStripMenuItem, "Zentrale",
                Sub(dlg)
                    dlg.ListBox1.SelectedItem = "OverTemp"
                    dlg.OK_Button.PerformClick()
                End Sub)
            ' Reopening shows the saved choice, and the change to Power on is then cancelled, so
            ' the store checked below must still hold OverTemp.
            UseDialog(Of SXLogik)(main.ZentraleToolStripMenuItem, "Zentrale",
                Sub(dlg)
                    Assert.Equal("OverTemp", dlg.ListBox1.SelectedItem)
                    dlg.ListBox1.SelectedItem = "Power on"
                    dlg.Cancel_Button.PerformClick()
                End Sub)
            Assert.Equal("OverTemp", New XmlDataStore.ProfileSection().GetValue("SX"))
            SwitchLink(main, True)
            ' With the link on, the status text is the stored central type followed by STOP.
            Assert.Equal("OverTemp STOP", main.ToolStripStatusLabel1.Text)
            Assert.True(main.SX2LokdecoderToolStripMenuItem.Enabled)
            Assert.True(main.DCCLokdecoderToolStripMenuItem.Enabled)
            UseDialog(Of SX2Lokdecoder)(main.SX2LokdecoderToolStripMenuItem, "SX2 Lokdecoder", Sub(dlg) dlg.Close())
            UseDialog(Of DCCLokdecoder)(main.DCCLokdecoderToolStripMenuItem, "DCC Lokdecoder", Sub(dlg) dlg.Close())
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub OnlyOverTempAndPowerrailBreakdownEnableTheSx2AndDccProgrammers()
        Dim main As MainForm3 = OpenMain()
        Dim central As New XmlDataStore.ProfileSection
        Try
            ' Power on comes first and last so the loop also checks that the programmer items turn
            ' off again after OverTemp and Powerrail breakdown enabled them.
            For Each type As String In {"Power on", "Short circuit", "NBL short circuit", "OverTemp", "Powerrail breakdown", "Power on"}
                central.SetValue("SX", type)
                ' The type is written to the store directly, not through the dialog, and the click
                ' comes before the enabled state is checked.
                main.Button1.PerformClick()
                Dim expected As Boolean = (type = "OverTemp" Or type = "Powerrail breakdown")
                Assert.Equal(expected, main.SX2LokdecoderToolStripMenuItem.Enabled)
                Assert.Equal(expected, main.DCCLokdecoderToolStripMenuItem.Enabled)
            Next
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AllgemeinSavesTheSettingsThatTheirReadersFollow()
        Dim main As MainForm3 = OpenMainOffline()
        Try
            UseDialog(Of Konfiguration)(main.AllgemeinToolStripMenuItem, "Allgemein",
                Sub(dlg)
                    ' All five boxes start unchecked, so after OK every saved flag differs from
                    ' its default.
                    For Each box As CheckBox In {dlg.CheckBox1, dlg.CheckBox2, dlg.CheckBox3, dlg.CheckBox4, dlg.CheckBox5}
                        Assert.False(box.Checked)
                        box.Checked = True
                    Next
                    dlg.OK_Button.PerformClick()
                End Sub)
            UseDialog(Of Konfiguration)(main.AllgemeinToolStripMenuItem, "Allgemein",
                Sub(dlg)
                    Assert.True(dlg.CheckBox4.Checked)
                    dlg.CheckBox4.Checked = False
                    dlg.Cancel_Button.PerformClick()
                End Sub)
            ' The value is set and the window closed so that the restart below shows whether
            ' closing keeps 14.
            main.NumericUpDown1.Value = 14
            main.Close()

            WriteJoystick()
            Call New XmlDataStore.FlagSection().SetFlag("Profil", "Pad")
            ' My.Forms gives a new instance once the old form has been closed and disposed, which
            ' acts as a restart that loads the saved settings again.
            main = My.Forms.MainForm3
            main.Show()
            Assert.Equal(14D, main.NumericUpDown1.Value)
            WaitFor(Function() main.JToolStripMenuItem.Checked, "the link and the joystick at start")
            main.JToolStripMenuItem.PerformClick()

            Bus.SendWrite(20, 0, 5)
            main.MonitorSX0ToolStripMenuItem.PerformClick()
            ' The expected text 10100000 is 5 in binary, lowest bit first, padded to eight places,
            ' and it sits in row 20, the first value sent.
            Assert.Equal("10100000", OpenForm(Of MainForm)().DataGridView1(2, 20).Value)
            UseDialog(Of SettingsDialog)(main.LokdecoderToolStripMenuItem, "SX Modu Yapılandırma Aracı",
                Sub(dlg)
                    ' This box reflects a flag saved from the Allgemein dialog, so two dialogs
                    ' read the same setting.
                    Assert.True(dlg.CheckBox5.Checked)
                    dlg.CheckBox5.Checked = False
                    dlg.Cancel_Button.PerformClick()
                End Sub)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Sx0InterfaceSavesPortsMonitorsAndStatusTexts()
        Dim main As MainForm3 = OpenMainOffline()
        Try
            UseDialog(Of SXInterface)(main.InterfaceToolStripMenuItem, "SX0 Interface",
                Sub(dlg)
                    ' LPT and a checked SX0 monitor are the defaults; SX2 then gets a port and the
                    ' SX1 monitor is turned on.
                    Assert.Equal("LPT", dlg.SX0.Text)
                    Assert.True(dlg.MonitorSX0.Checked)
                    dlg.SX2.Text = "LPT"
                    dlg.MonitorSX1.Checked = True
                    dlg.SX.Text = "Interface"
                    dlg.Command.Text = "66"
                    dlg.CPU.Text = "3"
                    dlg.OK_Button.PerformClick()
                End Sub)
            UseDialog(Of SXInterface)(main.InterfaceToolStripMenuItem, "SX0 Interface",
                Sub(dlg)
                    Assert.Equal("66", dlg.Command.Text)
                    dlg.Command.Text = "77"
                    dlg.MonitorSX0.Checked = False
                    dlg.Cancel_Button.PerformClick()
                End Sub)
            SwitchLink(main, True)
            ' The text joins the SX, Command and CPU fields with spaces, so the cancelled 77 must
            ' not appear.
            Assert.Equal("Interface 66 3", main.ToolStripStatusLabel2.Text)
            Assert.True(main.MonitorSX0ToolStripMenuItem.Enabled)
            Assert.True(main.MonitorSX1ToolStripMenuItem.Enabled)
            ' Only SX2's port was set, not its monitor box, and SX0 keeps its monitor because
            ' unchecking it was cancelled.
            Assert.False(main.MonitorSX2ToolStripMenuItem.Enabled)
            SwitchLink(main, False)
            UseDialog(Of MainForm5)(main.GamepadJoystickToolStripMenuItem, "Konfiguration",
                Sub(dlg)
                    ' The two entries match SX0, which is LPT by default, and SX2, which was set
                    ' to LPT above.
                    Assert.Equal({"LPT0", "LPT2"}, dlg.StepCombo.Items.Cast(Of String)())
                    dlg.CancelButton.PerformClick()
                End Sub)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub InfoShowsTheNameAndVersion()
        Dim main As MainForm3 = OpenMainOffline()
        Try
            UseDialog(Of InfoBox)(main.InfoToolStripMenuItem, "Info",
                Sub(dlg)
                    Assert.Equal("SX - Führer", dlg.Label1.Text)
                    ' The expected text is built from the assembly's own version, so the check
                    ' follows that version.
                    Assert.Equal("Version " & GetType(InfoBox).Assembly.GetName().Version.ToString(), dlg.Label2.Text)
                    dlg.OK_Button.PerformClick()
                End Sub)
        Finally
            main.Close()
        End Try
    End Sub

End Class
