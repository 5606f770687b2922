''' <summary>
''' Drives the gamepad configuration dialog through its capture buttons and checks the flags it
''' stores. Each test prepares settings and a joystick.txt before the main window loads, opens the
''' dialog from its menu item, and feeds controller input by rewriting that file, pumping the
''' message loop so the dialog's polling sees each change. The boxes count from one while the stored
''' flags count from zero, so a box showing "5" is saved as "4".
''' </summary>
Public Class GamepadDialogTests

    ''' <summary>
    ''' Reads and writes the same flag section the dialog saves to; FreshStart inside
    ''' OpenMainOffline initializes it anew before each test.
    ''' </summary>
    Private ReadOnly Flags As New XmlDataStore.FlagSection

    <Fact>
    Public Sub CapturesButtonsAxisAndHatAndSavesThemOnOK()
        ' The prepare step writes a file holding only "Name=Pad", which is why the profile box
        ' reads "Pad" with no flags saved yet.
        Dim main As MainForm3 = OpenMainOffline(Sub() WriteJoystick())
        Try
            UseDialog(Of MainForm5)(main.GamepadJoystickToolStripMenuItem, "Konfiguration",
                Sub(dlg)
                    Assert.Equal("Pad", dlg.ProfileCombo.Text)
                    ' With no saved mapping the groups stay disabled until Edit is clicked; the
                    ' second dialog below opens with them already enabled.
                    Assert.False(dlg.AxisGroup.Enabled)
                    dlg.EditButton.PerformClick()
                    Assert.True(dlg.FunctionGroup.Enabled)
                    dlg.LightButton.PerformClick()
                    Pump(100)
                    ' The red box marks a capture waiting for input; the Pump before it lets the
                    ' dialog start polling before a button is pressed.
                    Assert.Equal(Drawing.Color.Red, dlg.LightBox.BackColor)
                    WriteJoystick("Buttons=4")
                    ' Button index 4 appears as "5" because the box counts from one.
                    WaitFor(Function() dlg.LightBox.Text = "5", "the light box")
                    WriteJoystick()
                    dlg.Function1Button.PerformClick()
                    Pump(100)
                    WriteJoystick("Buttons=4")
                    WaitFor(Function() dlg.Function1Box.Text = "5", "the F1 box")
                    ' Capturing the same button for F1 clears it from the light box, so a button
                    ' ends up on one function only; the light flag is then saved empty.
                    Assert.Equal("", dlg.LightBox.Text)
                    WriteJoystick()
                    dlg.Function2Button.PerformClick()
                    ' The axis capture started right after Function2 takes over, so the button
                    ' press that follows changes no box and F1 keeps "5".
                    dlg.AxisButton.PerformClick()
                    Pump(100)
                    WriteJoystick("Buttons=4")
                    Pump(100)
                    Assert.Equal("5", dlg.Function1Box.Text)
                    WriteJoystick("Y=100")
                    Pump(100)
                    ' A deflection of 100 is not taken as a capture; 340 is, and axis Y shows as
                    ' "2".
                    Assert.Equal("", dlg.AxisBox.Text)
                    WriteJoystick("Y=340")
                    WaitFor(Function() dlg.AxisBox.Text = "2", "the axis box")
                    WriteJoystick()
                    dlg.PovButton.PerformClick()
                    Pump(100)
                    WriteJoystick("POV1=9000")
                    WaitFor(Function() dlg.PovBox.Text = "2", "the hat box")
                    dlg.Input1Check.Checked = True
                    ' These three controls are saved as I1, Intervall and IntervallTime.
                    dlg.FixedRadio.Checked = True
                    dlg.FixedValue.Value = 12
                    dlg.OkButton.PerformClick()
                End Sub)
            Assert.Equal("Pad", Flags.GetFlag("Profil"))
            ' Zero-based on saving: F1 box "5" becomes "4", axis box "2" becomes "1", hat box "2"
            ' becomes "1".
            Assert.Equal("4", Flags.GetFlag("F1"))
            Assert.Equal("", Flags.GetFlag("L"))
            Assert.Equal("1", Flags.GetFlag("Axis"))
            Assert.Equal("1", Flags.GetFlag("POV"))
            Assert.Equal("True", Flags.GetFlag("I1"))
            Assert.Equal("True", Flags.GetFlag("Intervall"))
            Assert.Equal("12", Flags.GetFlag("IntervallTime"))
            ' LPT is stored as "0" although this test never sets it in the dialog.
            Assert.Equal("0", Flags.GetFlag("LPT"))

            ' Reopening turns the saved flags back into one-based boxes, and the function group is
            ' enabled without clicking Edit.
            UseDialog(Of MainForm5)(main.GamepadJoystickToolStripMenuItem, "Konfiguration",
                Sub(dlg)
                    Assert.True(dlg.FunctionGroup.Enabled)
                    Assert.Equal("5", dlg.Function1Box.Text)
                    Assert.Equal("2", dlg.AxisBox.Text)
                    Assert.True(dlg.Input1Check.Checked)
                    Assert.Equal(12D, dlg.FixedValue.Value)
                    dlg.OkButton.PerformClick()
                End Sub)
        Finally
            ' Closing in Finally matters because My.Forms hands out one default instance, which
            ' the next test would otherwise reuse while still shown.
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DeleteResetAndCancelChangeNothingSaved()
        ' Flags set here exist before the window loads, so the dialog opens with Halt 4 and F1 2
        ' already mapped.
        Dim main As MainForm3 = OpenMainOffline(
            Sub()
                WriteJoystick()
                Flags.SetFlag("Profil", "Pad")
                Flags.SetFlag("Halt", "4")
                Flags.SetFlag("F1", "2")
            End Sub)
        Try
            UseDialog(Of MainForm5)(main.GamepadJoystickToolStripMenuItem, "Konfiguration",
                Sub(dlg)
                    ' The saved "4" and "2" show as "5" and "3".
                    Assert.Equal("5", dlg.HaltBox.Text)
                    Assert.Equal("3", dlg.Function1Box.Text)
                    dlg.HaltButton.PerformClick()
                    ' Delete while Halt is capturing clears only that box; F1 is left as it was.
                    PressKey(dlg, Keys.Delete)
                    Assert.Equal("", dlg.HaltBox.Text)
                    Assert.Equal("3", dlg.Function1Box.Text)
                    dlg.SaveButton.PerformClick()
                    ' Save leaves the dialog open: only the main window and the dialog are listed.
                    Assert.Equal(2, Application.OpenForms.Count)
                    ' Reset empties the boxes and disables the function group again.
                    dlg.ResetButton.PerformClick()
                    Assert.Equal("", dlg.Function1Box.Text)
                    Assert.False(dlg.FunctionGroup.Enabled)
                    dlg.CancelButton.PerformClick()
                End Sub)
            ' After Cancel the stored flags still hold the prepared values, despite the deletion,
            ' Save and Reset inside the dialog.
            Assert.Equal("4", Flags.GetFlag("Halt"))
            Assert.Equal("2", Flags.GetFlag("F1"))
            Assert.Equal("Pad", Flags.GetFlag("Profil"))
        Finally
            main.Close()
        End Try
    End Sub

End Class
