''' <summary>
''' Checks the main window's link control, loco driving and remembered settings. Each test opens the
''' window through the helpers, acts through its controls and keys, and reads the result back from
''' the bus registers or the window. OpenMain connects with Fahrt first; OpenMainOffline leaves the
''' link down for tests of the offline state and the settings read at load. Every window is closed
''' in Finally so My.Forms gives the next test a fresh instance.
''' </summary>
Public Class MainWindowTests

    Private ReadOnly Loco As New DeviceController.RegisterFlags

    <Fact>
    Public Sub FahrtAndCtrlConnectAndDisconnectAndClosingEndsTheLink()
        Dim main As MainForm3 = OpenMain()
        Try
            Assert.True(main.LokdecoderToolStripMenuItem.Enabled)
            Assert.True(main.ResetToolStripMenuItem.Enabled)
            ' Connected, Lokdecoder and Reset are enabled and Optionen is not; offline, Optionen
            ' becomes available.
            Assert.False(main.OptionenToolStripMenuItem.Enabled)
            ' The Ctrl key switches the link like Fahrt, both down and up.
            PressKey(main, Keys.ControlKey)
            WaitFor(Function() Not main.Button1.Enabled, "the link down")
            Assert.False(Bus.IsConnected)
            Assert.False(main.TrackBar1.Enabled)
            Assert.True(main.OptionenToolStripMenuItem.Enabled)
            PressKey(main, Keys.ControlKey)
            WaitFor(Function() main.Button1.Enabled, "the link up")
        Finally
            main.Close()
        End Try
        ' Closing the window ends the link as well.
        Assert.False(Bus.IsConnected)
    End Sub

    <Fact>
    Public Sub DrivesTheLocoAtTheSelectedAddress()
        Dim main As MainForm3 = OpenMain()
        Try
            main.NumericUpDown1.Value = 5
            main.TrackBar1.Value = 12
            Assert.Equal(12, Loco.GetLowBits(5))
            PressKey(main, Keys.Up)
            Assert.Equal(13, Loco.GetLowBits(5))
            PressKey(main, Keys.Down)
            PressKey(main, Keys.Down)
            ' From 13, two Downs give 11, and the track bar follows the key presses.
            Assert.Equal(11, Loco.GetLowBits(5))
            Assert.Equal(11, main.TrackBar1.Value)

            main.RadioButton2.PerformClick()
            Assert.True(Loco.IsLowFlagClear(5))
            main.Button5.PerformClick()
            Assert.False(Loco.IsLowFlagClear(5))
            PressKey(main, Keys.Right)
            Assert.True(Loco.IsLowFlagClear(5))
            PressKey(main, Keys.Left)
            Assert.False(Loco.IsLowFlagClear(5))

            ClickOn(main.CheckBox1)
            Assert.True(Loco.IsMidFlagSet(5))
            main.Button3.PerformClick()
            Assert.False(Loco.IsMidFlagSet(5))
            PressKey(main, Keys.L)
            Assert.True(Loco.IsMidFlagSet(5))
            Assert.True(main.CheckBox1.Checked)

            ClickOn(main.CheckBox2)
            Assert.True(Loco.IsHighFlagSet(5))
            main.Button4.PerformClick()
            Assert.False(Loco.IsHighFlagSet(5))
            PressKey(main, Keys.F)
            Assert.True(Loco.IsHighFlagSet(5))

            main.Button7.PerformClick()
            Assert.Equal(&HE0, Bus.ReadValue(5, 0))
            ' Button7 writes &HE0 and moves the track bar to 0; H after speed 7 gives &HE0 again.
            Assert.Equal(0, main.TrackBar1.Value)
            Loco.SetLowBits(5, 7)
            PressKey(main, Keys.H)
            Assert.Equal(&HE0, Bus.ReadValue(5, 0))
            main.Button6.PerformClick()
            Assert.Equal(0, Bus.ReadValue(5, 0))
            Bus.SendWrite(5, 0, &H47)
            PressKey(main, Keys.A)
            ' A clears the register, and the light box follows to unchecked.
            Assert.Equal(0, Bus.ReadValue(5, 0))
            Assert.False(main.CheckBox1.Checked)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ControlsFollowWritesForTheirAddressOnly()
        Dim main As MainForm3 = OpenMain()
        Try
            main.NumericUpDown1.Value = 5
            ' &H4A shows as light on, speed 10 and "10" in the text box.
            Bus.SendWrite(5, 0, &H4A)
            Assert.True(main.CheckBox1.Checked)
            Assert.Equal(10, main.TrackBar1.Value)
            Assert.Equal("10", main.TextBox1.Text)
            ' A write to address 6 changes nothing while 5 is selected; selecting 6 then shows its
            ' function, speed 31 and direction.
            Bus.SendWrite(6, 0, &HBF)
            Assert.False(main.CheckBox2.Checked)
            Assert.Equal(10, main.TrackBar1.Value)
            main.NumericUpDown1.Value = 6
            Assert.True(main.CheckBox2.Checked)
            Assert.Equal(31, main.TrackBar1.Value)
            Assert.True(main.RadioButton1.Checked)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SpeedStaysWithinZeroTo31()
        Dim main As MainForm3 = OpenMain()
        Try
            main.NumericUpDown1.Value = 9
            Loco.SetLowBits(9, 31)
            PressKey(main, Keys.Up)
            Assert.Equal(31, Loco.GetLowBits(9))
            Loco.SetLowBits(9, 0)
            PressKey(main, Keys.Down)
            Assert.Equal(0, Loco.GetLowBits(9))
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FuehrerAndSpaceSwitchControlInEveryWindow()
        Dim main As MainForm3 = OpenMain()
        Try
            main.NeuerLokreglerToolStripMenuItem.PerformClick()
            Dim regler As MainForm2 = OpenForm(Of MainForm2)()
            main.Button1.PerformClick()
            ' Button1 sets START in the status reader and in both windows; Space in the main
            ' window switches both to STOP.
            Assert.Equal("START", New DeviceController.StatusReader().GetStatusText())
            Assert.EndsWith(" START", main.ToolStripStatusLabel1.Text)
            Assert.Equal("Manual Pulse: START", regler.ToolStripStatusLabel1.Text)
            PressKey(main, Keys.Space)
            Assert.EndsWith(" STOP", main.ToolStripStatusLabel1.Text)
            Assert.Equal("Manual Pulse: STOP", regler.ToolStripStatusLabel1.Text)
            regler.Close()
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RemembersTheAddressAndConnectsAtStartWhenSet()
        Dim ini As New XmlDataStore.PathSection
        ' With the path key "loremipsum" set to "1" before load, closing stores the address 17
        ' under "dolorsitamet".
        Dim main As MainForm3 = OpenMainOffline(Sub() ini.SetPath("loremipsum", "1"))
        main.NumericUpDown1.Value = 17
        main.Close()
        Assert.Equal("17", ini.GetPath("dolorsitamet"))

        ' The text setting Startup "On" makes the next window restore 17 and connect on its own.
        Call New XmlDataStore.TextSection().SetText("Startup", "On")
        main = My.Forms.MainForm3
        main.Show()
        Try
            Assert.Equal(17D, main.NumericUpDown1.Value)
            WaitFor(Function() main.Button1.Enabled, "the link at start")
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AddressIsNotRememberedWhenTheSettingIsOff()
        Dim main As MainForm3 = OpenMainOffline()
        main.NumericUpDown1.Value = 17
        main.Close()
        main = My.Forms.MainForm3
        main.Show()
        Try
            ' Without that setting the address starts at 1 again and the link stays down.
            Assert.Equal(1D, main.NumericUpDown1.Value)
            Assert.False(Bus.IsConnected)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ResetClearsBusZeroOnlyAfterYes()
        Dim main As MainForm3 = OpenMain()
        Try
            Bus.SendWrite(3, 0, 77)
            Bus.SendWrite(3, 1, 5)
            ' Answer is registered before the click because the click blocks inside the modal box;
            ' No keeps 77.
            Answer("Reset", "No")
            main.ResetToolStripMenuItem.PerformClick()
            Assert.Equal(77, Bus.ReadValue(3, 0))
            Answer("Reset", "Yes")
            main.ResetToolStripMenuItem.PerformClick()
            Assert.Equal(0, Bus.ReadValue(3, 0))
            ' Yes clears address 3 on bus 0 only; bus 1 keeps 5.
            Assert.Equal(5, Bus.ReadValue(3, 1))
        Finally
            main.Close()
        End Try
    End Sub

End Class
