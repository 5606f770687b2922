''' <summary>
''' Checks the separate loco control window opened through Neuer Lokregler: it drives only the
''' address it is set to, through its track bar, buttons, check boxes and keys, and follows bus
''' writes for that address alone. Each test connects with OpenMain, opens the window with
''' OpenRegler and closes both windows in Finally.
''' </summary>
Public Class LokreglerTests

    Private ReadOnly Loco As New DeviceController.RegisterFlags

    ''' <summary>Programm > Neuer Lokregler, set to its own address.</summary>
    Private Function OpenRegler(ByVal main As MainForm3, ByVal address As Integer) As MainForm2
        main.NeuerLokreglerToolStripMenuItem.PerformClick()
        ' The last open MainForm2 is the one the click just created.
        Dim regler As MainForm2 = OpenForm(Of MainForm2)()
        regler.SetSelectedValue(address)
        Return regler
    End Function

    <Fact>
    Public Sub LokreglerDrivesItsOwnAddress()
        Dim main As MainForm3 = OpenMain()
        Dim regler As MainForm2 = OpenRegler(main, 20)
        Try
            Assert.Equal("20 - Channel Options", regler.Text)
            regler.TrackBar1.Value = 8
            Assert.Equal(8, Loco.GetLowBits(20))
            ' The main window's address 1 stays untouched; only address 20 is driven.
            Assert.Equal(0, Bus.ReadValue(1, 0))
            PressKey(regler, Keys.Up)
            ' Up and Down move the speed by one step.
            Assert.Equal(9, Loco.GetLowBits(20))
            PressKey(regler, Keys.Down)
            Assert.Equal(8, Loco.GetLowBits(20))

            regler.RadioButton2.PerformClick()
            Assert.True(Loco.IsLowFlagClear(20))
            regler.Button5.PerformClick()
            Assert.False(Loco.IsLowFlagClear(20))
            PressKey(regler, Keys.Right)
            ' Right clears the direction flag and Left sets it, matching RadioButton2 and Button5.
            Assert.True(Loco.IsLowFlagClear(20))
            PressKey(regler, Keys.Left)
            Assert.False(Loco.IsLowFlagClear(20))

            ClickOn(regler.CheckBox1)
            Assert.True(Loco.IsMidFlagSet(20))
            regler.Button3.PerformClick()
            Assert.False(Loco.IsMidFlagSet(20))
            PressKey(regler, Keys.L)
            Assert.True(Loco.IsMidFlagSet(20))
            ClickOn(regler.CheckBox2)
            Assert.True(Loco.IsHighFlagSet(20))
            regler.Button4.PerformClick()
            Assert.False(Loco.IsHighFlagSet(20))
            PressKey(regler, Keys.F)
            Assert.True(Loco.IsHighFlagSet(20))

            regler.Button7.PerformClick()
            ' Button7 writes &HE0; H gives the same register value even after speed 4 was set in
            ' between.
            Assert.Equal(&HE0, Bus.ReadValue(20, 0))
            Loco.SetLowBits(20, 4)
            PressKey(regler, Keys.H)
            Assert.Equal(&HE0, Bus.ReadValue(20, 0))
            regler.Button6.PerformClick()
            Assert.Equal(0, Bus.ReadValue(20, 0))
            Bus.SendWrite(20, 0, &H4A)
            ' &H4A written to address 20 shows as light checked and speed 10.
            Assert.True(regler.CheckBox1.Checked)
            Assert.Equal(10, regler.TrackBar1.Value)
            PressKey(regler, Keys.A)
            Assert.Equal(0, Bus.ReadValue(20, 0))

            regler.Button1.PerformClick()
            Assert.Equal("Manual Pulse: START", regler.ToolStripStatusLabel1.Text)
            ' Button1 and Space switch the manual pulse between START and STOP.
            PressKey(regler, Keys.Space)
            Assert.Equal("Manual Pulse: STOP", regler.ToolStripStatusLabel1.Text)
        Finally
            regler.Close()
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LokreglerKeepsSpeedInRangeAndIgnoresOtherAddresses()
        Dim main As MainForm3 = OpenMain()
        Dim regler As MainForm2 = OpenRegler(main, 30)
        Try
            Loco.SetLowBits(30, 31)
            ' Up at 31 and Down at 0 leave the speed unchanged.
            PressKey(regler, Keys.Up)
            Assert.Equal(31, Loco.GetLowBits(30))
            Loco.SetLowBits(30, 0)
            PressKey(regler, Keys.Down)
            Assert.Equal(0, Loco.GetLowBits(30))
            ' A write to address 31 changes nothing in the window for 30.
            Bus.SendWrite(31, 0, &HFF)
            Assert.False(regler.CheckBox1.Checked)
            Assert.Equal(0, regler.TrackBar1.Value)
        Finally
            regler.Close()
            main.Close()
        End Try
    End Sub

End Class
