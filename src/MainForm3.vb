' Main control window that links the address in NumericUpDown1 to the Lokdecoder object. Buttons,
' check boxes, radio buttons, the track bar and keys write that address's low bits and flags.
' Callbacks registered through AddRegisterWriteHandler come back through sxevent to sxstateevent,
' which re-reads those values into the controls. Trigger callbacks and address changes go through
' SXstate, which runs SXstate2 on the UI thread to enable controls and menus, start or stop the
' joystick and then refresh the values. Both callbacks are registered in Form1_Load and removed in
' Form1_FormClosing, which also saves the address and waits until IsConnected turns false.
Partial Friend Class MainForm3

    ''' <summary>
    ''' Its IsConnected result decides which controls SXstate2 enables and whether sxstateevent
    ''' refreshes anything; both handlers added to it in Form1_Load must be removed with the same
    ''' AddressOf targets.
    ''' </summary>
    Private WithEvents SX As New DeviceController.RegisterBus
    Dim Lokdecoder As New DeviceController.RegisterFlags
    Dim zentrale As New DeviceController.StatusReader
    Dim Interface0 As New DeviceController.ConfigurationReader
    Dim joystick As New JoystickInput.JoystickController
    ''' <summary>
    ''' The three monitor fields start as never-shown instances; the monitor menu handlers replace
    ''' each one with a new form whenever Created is false, so each field holds the latest window
    ''' for Set_Ebene 0, 1 or 2.
    ''' </summary>
    Dim monitor0 As New MainForm
    Dim monitor1 As New MainForm
    Dim monitor2 As New MainForm
    ''' <summary>
    ''' Both flags keep their value between SXstate2 calls, starting at False, because a status text
    ''' matching no Case leaves them unchanged.
    ''' </summary>
    Dim sx2Enabled As Boolean
    Dim dccEnabled As Boolean
    Dim config As New XmlDataStore.XmlInitializer
    Dim texte As New XmlDataStore.TextSection
    Dim ini As New XmlDataStore.PathSection
    Dim profil As New XmlDataStore.ProfileSection
    Dim flags As New XmlDataStore.FlagSection

    ''' <summary>
    ''' Only builds the controls; all callback wiring happens later in Form1_Load, once the controls
    ''' exist.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The Space key in Form1_KeyDown makes the same three-way choice.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' "START" disables and "STOP" enables; any other status text also disables.
        Select Case zentrale.GetStatusText
            Case "START"
                zentrale.DisableControl()
            Case "STOP"
                zentrale.EnableControl()
            Case Else
                zentrale.DisableControl()
        End Select
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Kept first so every section read in this method comes after initialization.
        config.Initialize()                                            'Konfiguration aus Datei laden'
        If ini.GetPath("loremipsum") Then     'eingestellte Adresse aus Datei in Schieberegler, wenn das Feature aktiviert wurde (konfigurierbar)'
            ' CInt throws InvalidCastException for non-numeric text, and the assignment throws
            ' ArgumentOutOfRangeException outside the control's Minimum..Maximum; a changed value
            ' also raises NumericUpDown1_ValueChanged.
            NumericUpDown1.Value = CInt(ini.GetPath("dolorsitamet"))
        End If
        ' Needed even when no stored address was applied, because ValueChanged only passes the
        ' address on when the value actually changes.
        joystick.SetAddress(NumericUpDown1.Value)                       'eingestellte Adresse an joystick klassen übergeben'
        ToolStripStatusLabel1.Text = profil.ReadCurrentValue & " " & zentrale.GetStatusText             'Kompletter Status der Zentrale'
        ToolStripStatusLabel2.Text = texte.GetText("SX") & " " & texte.GetText("Command") & " " & texte.GetText("CPU")
        ' Read after the stored address may have been applied, so the text shows the low bits of
        ' the restored address.
        TextBox1.Text = CStr(Lokdecoder.GetLowBits(GetSelectedAddress()))              'zu beginn Fahrstufeanzeige auf die des Lokdecoders einstellen'
        ' The Remove calls in Form1_FormClosing pass the same AddressOf targets; VB builds equal
        ' delegates for the same method on the same instance, so removal matches these
        ' registrations.
        SX.AddRegisterWriteHandler(AddressOf sxevent)                                        'Monitorevent zu Subklasse senden'
        SX.AddTriggerHandler(AddressOf SXstate)                                     'geändert event'
        ' Called once directly so controls and menus match the current connection state before any
        ' trigger arrives; SXstate2 already ends by calling sxstateevent, so the next line
        ' refreshes the values a second time.
        SXstate()
        sxstateevent()
        If texte.GetText("Startup") = "On" Then               'Ist es so konfiguriert, wird das Programm nach beginn der detectierung des SX-Bus gestartet.
            ToolStripStatusLabel1.Text = "Anwendung wird gestartet, bitte warten.."
            ' Refresh repaints the status label right away, because LoadConfiguration runs on this
            ' thread and nothing repaints while it runs.
            Me.Refresh()
            SX.LoadConfiguration()
        End If
        ' With KeyPreview, Form1_KeyDown sees keys before the focused control, so its
        ' SuppressKeyPress keeps, for example, the track bar from also moving on Up or Down.
        Me.KeyPreview = True
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Unhooked first so neither handler fires while the windows close and the disconnect below
        ' is awaited.
        SX.RemoveRegisterWriteHandler(AddressOf sxevent)                    'Monitorevent entkoppeln'
        SX.RemoveTriggerHandler(AddressOf SXstate)
        ' Closes whichever instance each field currently holds, whether it was shown or not.
        monitor0.Close()                            'alle geöffneten Anwendungen schließen'
        monitor1.Close()
        monitor2.Close()
        ' Mirrors the load step: the same "loremipsum" switch decides whether the current address
        ' is written back under "dolorsitamet".
        If ini.GetPath("loremipsum") Then               'Adresse in ini schreiben, wenn dieses Feature aktiviert wurde (konfigurierbar)'
            ini.SetPath("dolorsitamet", NumericUpDown1.Value)
        End If
        If SX.IsConnected = True Then                        'wenn Anwendung noch gestartet, dann beenden und in dieser Zeit Ereignisse entgegennehmen [DoEvents]'
            ' DoEvents keeps the message pump running while IsConnected is polled, so the form
            ' still processes messages and anything marshalled onto the UI thread can run; the
            ' loop ends only once IsConnected returns False.
            SX.BeginDisconnect()
            Do While SX.IsConnected
                Application.DoEvents()
            Loop
        End If

    End Sub

    ''' <summary>
    ''' The Ctrl key in Form1_KeyDown takes the same start/stop branch.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Zentrale starten'
        If SX.IsConnected Then                               'wenn gestartet, dann stoppen'
            ToolStripStatusLabel1.Text = "Anwendung wird beendet, bitte warten.." 'Statusanzeige'
            Me.Refresh()                            'Form Aktualisieren'
            SX.BeginDisconnect()                                 'stoppen'
        Else                                        'wenn gestoppt, dann starten..'
            ToolStripStatusLabel1.Text = "Anwendung wird gestartet, bitte warten.."
            Me.Refresh()
            SX.LoadConfiguration()
        End If
    End Sub

    ''' <summary>
    ''' data is unused because sxstateevent re-reads everything for the selected address. Example:
    ''' with 12 selected, (12, 0, x) and (127, 0, x) refresh the controls, while (12, 1, x) or (13,
    ''' 0, x) are ignored; Or evaluates both comparisons.
    ''' </summary>
    Private Sub sxevent(ByVal address As Byte, ByVal bus As Byte, ByVal data As Byte)

        If address = NumericUpDown1.Value Or address = &H7F Then    'ist die Nachricht für das eingestellte Gerät aus Klasse Lokdecoder ODER ist es Nachricht vom Clock'
            If bus = 0 Then   'ist es eine Lokdecoder Nachricht' 'Typ Byte-0'
                ' Any exception from Invoke, for example once the form's handle is gone during
                ' closing, is swallowed so it does not reach the caller.
                Try 'ruf die Events im Threadsicheren InvokeRequired Modus auf'
                    If InvokeRequired Then Invoke(New MethodInvoker(AddressOf sxstateevent)) Else sxstateevent()
                Catch ex As Exception
                End Try
            End If
        End If


    End Sub

    ''' <summary>
    ''' Must run on the UI thread, which sxevent and SXstate2 ensure; when IsConnected is false it
    ''' leaves every control as it is.
    ''' </summary>
    Private Sub sxstateevent()
        If SX.IsConnected = True Then            'Event(en) nur auswerten, wenn Zentrale gestartet, ansonsten wird Programm beendet und die Lokdecoderklasse ungültig..'
            CheckBox1.Checked = Lokdecoder.IsMidFlagSet(GetSelectedAddress)
            CheckBox2.Checked = Lokdecoder.IsHighFlagSet(GetSelectedAddress)
            ' The two radio buttons always show opposite states: a clear flag checks RadioButton2,
            ' otherwise RadioButton1 is checked.
            RadioButton1.Checked = Not Lokdecoder.IsLowFlagClear(GetSelectedAddress)
            RadioButton2.Checked = Lokdecoder.IsLowFlagClear(GetSelectedAddress)
            ' Detached while the value is set so this programmatic update does not call SetLowBits
            ' and write back the value just read. This is the only place the handler is attached,
            ' so the track bar writes nothing until this has run once while connected;
            ' RemoveHandler on a handler not yet attached does nothing.
            RemoveHandler TrackBar1.ValueChanged, AddressOf TrackBar1_ValueChanged
            ' GetLowBits must return a value within TrackBar1's Minimum..Maximum, or this
            ' assignment throws ArgumentOutOfRangeException.
            TrackBar1.Value = Lokdecoder.GetLowBits(GetSelectedAddress)
            AddHandler TrackBar1.ValueChanged, AddressOf TrackBar1_ValueChanged
            TextBox1.Text = CStr(Lokdecoder.GetLowBits(GetSelectedAddress))
        End If
    End Sub

    ''' <summary>
    ''' Shared by the trigger callback, address changes and Form1_Load; it discards any exception,
    ''' including an InvalidCastException raised by a CBool in SXstate2, which also skips SXstate2's
    ''' remaining updates.
    ''' </summary>
    Private Sub SXstate()
        Try
            If InvokeRequired Then Invoke(New MethodInvoker(AddressOf SXstate2)) Else SXstate2()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes enabled states from IsConnected and the profil value "SX", then refreshes the
    ''' values; it runs on every trigger, every address change and once at load, so each step must
    ''' tolerate repeated calls.
    ''' </summary>
    Friend Sub SXstate2()
        Select Case profil.GetValue("SX")
            Case "Power on"
                dccEnabled = False
                sx2Enabled = False
            Case "Short circuit"
                dccEnabled = False
                sx2Enabled = False
            Case "NBL short circuit"
                dccEnabled = False
                sx2Enabled = False
            Case "OverTemp"
                dccEnabled = True
                sx2Enabled = True
            Case "Powerrail breakdown"
                dccEnabled = True
                sx2Enabled = True
        End Select
        If SX.IsConnected Then
            Button1.Enabled = True
            CheckBox1.Enabled = True
            CheckBox2.Enabled = True
            RadioButton1.Enabled = True
            RadioButton2.Enabled = True
            TrackBar1.Enabled = True

            ' Status texts not listed here leave dccEnabled and sx2Enabled as they were; every
            ' listed case sets both to the same value.
            Select Case profil.GetValue("SX")
                Case "Power on"
                    dccEnabled = False
                    sx2Enabled = False
                Case "Short circuit"
                    dccEnabled = False
                    sx2Enabled = False
                Case "NBL short circuit"
                    dccEnabled = False
                    sx2Enabled = False
                Case "OverTemp"
                    dccEnabled = True
                    sx2Enabled = True
                Case "Powerrail breakdown"
                    dccEnabled = True
                    sx2Enabled = True
            End Select

            LokdecoderToolStripMenuItem.Enabled = True
            ' Example: a profil value of "OverTemp" enables both the SX2 and DCC items, while
            ' "Power on" or "Short circuit" disables both.
            SX2LokdecoderToolStripMenuItem.Enabled = sx2Enabled
            DCCLokdecoderToolStripMenuItem.Enabled = dccEnabled
            ' Options stay locked while connected and are unlocked only in the disconnected
            ' branch.
            OptionenToolStripMenuItem.Enabled = False
            ToolStripStatusLabel2.Text = texte.GetText("SX") & " " & texte.GetText("Command") & " " & texte.GetText("CPU")

            JToolStripMenuItem.Enabled = True
            ' CBool accepts "True", "False" or numeric text and throws InvalidCastException for
            ' anything else.
            If CBool(flags.GetFlag("Startup")) Then
                ' The Checked guard keeps repeated calls from restarting a running joystick; the
                ' address is passed again after a successful Start, a failed Start leaves the item
                ' unchecked, and an unchecked item is started again on the next call while the
                ' flag is true.
                If JToolStripMenuItem.Checked = False Then
                    If joystick.Start Then
                        joystick.SetAddress(NumericUpDown1.Value)
                        JToolStripMenuItem.Checked = True
                    Else
                        JToolStripMenuItem.Checked = False
                    End If
                End If
            End If
        Else
            ' On disconnect the joystick is stopped and its item unchecked, and the item is
            ' disabled so it cannot be restarted until IsConnected is true again.
            Button1.Enabled = False
            CheckBox1.Enabled = False
            CheckBox2.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            TrackBar1.Enabled = False
            LokdecoderToolStripMenuItem.Enabled = False
            SX2LokdecoderToolStripMenuItem.Enabled = False
            DCCLokdecoderToolStripMenuItem.Enabled = False
            OptionenToolStripMenuItem.Enabled = True
            JToolStripMenuItem.Enabled = False
            joystick.Stop()
            JToolStripMenuItem.Checked = False
        End If
        ' These items and status labels follow the texte entries whatever the connection state;
        ' the same CBool rules apply.
        MonitorSX0ToolStripMenuItem.Enabled = CBool(texte.GetText("MonitorSX0"))
        MonitorSX1ToolStripMenuItem.Enabled = CBool(texte.GetText("MonitorSX1"))
        MonitorSX2ToolStripMenuItem.Enabled = CBool(texte.GetText("MonitorSX2"))
        ToolStripStatusLabel3.Enabled = CBool(texte.GetText("MonitorSX0"))
        ToolStripStatusLabel4.Enabled = CBool(texte.GetText("MonitorSX1"))
        ToolStripStatusLabel5.Enabled = CBool(texte.GetText("MonitorSX2"))
        ' Reset is offered only while IsConnected is true.
        ResetToolStripMenuItem.Enabled = SX.IsConnected
        ToolStripStatusLabel1.Text = profil.ReadCurrentValue & " " & zentrale.GetStatusText
        ' When reached through SXstate this already runs on the UI thread, so sxstateevent is
        ' called directly; the Invoke branch covers a call from another thread.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf sxstateevent))
        Else
            sxstateevent()
        End If
    End Sub

    ''' <summary>
    ''' With the default AutoCheck, Click fires after Checked has toggled, so Checked is the state
    ''' the user just chose; CByte throws OverflowException above 255.
    ''' </summary>
    Private Sub CheckBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        Dim adr As Byte = CByte(NumericUpDown1.Value)
        If CheckBox1.Checked Then
            Lokdecoder.SetMidFlag(adr, True)
        Else
            Lokdecoder.SetMidFlag(adr, False)
        End If
    End Sub

    Private Sub CheckBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.Click
        Dim adr As Byte = CByte(NumericUpDown1.Value)
        If CheckBox2.Checked Then
            Lokdecoder.SetHighFlag(adr, True)
        Else
            Lokdecoder.SetHighFlag(adr, False)
        End If
    End Sub

    ''' <summary>
    ''' Toggles from the value Lokdecoder holds, not from CheckBox2, and leaves CheckBox2 unchanged
    ''' until sxstateevent next runs.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim adr As Byte = CByte(NumericUpDown1.Value)
        If Lokdecoder.IsHighFlagSet(adr) Then
            Lokdecoder.SetHighFlag(adr, False)
        Else
            Lokdecoder.SetHighFlag(adr, True)
        End If
    End Sub

    ''' <summary>
    ''' Same toggle for the mid flag shown by CheckBox1.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim adr As Byte = CByte(NumericUpDown1.Value)
        If Lokdecoder.IsMidFlagSet(adr) Then
            Lokdecoder.SetMidFlag(adr, False)
        Else
            Lokdecoder.SetMidFlag(adr, True)
        End If
    End Sub

    ''' <summary>
    ''' Focusing on hover lets the mouse wheel move the track bar without clicking it first.
    ''' </summary>
    Private Sub TrackBar1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar1.MouseHover
        TrackBar1.Focus()
    End Sub

    ''' <summary>
    ''' Wired only by AddHandler in sxstateevent, not by a Handles clause; each user change writes
    ''' the new low bits for the selected address at once.
    ''' </summary>
    Private Sub TrackBar1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Lokdecoder.SetLowBits(GetSelectedAddress, CByte(TrackBar1.Value))
    End Sub

    ''' <summary>
    ''' Toggles the flag that the two radio buttons show.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim adr As Byte = CByte(NumericUpDown1.Value)
        If Lokdecoder.IsLowFlagClear(adr) Then
            Lokdecoder.SetLowFlagClear(adr, False)
        Else
            Lokdecoder.SetLowFlagClear(adr, True)
        End If
    End Sub

    ''' <summary>
    ''' RadioButton1 stands for "not clear" and RadioButton2 for "clear", matching how sxstateevent
    ''' sets them.
    ''' </summary>
    Private Sub RadioButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        Lokdecoder.SetLowFlagClear(GetSelectedAddress, False)
    End Sub

    Private Sub RadioButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        Lokdecoder.SetLowFlagClear(GetSelectedAddress, True)
    End Sub

    ''' <summary>
    ''' Each click opens a new window and keeps no reference, so several can be open at once.
    ''' </summary>
    Private Sub NeuerLokreglerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuerLokreglerToolStripMenuItem.Click
        Dim lreg As New MainForm2
        lreg.Show()
    End Sub

    Private Sub InfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoToolStripMenuItem.Click
        ' InfoBox and the other dialogs opened from this form are VB default form instances, shown
        ' modally, so this form waits until each closes.
        InfoBox.ShowDialog()
    End Sub

    Private Sub InterfaceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InterfaceToolStripMenuItem.Click
        SXInterface.ShowDialog()
    End Sub

    Private Sub NeueWeichenstellpultToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeueWeichenstellpultToolStripMenuItem.Click
        Dim buts As New BitSettingsForm
        buts.Show()
    End Sub

    Private Sub ResetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetToolStripMenuItem.Click
        ' Only a Yes answer proceeds, and FillRegisters(0) is the only action taken.
        If MsgBox("Zentrale neu starten ?", MsgBoxStyle.YesNo, "Reset") = MsgBoxResult.Yes Then   'Nachfrage'
            SX.FillRegisters(0)
        End If
    End Sub

    ''' <summary>
    ''' Created is false for the never-shown field instance and for a closed window, so either case
    ''' builds a fresh form; a modeless form is disposed on Close and cannot be shown again.
    ''' </summary>
    Private Sub MonitorSX0ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonitorSX0ToolStripMenuItem.Click
        If monitor0.Created Then
            monitor0.Activate()
        Else
            monitor0 = New MainForm
            monitor0.Set_Ebene(0)
            monitor0.Show()
        End If
        ' Normal restores a minimized monitor.
        monitor0.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Same pattern as the first monitor, with 2 passed to Set_Ebene.
    ''' </summary>
    Private Sub MonitorSX2ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MonitorSX2ToolStripMenuItem.Click
        If monitor2.Created Then
            monitor2.Activate()
        Else
            monitor2 = New MainForm
            monitor2.Set_Ebene(2)
            monitor2.Show()
        End If
        monitor2.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Same pattern, with 1 passed to Set_Ebene.
    ''' </summary>
    Private Sub MonitorSX1ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MonitorSX1ToolStripMenuItem.Click
        If monitor1.Created Then
            monitor1.Activate()
        Else
            monitor1 = New MainForm
            monitor1.Set_Ebene(1)
            monitor1.Show()
        End If
        monitor1.WindowState = FormWindowState.Normal
    End Sub

    Private Sub SX2LokdecoderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SX2LokdecoderToolStripMenuItem.Click
        SX2Lokdecoder.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns the value as Integer; callers needing a Byte convert with CByte, which throws
    ''' OverflowException above 255.
    ''' </summary>
    Public Function GetSelectedAddress() As Integer
        Return CInt(NumericUpDown1.Value)
    End Function

    ''' <summary>
    ''' A value outside the control's Minimum..Maximum throws ArgumentOutOfRangeException; a changed
    ''' value raises NumericUpDown1_ValueChanged, which updates the joystick and refreshes the
    ''' controls.
    ''' </summary>
    Public Sub SetSelectedAddress(ByVal v As Integer)
        NumericUpDown1.Value = v
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Sets the low bits of the selected address to 0, the same as the H key.
        Lokdecoder.SetLowBits(CByte(GetSelectedAddress), 0)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Sends 0, 0 for the selected address, the same as the A key.
        SX.SendWrite(CByte(GetSelectedAddress), 0, 0)
    End Sub

    ''' <summary>
    ''' Example: switching from address 5 to 6 passes 6 to the joystick and, through SXstate, makes
    ''' the controls show address 6's flags and low bits.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        joystick.SetAddress(CByte(NumericUpDown1.Value))                       'eingestellte Adresse an joystick klassen übergeben'
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf SXstate))                'Status im GUI-Thread aktualisieren'
        Else
            SXstate()
        End If
    End Sub

    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Each handled key sets SuppressKeyPress so the focused control does not act on it too;
        ' unlisted keys pass through untouched.
        Select Case e.KeyCode
            Case Keys.Up                                            'Fahrtstufe + 1
                e.SuppressKeyPress = True
                ' Kept within 0..31: at 30 Up writes 31, at 31 it does nothing, and Down at 0 does
                ' nothing.
                If Lokdecoder.GetLowBits(GetSelectedAddress) < 31 Then
                    Lokdecoder.SetLowBits(CByte(GetSelectedAddress), CByte(Lokdecoder.GetLowBits(GetSelectedAddress) + 1))
                End If

            Case Keys.Down                                          'Fahrtstufe - 1
                e.SuppressKeyPress = True
                If Lokdecoder.GetLowBits(GetSelectedAddress) > 0 Then
                    Lokdecoder.SetLowBits(CByte(GetSelectedAddress), CByte(Lokdecoder.GetLowBits(GetSelectedAddress) - 1))
                End If

            Case Keys.Right                                         'Fahrtrichtung
                e.SuppressKeyPress = True
                ' Right sets the clear state shown by RadioButton2 and Left the one shown by
                ' RadioButton1, matching the radio buttons' click handlers.
                Lokdecoder.SetLowFlagClear(GetSelectedAddress, True)

            Case Keys.Left
                e.SuppressKeyPress = True
                Lokdecoder.SetLowFlagClear(GetSelectedAddress, False)

            Case Keys.L                                             'Licht
                e.SuppressKeyPress = True
                If Lokdecoder.IsMidFlagSet(GetSelectedAddress) Then
                    Lokdecoder.SetMidFlag(CByte(GetSelectedAddress), False)
                Else
                    Lokdecoder.SetMidFlag(CByte(GetSelectedAddress), True)
                End If

            Case Keys.F                                             'Funktion
                e.SuppressKeyPress = True
                If Lokdecoder.IsHighFlagSet(GetSelectedAddress) Then
                    Lokdecoder.SetHighFlag(CByte(GetSelectedAddress), False)
                Else
                    Lokdecoder.SetHighFlag(CByte(GetSelectedAddress), True)
                End If

            Case Keys.H                                             'Halt
                e.SuppressKeyPress = True
                Lokdecoder.SetLowBits(CByte(GetSelectedAddress), 0)

            Case Keys.A                                             'Alle aus
                e.SuppressKeyPress = True
                SX.SendWrite(CByte(GetSelectedAddress), 0, 0)

            ' Same three-way choice as Button1_Click.
            Case Keys.Space                                         'Sicherung an/aus
                e.SuppressKeyPress = True
                Select Case zentrale.GetStatusText
                    Case "START"
                        zentrale.DisableControl()
                    Case "STOP"
                        zentrale.EnableControl()
                    Case Else
                        zentrale.DisableControl()
                End Select

            ' Same start/stop branch as Button2_Click; ControlKey is raised when either Ctrl key
            ' goes down, including as the first key of a Ctrl combination.
            Case Keys.ControlKey                                    'Central Run
                e.SuppressKeyPress = True
                If SX.IsConnected Then
                    ToolStripStatusLabel1.Text = "Anwendung wird beendet, bitte warten.."
                    Me.Refresh()
                    SX.BeginDisconnect()
                Else
                    ToolStripStatusLabel1.Text = "Anwendung wird gestartet, bitte warten.."
                    Me.Refresh()
                    SX.LoadConfiguration()
                End If
        End Select
    End Sub

    Private Sub ZentraleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZentraleToolStripMenuItem.Click
        SXLogik.ShowDialog()
    End Sub

    Private Sub LokdecoderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LokdecoderToolStripMenuItem.Click
        SettingsDialog.ShowDialog()
    End Sub

    Private Sub AllgemeinToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllgemeinToolStripMenuItem.Click
        Konfiguration.ShowDialog()
    End Sub

    Private Sub DCCLokdecoderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DCCLokdecoderToolStripMenuItem.Click
        DCCLokdecoder.ShowDialog()
    End Sub

    Private Sub GamepadJoystickToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GamepadJoystickToolStripMenuItem.Click
        MainForm5.ShowDialog()
    End Sub

    ''' <summary>
    ''' Unchecked tries Start and checks the item only on success; checked stops the joystick and
    ''' unchecks it. The address has already been passed at load and on each address change.
    ''' </summary>
    Private Sub JToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JToolStripMenuItem.Click
        If JToolStripMenuItem.Checked = False Then
            If joystick.Start Then
                JToolStripMenuItem.Checked = True
            Else
                JToolStripMenuItem.Checked = False
            End If
        Else
            joystick.Stop()
            JToolStripMenuItem.Checked = False
        End If
    End Sub

End Class
