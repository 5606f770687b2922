Partial Friend NotInheritable Class MainForm2

	Private WithEvents SX As New DeviceController.RegisterBus

	Private X As New DeviceController.RegisterFlags

	Private _Common As New DeviceController.StatusReader

	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

		Dim Select_Case As String = _Common.GetStatusText

		' Any status text other than exactly "START" or "STOP" leaves manual pulse unchanged.
		If Select_Case = "START" Then
			_Common.DisableControl()
		ElseIf Select_Case = "STOP" Then
			_Common.EnableControl()
		End If

	End Sub

	Private Sub MainForm2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

		Me.Text = NumericUpDown1.Value & " - Channel Options"

		TextBox1.Text = X.GetLowBits(GetSelectedValue)

		SX.AddRegisterWriteHandler(New DeviceController.RegisterBus.RegisterWriteHandler(AddressOf IncomingMessage))

		SX.AddTriggerHandler(New DeviceController.RegisterBus.TriggerHandler(AddressOf LevelManuallyChanged))
		' Set control enablement and the title once at load, before any trigger arrives.
		LevelManuallyChanged()

		RefreshMe()
		KeyPreview = True


	End Sub

	Private Sub MainForm2_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' A new delegate to the same method on the same instance compares equal to the one added
		' at load.
		SX.RemoveRegisterWriteHandler(New DeviceController.RegisterBus.RegisterWriteHandler(AddressOf IncomingMessage))
		SX.RemoveTriggerHandler(New DeviceController.RegisterBus.TriggerHandler(AddressOf LevelManuallyChanged))

	End Sub

	Private Sub IncomingMessage(ByVal channel As Byte, ByVal type As Byte, ByVal level As Byte)
		' Only type 0 messages refresh the form, and only for the selected channel or channel 127.
		' All others are ignored.
		If ((CDec(channel) = NumericUpDown1.Value) Or (channel = 127)) And (type = 0) Then
			Try

				' Device callbacks can arrive off the UI thread, so the refresh is marshalled with
				' Invoke.
				If Me.InvokeRequired Then
					Me.Invoke(New MethodInvoker(AddressOf RefreshMe))
				Else
					RefreshMe()
				End If

			Catch ex As Exception

			End Try
		Else
			Exit Sub
		End If

	End Sub

	Private Sub RefreshMe()

		' While disconnected, the controls keep the last values shown.
		If SX.IsConnected Then

			CheckBox1.Checked = X.IsMidFlagSet(GetSelectedValue)

			CheckBox2.Checked = X.IsHighFlagSet(GetSelectedValue)

			' Exactly one radio button is checked: Relay when the low flag is not clear, Servo
			' when it is.
			RadioButton1.Checked = Not X.IsLowFlagClear(GetSelectedValue)
			RadioButton2.Checked = X.IsLowFlagClear(GetSelectedValue)

			' Detach the handler so that showing a value read from the device does not call
			' SetLowBits and write the same value back.
			RemoveHandler TrackBar1.ValueChanged, AddressOf TrackBar1_ValueChanged

			' TrackBar.Value throws ArgumentOutOfRangeException outside 0 to 31, the slider's
			' range.
			TrackBar1.Value = X.GetLowBits(GetSelectedValue)

			' Reattach only after the value is set, so slider moves by the user still write to the
			' device.
			AddHandler TrackBar1.ValueChanged, AddressOf TrackBar1_ValueChanged

			TextBox1.Text = X.GetLowBits(GetSelectedValue)

		End If

	End Sub

	Private Sub DeviceLive()

		If SX.IsConnected Then

			CheckBox1.Enabled = True
			CheckBox2.Enabled = True
			RadioButton1.Enabled = True
			RadioButton2.Enabled = True
			TrackBar1.Enabled = True

		Else

			CheckBox1.Enabled = False
			CheckBox2.Enabled = False
			RadioButton1.Enabled = False
			RadioButton2.Enabled = False
			TrackBar1.Enabled = False

		End If

		ToolStripStatusLabel1.Text = "Manual Pulse: " & _Common.GetStatusText
		Me.Text = NumericUpDown1.Value & " - Channel Options"
		RefreshMe()

	End Sub

	''' <summary>
	''' Click is raised after AutoCheck toggles Checked, so Checked already holds the new state.
	''' </summary>
	Private Sub CheckBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.Click

		If CheckBox1.Checked Then
			X.SetMidFlag(GetSelectedValue, True)
		Else
			X.SetMidFlag(GetSelectedValue, False)
		End If

	End Sub

	Private Sub CheckBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.Click

		If CheckBox2.Checked Then
			X.SetHighFlag(GetSelectedValue, True)
		Else
			X.SetHighFlag(GetSelectedValue, False)
		End If

	End Sub

	Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

		If X.IsHighFlagSet(GetSelectedValue) = True Then
			X.SetHighFlag(GetSelectedValue, False)
		Else
			X.SetHighFlag(GetSelectedValue, True)
		End If

	End Sub

	Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

		If X.IsMidFlagSet(GetSelectedValue) = True Then
			X.SetMidFlag(GetSelectedValue, False)
		Else
			X.SetMidFlag(GetSelectedValue, True)
		End If

	End Sub

	Private Sub TrackBar1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar1.MouseHover
		TrackBar1.Focus()
	End Sub

	Private Sub TrackBar1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

		X.SetLowBits(GetSelectedValue, TrackBar1.Value)

	End Sub

	Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

		If X.IsLowFlagClear(GetSelectedValue) = True Then
			X.SetLowFlagClear(GetSelectedValue, False)
		Else
			X.SetLowFlagClear(GetSelectedValue, True)
		End If

	End Sub

	Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click

		X.SetLowFlagClear(GetSelectedValue, False)

	End Sub

	Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click

		X.SetLowFlagClear(GetSelectedValue, True)

	End Sub

	Public Function GetSelectedValue() As Integer

		' The Decimal value converts implicitly to Integer. The box allows 0 to 103.
		Return NumericUpDown1.Value

	End Function

	Public Sub SetSelectedValue(ByVal X As Integer)

		' Values outside 0 to 103 throw ArgumentOutOfRangeException.
		NumericUpDown1.Value = X

	End Sub

	Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

		SX.SendWrite(GetSelectedValue, 0, 0)

	End Sub

	Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

		X.SetLowBits(GetSelectedValue, 0)

	End Sub

	''' <summary>
	''' Changing the channel reloads the title, enablement and values for the new channel.
	''' </summary>
	Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
		If Me.InvokeRequired Then
			Me.Invoke(New MethodInvoker(AddressOf LevelManuallyChanged))
		Else
			LevelManuallyChanged()
		End If
	End Sub

	Private Sub LevelManuallyChanged()

		Try

			If Me.InvokeRequired Then
				Me.Invoke(New MethodInvoker(AddressOf DeviceLive))
			Else
				DeviceLive()
			End If

		Catch ex As Exception

		End Try

	End Sub

	Private Sub MainForm2_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

		Select Case e.KeyCode

			Case Keys.Up
				' KeyPreview lets the form see keys first. Suppressing the key stops the focused
				' control from acting on it as well.
				e.SuppressKeyPress = True

				' This keeps the level within 0 to 31, the slider's range. At 31, Up does nothing,
				' and at 0, Down does nothing.
				If X.GetLowBits(GetSelectedValue) < 31 Then
					X.SetLowBits(GetSelectedValue, X.GetLowBits(GetSelectedValue) + 1)
				End If

			Case Keys.Down
				e.SuppressKeyPress = True

				If X.GetLowBits(GetSelectedValue) > 0 Then
					X.SetLowBits(GetSelectedValue, X.GetLowBits(GetSelectedValue) - 1)
				End If


			Case Keys.Right
				e.SuppressKeyPress = True

				X.SetLowFlagClear(GetSelectedValue, True)


			Case Keys.Left
				e.SuppressKeyPress = True

				X.SetLowFlagClear(GetSelectedValue, False)


			Case Keys.L
				e.SuppressKeyPress = True

				If X.IsMidFlagSet(GetSelectedValue) Then
					X.SetMidFlag(GetSelectedValue, False)
				Else
					X.SetMidFlag(GetSelectedValue, True)
				End If

			Case Keys.F
				e.SuppressKeyPress = True

				If X.IsHighFlagSet(GetSelectedValue) Then
					X.SetHighFlag(GetSelectedValue, False)
				Else
					X.SetHighFlag(GetSelectedValue, True)
				End If

			Case Keys.H
				e.SuppressKeyPress = True

				X.SetLowBits(GetSelectedValue, 0)

			Case Keys.A
				e.SuppressKeyPress = True

				SX.SendWrite(GetSelectedValue, 0, 0)

			Case Keys.Space
				e.SuppressKeyPress = True

				Dim Select_Case As String = _Common.GetStatusText

				If Select_Case = "START" Then
					_Common.DisableControl()
				ElseIf Select_Case = "STOP" Then
					_Common.EnableControl()
				End If

		End Select

	End Sub
End Class
