''' <summary>
''' Checks that the joystick controller turns controller input, written as joystick.txt, into loco
''' flags, speed and turnout bits. MapPad stores one fixed mapping after a fresh start; each test
''' then runs the controller either through the main window's J menu item or directly through
''' StartPad, which drives address 7. Every file change is followed by WaitFor or Pump, because the
''' controller notices the change on its own polling, not on the test's call. Each test stops its
''' controller or closes the window in Finally so the next test starts without a poller running.
''' </summary>
Public Class JoystickTests

    ''' <summary>
    ''' Only read back to check results: loco register bits, single bits at an address, and the
    ''' stored flags.
    ''' </summary>
    Private ReadOnly Loco As New DeviceController.RegisterFlags
    Private ReadOnly Bits As New DeviceController.BitField
    Private ReadOnly Flags As New XmlDataStore.FlagSection

    ''' <summary>
    ''' The controller "Pad" with light on button 0, function on 1, turnout bit 1 held on 2, bit 2
    ''' toggled on 3, Halt 4, AUS 5, START 6, the X axis and hat 0; turnout address 50 on bus 1.
    ''' </summary>
    Private Sub MapPad(Optional ByVal axisDirect As Boolean = True)
        FreshStart()
        WriteJoystick()
        ' Each pair is a flag name and value; SmoothingInvert takes axisDirect, so passing False
        ' gives the stepping axis used in the last test.
        For Each pair As String() In {({"Profil", "Pad"}), ({"L", "0"}), ({"F0", "1"}), ({"F1", "2"}), ({"I1", "True"}), ({"F2", "3"}),
                                      ({"Halt", "4"}), ({"AUS", "5"}), ({"START", "6"}), ({"Axis", "0"}), ({"POV", "0"}),
                                      ({"SmoothingInvert", CStr(axisDirect)}), ({"Intervall", "False"}), ({"SmoothingTime", "50"}), ({"LPT", "1"})}
            Flags.SetFlag(pair(0), pair(1))
        Next
    End Sub

    ''' <summary>A controller started on its own, as the main window does, driving address 7.</summary>
    Private Function StartPad() As JoystickInput.JoystickController
        ' The link has to be up before Start, and the test requires Start to report success.
        Connect()
        Dim pad As New JoystickInput.JoystickController
        Assert.True(pad.Start())
        pad.SetAddress(7)
        Return pad
    End Function

    <Fact>
    Public Sub JoystickMenuDrivesTheLocoUntilUnticked()
        MapPad()
        Dim main As MainForm3 = My.Forms.MainForm3
        main.Show()
        Try
            SwitchLink(main, True)
            main.NumericUpDown1.Value = 7
            ' Ticking J starts a controller for the address chosen in NumericUpDown1.
            main.JToolStripMenuItem.PerformClick()
            Assert.True(main.JToolStripMenuItem.Checked)

            WriteJoystick("Buttons=0")
            WaitFor(Function() Loco.IsMidFlagSet(7), "light")
            WriteJoystick("Buttons=1")
            WaitFor(Function() Loco.IsHighFlagSet(7), "function")
            WriteJoystick("X=340")
            ' Button 0 sets the light flag, button 1 the function flag, and full X deflection
            ' speed 31.
            WaitFor(Function() Loco.GetLowBits(7) = 31, "axis")
            ' CheckBox1 still shows the light from button 0, and the track bar follows the new
            ' speed.
            Assert.True(main.CheckBox1.Checked)
            Assert.Equal(31, main.TrackBar1.Value)
            WriteJoystick("POV0=18000")
            ' From 31, hat down lowers the speed.
            WaitFor(Function() Loco.GetLowBits(7) < 31, "hat")
            WriteJoystick("Buttons=4")
            WaitFor(Function() Loco.GetLowBits(7) = 0, "Halt")
            ' Halt brings the speed to 0 but leaves the light on.
            Assert.True(Loco.IsMidFlagSet(7))
            WriteJoystick("Buttons=6")
            WaitFor(Function() main.ToolStripStatusLabel1.Text.EndsWith("START"), "control on")
            WriteJoystick("Buttons=5")
            ' START shows in the status label; AUS then clears register 7 on bus 0 entirely.
            WaitFor(Function() Bus.ReadValue(7, 0) = 0, "AUS")

            main.JToolStripMenuItem.PerformClick()
            Assert.False(main.JToolStripMenuItem.Checked)
            ' The Pump gives the controller time to stop; the later button 0 press must not set
            ' the light that AUS cleared.
            Pump(100)
            WriteJoystick("Buttons=0")
            Pump(200)
            Assert.False(Loco.IsMidFlagSet(7))
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub JoystickStartsOnConnectWhenTheFlagIsOn()
        MapPad()
        Flags.SetFlag("Startup", "True")
        Dim main As MainForm3 = My.Forms.MainForm3
        main.Show()
        Try
            main.NumericUpDown1.Value = 9
            main.Button2.PerformClick()
            ' With Startup on, Fahrt alone ticks J; ending the link unticks it again.
            WaitFor(Function() main.JToolStripMenuItem.Checked, "the joystick")
            WriteJoystick("Buttons=0")
            WaitFor(Function() Loco.IsMidFlagSet(9), "light")
            SwitchLink(main, False)
            Assert.False(main.JToolStripMenuItem.Checked)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub HeldButtonsFollowThePressToggledOnesFlip()
        MapPad()
        Dim pad As JoystickInput.JoystickController = StartPad()
        Try
            WriteJoystick("Buttons=2 3")
            WaitFor(Function() Bits.GetBit(50, 1, 1) And Bits.GetBit(50, 2, 1), "both bits")
            WriteJoystick()
            ' Releasing the buttons clears held bit 1 while toggled bit 2 stays set; pressing 3
            ' once more flips it off.
            WaitFor(Function() Not Bits.GetBit(50, 1, 1), "the held bit released")
            Pump(100)
            Assert.True(Bits.GetBit(50, 2, 1))
            WriteJoystick("Buttons=3")
            WaitFor(Function() Not Bits.GetBit(50, 2, 1), "the toggled bit off")
            Assert.Equal(0, Bus.ReadValue(50, 0))
        Finally
            pad.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub FixedAddressesOrBasePlusLocoAddress()
        MapPad()
        ' With Intervall on, the functions go to the fixed address 12 instead of the pad's address
        ' 7.
        Flags.SetFlag("Intervall", "True")
        Flags.SetFlag("IntervallTime", "12")
        Flags.SetFlag("Smoothing", "False")
        Dim pad As JoystickInput.JoystickController = StartPad()
        Try
            WriteJoystick("Buttons=0 3")
            WaitFor(Function() Loco.IsMidFlagSet(12), "light on the fixed address")
            WaitFor(Function() Bits.GetBit(50, 2, 0), "bit on the base address")
            Assert.False(Loco.IsMidFlagSet(7))
        Finally
            pad.Stop()
        End Try
        Flags.SetFlag("Intervall", "False")
        WriteJoystick()
        ' A new controller is started after the flag change; with Intervall off, the bit lands at
        ' 57, the base 50 plus address 7.
        pad = StartPad()
        Try
            WriteJoystick("Buttons=3")
            WaitFor(Function() Bits.GetBit(57, 2, 0), "bit on base plus loco address")
        Finally
            pad.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub AxisDirectHasADeadZoneAndScalesToTheSpeed()
        MapPad()
        Dim pad As JoystickInput.JoystickController = StartPad()
        Try
            WriteJoystick("X=340")
            WaitFor(Function() Loco.GetLowBits(7) = 31, "full speed")
            ' Full deflection gives 31 with the direction flag not clear; X=-175 gives 14 with it
            ' clear.
            Assert.False(Loco.IsLowFlagClear(7))
            WriteJoystick("X=-175")
            WaitFor(Function() Loco.GetLowBits(7) = 14, "scaled speed")
            Assert.True(Loco.IsLowFlagClear(7))
            WriteJoystick("X=35")
            WaitFor(Function() Loco.GetLowBits(7) = 0, "speed 0 near the centre")
            Assert.True(Loco.IsLowFlagClear(7))
            ' 35 already gives speed 0 near the centre, and 30 must keep it there.
            WriteJoystick("X=30")
            Pump(100)
            Assert.Equal(0, Loco.GetLowBits(7))
        Finally
            pad.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub SteppingAndHatKeepTheSpeedWithinZeroTo31()
        MapPad(axisDirect:=False)
        Dim pad As JoystickInput.JoystickController = StartPad()
        Try
            ' Starts the register at speed 29, with &H20 also set, so holding the axis steps to
            ' the top quickly.
            Bus.SendWrite(7, 0, &H20 Or 29)
            WriteJoystick("X=335")
            WaitFor(Function() Loco.GetLowBits(7) = 31, "stepping up")
            Pump(500)
            Assert.Equal(31, Loco.GetLowBits(7))
            ' Holding the axis keeps the speed at 31, and a smaller deflection of 200 does not
            ' lower it.
            WriteJoystick("X=200")
            Pump(200)
            Assert.Equal(31, Loco.GetLowBits(7))

            ' Hat up at 31 stays at 31; from 1, hat down reaches 0 and stays there.
            WriteJoystick("POV0=0")
            Pump(400)
            Assert.Equal(31, Loco.GetLowBits(7))
            Bus.SendWrite(7, 0, 1)
            WriteJoystick("POV0=18000")
            WaitFor(Function() Loco.GetLowBits(7) = 0, "hat down")
            Pump(400)
            Assert.Equal(0, Loco.GetLowBits(7))
            WriteJoystick("POV0=9000")
            ' Hat right clears the direction flag and hat left sets it.
            WaitFor(Function() Loco.IsLowFlagClear(7), "hat right")
            WriteJoystick("POV0=27000")
            WaitFor(Function() Not Loco.IsLowFlagClear(7), "hat left")
        Finally
            pad.Stop()
        End Try
    End Sub

End Class
