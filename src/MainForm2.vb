' Edits and mirrors the state of one channel, chosen by NumericUpDown1, whose flags and low-bit
' value are held by Lokdecoder. Load registers IncomingMessage and SXstate with the bus, and
' FormClosing removes them. A bus write on bus 0 for the selected address, or for address 127,
' runs RefreshMe, which copies flags and low bits into the controls. A trigger or a channel change
' runs SXstate, which reaches DeviceLive on the UI thread; DeviceLive enables or disables the
' controls by connection state, updates the status and title, then refreshes. Clicks, the trackbar
' and keys write straight into Lokdecoder.
Partial Friend NotInheritable Class MainForm2

	''' <summary>
	''' Declared WithEvents, but its handlers are attached by hand in Load rather than through
	''' Handles clauses.
	''' </summary>
	Private WithEvents SX As New DeviceController.RegisterBus

	Private Lokdecoder As New DeviceController.RegisterFlags

	Private Zentrale As New DeviceController.StatusReader

	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

		Dim StatusText As String = Zentrale.GetStatusText

		' Any status text other than exactly "START" or "STOP" leaves manual pulse unchanged.
		If StatusText = "START" Then
			Zentrale.DisableControl()
		ElseIf StatusText = "STOP" Then
			Zentrale.EnableControl()
		End If

	End Sub

	Private Sub MainForm2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

		' The title shows the channel number, so channel 5 gives "5 - Channel Options".
		Me.Text = NumericUpDown1.Value & " - Channel Options"

		' This runs without the connection check that RefreshMe applies, so the text box is filled
		' even when disconnected.
		TextBox1.Text = Lokdecoder.GetLowBits(GetSelectedValue)

		' FormClosing removes these handlers with new delegates built from the same methods, and
		' delegate equality matches on target and method.
		SX.AddRegisterWriteHandler(New DeviceController.RegisterBus.RegisterWriteHandler(AddressOf IncomingMessage))

		SX.AddTriggerHandler(New DeviceController.RegisterBus.TriggerHandler(AddressOf SXstate))
		' Called once directly so the initial enable state matches the connection before any
		' trigger arrives.
		SXstate()

		RefreshMe()
		' KeyPreview lets MainForm2_KeyDown see keys before the focused control does.
		KeyPreview = True


	End Sub

	Private Sub MainForm2_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		SX.RemoveRegisterWriteHandler(New DeviceController.RegisterBus.RegisterWriteHandler(AddressOf IncomingMessage))
		SX.RemoveTriggerHandler(New DeviceController.RegisterBus.TriggerHandler(AddressOf SXstate))

	End Sub

	Private Sub IncomingMessage(ByVal address As Byte, ByVal bus As Byte, ByVal value As Byte)
		' Only bus 0 writes refresh the form, and only for the selected address or address 127.
		' All others are ignored.
		If ((address = NumericUpDown1.Value) Or (address = 127)) And (bus = 0) Then
			' Bus callbacks may arrive on another thread, hence Invoke; exceptions here, for
			' example from a disposed form, are swallowed.
			Try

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

		' When disconnected nothing is read, so the controls keep their last values.
		If SX.IsConnected Then

			CheckBox1.Checked = Lokdecoder.IsMidFlagSet(GetSelectedValue)

			CheckBox2.Checked = Lokdecoder.IsHighFlagSet(GetSelectedValue)

			' Both radio buttons reflect the one flag, so exactly one of them ends up checked.
			RadioButton1.Checked = Not Lokdecoder.IsLowFlagClear(GetSelectedValue)
			RadioButton2.Checked = Lokdecoder.IsLowFlagClear(GetSelectedValue)

			' The handler is detached while the device value is loaded, so that this update does
			' not write itself back through SetLowBits.
			RemoveHandler TrackBar1.ValueChanged, AddressOf TrackBar1_ValueChanged

			TrackBar1.Value = Lokdecoder.GetLowBits(GetSelectedValue)

			AddHandler TrackBar1.ValueChanged, AddressOf TrackBar1_ValueChanged

			TextBox1.Text = Lokdecoder.GetLowBits(GetSelectedValue)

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

		' The status label and the title are refreshed on every trigger, whatever the connection
		' state.
		ToolStripStatusLabel1.Text = "Manual Pulse: " & Zentrale.GetStatusText
		Me.Text = NumericUpDown1.Value & " - Channel Options"
		RefreshMe()

	End Sub

	Private Sub CheckBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.Click

		' Click fires after the user has toggled Checked, so the new state is what gets written.
		If CheckBox1.Checked Then
			Lokdecoder.SetMidFlag(GetSelectedValue, True)
		Else
			Lokdecoder.SetMidFlag(GetSelectedValue, False)
		End If

	End Sub

	Private Sub CheckBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.Click

		If CheckBox2.Checked Then
			Lokdecoder.SetHighFlag(GetSelectedValue, True)
		Else
			Lokdecoder.SetHighFlag(GetSelectedValue, False)
		End If

	End Sub

	Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

		' This button toggles from the stored flag, not from the check box, so it works even if
		' the two disagree.
		If Lokdecoder.IsHighFlagSet(GetSelectedValue) = True Then
			Lokdecoder.SetHighFlag(GetSelectedValue, False)
		Else
			Lokdecoder.SetHighFlag(GetSelectedValue, True)
		End If

	End Sub

	Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

		If Lokdecoder.IsMidFlagSet(GetSelectedValue) = True Then
			Lokdecoder.SetMidFlag(GetSelectedValue, False)
		Else
			Lokdecoder.SetMidFlag(GetSelectedValue, True)
		End If

	End Sub

	Private Sub TrackBar1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar1.MouseHover
		TrackBar1.Focus()
	End Sub

	''' <summary>
	''' There is no Handles clause here; the subscription is managed in RefreshMe.
	''' </summary>
	Private Sub TrackBar1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

		Lokdecoder.SetLowBits(GetSelectedValue, TrackBar1.Value)

	End Sub

	Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

		If Lokdecoder.IsLowFlagClear(GetSelectedValue) = True Then
			Lokdecoder.SetLowFlagClear(GetSelectedValue, False)
		Else
			Lokdecoder.SetLowFlagClear(GetSelectedValue, True)
		End If

	End Sub

	Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click

		Lokdecoder.SetLowFlagClear(GetSelectedValue, False)

	End Sub

	Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click

		Lokdecoder.SetLowFlagClear(GetSelectedValue, True)

	End Sub

	Public Function GetSelectedValue() As Integer

		' The Decimal value is converted implicitly to Integer.
		Return NumericUpDown1.Value

	End Function

	Public Sub SetSelectedValue(ByVal value As Integer)

		' A changed value raises ValueChanged and so reruns SXstate; a value outside the control's
		' range throws.
		NumericUpDown1.Value = value

	End Sub

	Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

		' This is the same call that the A key makes.
		SX.SendWrite(GetSelectedValue, 0, 0)

	End Sub

	Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

		' This is the same action as the H key.
		Lokdecoder.SetLowBits(GetSelectedValue, 0)

	End Sub

	Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
		' Changing the channel reruns DeviceLive, so the title, the enable state and the controls
		' follow the new address.
		If Me.InvokeRequired Then
			Me.Invoke(New MethodInvoker(AddressOf SXstate))
		Else
			SXstate()
		End If
	End Sub

	''' <summary>
	''' Also serves as the bus trigger handler, so it may run off the UI thread; failures are
	''' swallowed.
	''' </summary>
	Private Sub SXstate()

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
				' SuppressKeyPress keeps the key from also reaching the focused control, such as
				' the trackbar.
				e.SuppressKeyPress = True

				' The low bits step within 0 to 31, so 31 stays at 31 and 0 stays at 0.
				If Lokdecoder.GetLowBits(GetSelectedValue) < 31 Then
					Lokdecoder.SetLowBits(GetSelectedValue, Lokdecoder.GetLowBits(GetSelectedValue) + 1)
				End If

			Case Keys.Down
				e.SuppressKeyPress = True

				If Lokdecoder.GetLowBits(GetSelectedValue) > 0 Then
					Lokdecoder.SetLowBits(GetSelectedValue, Lokdecoder.GetLowBits(GetSelectedValue) - 1)
				End If


			' Right and Left do what RadioButton2 and RadioButton1 do.
			Case Keys.Right
				e.SuppressKeyPress = True

				Lokdecoder.SetLowFlagClear(GetSelectedValue, True)


			Case Keys.Left
				e.SuppressKeyPress = True

				Lokdecoder.SetLowFlagClear(GetSelectedValue, False)


			' L and F toggle the way Button3 and Button4 do, reading the stored flag.
			Case Keys.L
				e.SuppressKeyPress = True

				If Lokdecoder.IsMidFlagSet(GetSelectedValue) Then
					Lokdecoder.SetMidFlag(GetSelectedValue, False)
				Else
					Lokdecoder.SetMidFlag(GetSelectedValue, True)
				End If

			Case Keys.F
				e.SuppressKeyPress = True

				If Lokdecoder.IsHighFlagSet(GetSelectedValue) Then
					Lokdecoder.SetHighFlag(GetSelectedValue, False)
				Else
					Lokdecoder.SetHighFlag(GetSelectedValue, True)
				End If

			Case Keys.H
				e.SuppressKeyPress = True

				Lokdecoder.SetLowBits(GetSelectedValue, 0)

			Case Keys.A
				e.SuppressKeyPress = True

				SX.SendWrite(GetSelectedValue, 0, 0)

			Case Keys.Space
				e.SuppressKeyPress = True

				' This is the same toggle as Button1, with the same exact match on the status
				' text.
				Dim StatusText As String = Zentrale.GetStatusText

				If StatusText = "START" Then
					Zentrale.DisableControl()
				ElseIf StatusText = "STOP" Then
					Zentrale.EnableControl()
				End If

		End Select

	End Sub
End Class
