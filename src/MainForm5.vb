''' <summary>
''' Settings dialog that maps joystick buttons, axis and POV input to numbered fields and saves them
''' to the flag store, along with the interval, smoothing and port choices. Load reads every flag
''' into the controls and OK writes them back. The per-device part, which is the text boxes and
''' check boxes in the axis, function and start groups, is written only while the combo shows the
''' active profile held in _Profil. A capture starts when a field's button is clicked:
''' ResetSelection clears every selection, the field is painted red, one wait flag is set and the
''' joystick is started. The first matching joystick event clears that flag, stops the device and
''' passes the value to a writer on the UI thread, which fills the field. Stored indices are
''' zero-based and shown one higher, so the conversions in Load and OK must stay paired.
''' </summary>
Friend NotInheritable Class MainForm5

#Region " Variablen "

    ''' <summary>
    ''' Flag store read in Load and written on OK. Values are strings, so booleans round-trip
    ''' through CStr and CBool as "True" and "False".
    ''' </summary>
    Dim Ini As New XmlDataStore.FlagSection
    ''' <summary>
    ''' Text lookup used here only to decide which LPT entries StepCombo offers.
    ''' </summary>
    Dim Texte As New XmlDataStore.TextSection

    ''' <summary>
    ''' Its ButtonPressed, AxisChanged and PovChanged handlers below act only while the matching
    ''' Wait flag is set.
    ''' </summary>
    Private WithEvents Joystick As New JoystickInput.JoystickDevice

    Private WithEvents SX As New DeviceController.RegisterBus

    ''' <summary>
    ''' Device whose mapping is being edited; it is empty after Reset. Comparing ProfileCombo.Text
    ''' with it decides whether the groups are enabled and whether OK saves the per-device settings.
    ''' </summary>
    Dim _Profil As String

    ''' <summary>
    ''' Zero-based values from the last accepted joystick event, kept until the UI-thread writer
    ''' shows them one higher.
    ''' </summary>
    Private ButtonNeu As Byte
    Private AxisNeu As Byte
    Private PovNeu As Byte

    'Ausgewählte Felder
    Private C0 As Boolean
    ''' <summary>
    ''' Selection flags. Each capture button sets its own flag only after ResetSelection has cleared
    ''' all of them, so at most one is true; a second click on the same button clears it.
    ''' </summary>
    Private C1 As Boolean
    Private C2 As Boolean
    Private C3 As Boolean
    Private C4 As Boolean
    Private C5 As Boolean
    Private C6 As Boolean
    Private C7 As Boolean
    Private C8 As Boolean
    Private CLight As Boolean
    Private CHalt As Boolean
    Private CAus As Boolean
    Private CStart As Boolean
    Private CAxis As Boolean
    Private CPov As Boolean

    'Warten auf Taste, POV oder Achse
    Private WaitButton As Boolean
    ''' <summary>
    ''' Wait flags gate the joystick handlers. Each one is cleared by the first event it accepts, so
    ''' a capture takes exactly one input.
    ''' </summary>
    Private WaitPov As Boolean
    Private WaitAxis As Boolean

#End Region

#Region " Open "

    Sub New()

        MyBase.New()

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

#End Region

#Region " Form "

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click

        ' Stopping first means no capture event can arrive while the values are read and the form
        ' closes.
        Joystick.Stop()

        Ini.SetFlag("Achsen", CStr(RememberCheck.Checked))
        Ini.SetFlag("Intervall", CStr(FixedRadio.Checked))
        Ini.SetFlag("IntervallTime", CStr(FixedValue.Value))
        Ini.SetFlag("Smoothing", CStr(ListRadio.Checked))
        Ini.SetFlag("SmoothingTime", CStr(LimitValue.Value))
        ' Keeps only the fourth character of the port entry, so "LPT1" is saved as "1"; Load
        ' rebuilds the entry by putting "LPT" in front of the flag.
        Ini.SetFlag("LPT", StepCombo.Text.Substring(3, 1))

        'Profileinstellungen nur speichern, wenn das Profil aktiv ist
        If ProfileCombo.Text = _Profil Then

            ' Reached only while the combo shows the active profile, so the boxes are saved for
            ' the device they were captured from.
            Ini.SetFlag("Profil", _Profil)
            Ini.SetFlag("SmoothingInvert", CStr(AxisRadioTwo.Checked))

            'Geschwindigkeit
            For Each Ctl As Control In AxisGroup.Controls
                If TypeOf Ctl Is TextBox Then
                    If Ctl.Text <> String.Empty Then
                        ' Flags are keyed by control name and stored one lower than shown: a box
                        ' showing "5" is saved as "4". CInt needs numeric text here. An empty box
                        ' saves an empty flag, which Load then leaves blank.
                        Ini.SetFlag(Ctl.Name, CStr(CInt(Ctl.Text) - 1))
                    Else
                        Ini.SetFlag(Ctl.Name, String.Empty)
                    End If
                End If
            Next

            Ini.SetFlag("I0", CStr(Input0Check.Checked))

            'Tasten
            For Each Ctl As Control In FunctionGroup.Controls
                If TypeOf Ctl Is TextBox Then
                    If Ctl.Text <> String.Empty Then
                        Ini.SetFlag(Ctl.Name, CStr(CInt(Ctl.Text) - 1))
                    Else
                        Ini.SetFlag(Ctl.Name, String.Empty)
                    End If
                End If
            Next

            ' Check boxes are gathered first and then each is saved under its own name as "True"
            ' or "False".
            Dim col As New Collection

            For Each Ctl As Control In FunctionGroup.Controls
                If TypeOf Ctl Is CheckBox Then
                    col.Add(Ctl)
                End If
            Next

            For Each Chk As CheckBox In col
                Ini.SetFlag(Chk.Name, CStr(Chk.Checked))
            Next

            'Start
            For Each Ctl As Control In StartGroup.Controls
                If TypeOf Ctl Is TextBox Then
                    If Ctl.Text <> String.Empty Then
                        Ini.SetFlag(Ctl.Name, CStr(CInt(Ctl.Text) - 1))
                    Else
                        Ini.SetFlag(Ctl.Name, String.Empty)
                    End If
                End If
            Next

        End If

        ' Setting DialogResult before closing lets a ShowDialog caller tell a confirmed dialog
        ' from a cancelled one.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click

        ' Cancel writes no flags; it only stops the joystick so that no capture outlives the
        ' dialog.
        Joystick.Stop()

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub MainForm5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each control is refilled from the flag store; the device names come from the joystick
        ' class.
        ClearHint()

        'Liest alle Geräte aus und fügt diese der ComboBox hinzu
        ProfileCombo.Items.Clear()
        ProfileCombo.Items.AddRange(Joystick.GetDeviceNames())

        ' The stored profile decides the starting state. If it is among the listed devices, it is
        ' selected and acquired and the groups are editable; otherwise the first device is shown
        ' with the groups locked.
        _Profil = Ini.GetFlag("Profil")

        'Profilanzeige
        If _Profil <> String.Empty Then

            'Prüft ob sich Profil in der ComboBox befindet
            If ProfileCombo.Items.Contains(_Profil) Then

                ProfileCombo.Text = _Profil
                Joystick.AcquireDevice(_Profil)
                AxisGroup.Enabled = True
                FunctionGroup.Enabled = True
                StartGroup.Enabled = True

            Else

                ' _Profil keeps the stored name, so the first device does not match it and its
                ' groups stay locked until Edit is pressed.
                ProfileCombo.Text = CStr(ProfileCombo.Items(0))

                AxisGroup.Enabled = False
                FunctionGroup.Enabled = False
                StartGroup.Enabled = False

            End If
        Else

            'Wählt das erste Element aus
            ProfileCombo.Text = CStr(ProfileCombo.Items(0))

        End If

        StepCombo.Items.Clear()

        ' Only ports whose text entry "SX0", "SX1" or "SX2" reads "LPT" are offered, so the list
        ' holds between none and three of LPT0 to LPT2.
        For i As Byte = 0 To 2
            If Texte.GetText("SX" & CStr(i)) = "LPT" Then
                StepCombo.Items.Add("LPT" & CStr(i))
            End If
        Next i

        ' Rebuilds the entry saved on OK: flag "2" selects "LPT2".
        StepCombo.Text = "LPT" & Ini.GetFlag("LPT")

        ' CBool and CDec throw on text they cannot convert, so these flags must hold valid values.
        RememberCheck.Checked = CBool(Ini.GetFlag("Achsen"))

        'Intervall
        FixedRadio.Checked = CBool(Ini.GetFlag("Intervall"))
        ' Each radio pair is set from one flag, one button to the value and the other to its
        ' negation, so exactly one of the pair is checked.
        AutoRadio.Checked = Not CBool(Ini.GetFlag("Intervall"))

        FixedValue.Value = CDec(Ini.GetFlag("IntervallTime"))

        'Smoothing
        ListRadio.Checked = CBool(Ini.GetFlag("Smoothing"))
        CustomRadio.Checked = Not CBool(Ini.GetFlag("Smoothing"))

        LimitValue.Value = CDec(Ini.GetFlag("SmoothingTime"))
        AxisRadioTwo.Checked = CBool(Ini.GetFlag("SmoothingInvert"))
        AxisRadioOne.Checked = Not CBool(Ini.GetFlag("SmoothingInvert"))

        'Geschwindigkeit in km/h
        For Each Ctl As Control In AxisGroup.Controls

            If TypeOf Ctl Is TextBox Then
                If Ini.GetFlag(Ctl.Name) <> String.Empty Then
                    ' Reverses the save: a stored "4" shows as "5". An empty flag leaves the box
                    ' as it is.
                    Ctl.Text = CStr(CInt(Ini.GetFlag(Ctl.Name)) + 1)
                End If
            End If

        Next

        'Invertiert
        Input0Check.Checked = CBool(Ini.GetFlag("I0"))

        'Tasten
        For Each Ctl As Control In FunctionGroup.Controls

            If TypeOf Ctl Is TextBox Then
                If Ini.GetFlag(Ctl.Name) <> String.Empty Then
                    Ctl.Text = CStr(CInt(Ini.GetFlag(Ctl.Name)) + 1)
                End If
            End If

        Next

        Dim col As New Collection

        For Each Ctl As Control In FunctionGroup.Controls
            If TypeOf Ctl Is CheckBox Then
                col.Add(Ctl)
            End If
        Next

        For Each Chk As CheckBox In col
            ' Check boxes are restored by name, matching how OK saved them.
            Chk.Checked = CBool(Ini.GetFlag(Chk.Name))
        Next

        'Start
        For Each Ctl As Control In StartGroup.Controls

            If TypeOf Ctl Is TextBox Then
                If Ini.GetFlag(Ctl.Name) <> String.Empty Then
                    Ctl.Text = CStr(CInt(Ini.GetFlag(Ctl.Name)) + 1)
                End If
            End If

        Next

        ' KeyPreview lets the form's KeyDown see Delete even while a text box has focus.
        KeyPreview = True

    End Sub

    Private Sub MainForm5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Delete stops any running capture, empties the boxes marked red and clears the hint.
        Select Case e.KeyCode
            Case Keys.Delete
                Joystick.Stop()
                DeleteSelected()
                ClearHint()
        End Select

    End Sub

#End Region

#Region " Profile "

    Private Sub EditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditButton.Click

        ' The shown device becomes the active profile, and the joystick now reads from it, so
        ' later captures and the OK save apply to this device.
        _Profil = ProfileCombo.Text
        Joystick.AcquireDevice(_Profil)

        EditButton.Enabled = False
        ResetButton.Enabled = True

        AxisGroup.Enabled = True
        FunctionGroup.Enabled = True
        StartGroup.Enabled = True

    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click

        ' Opens the selected device's control panel without changing the active profile: the
        ' profile's device is acquired again for the next capture.
        Joystick.AcquireDevice(ProfileCombo.Text)
        Joystick.ShowControlPanel()
        Joystick.AcquireDevice(_Profil)

    End Sub

    Private Sub ResetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetButton.Click

        Call ResetAll()

        ' With _Profil empty, a non-empty combo entry no longer matches it, so OK skips the
        ' per-device block until Edit is pressed again.
        _Profil = String.Empty

        EditButton.Enabled = True
        ResetButton.Enabled = False

        AxisGroup.Enabled = False
        FunctionGroup.Enabled = False
        StartGroup.Enabled = False

    End Sub

    Private Sub ProfileCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProfileCombo.SelectedIndexChanged

        ' The enable state follows three cases. When the shown device is the active profile, it
        ' can be edited and reset. When another device is shown, only Edit and the control-panel
        ' button work. When no text is shown, everything is off.
        If ProfileCombo.Text <> String.Empty Then

            'Entspricht der Text dem aktiven Profil, dann aktivieren
            If ProfileCombo.Text = _Profil Then

                AxisGroup.Enabled = True
                FunctionGroup.Enabled = True
                StartGroup.Enabled = True
                SaveButton.Enabled = True
                EditButton.Enabled = False
                ResetButton.Enabled = True

            Else

                AxisGroup.Enabled = False
                FunctionGroup.Enabled = False
                StartGroup.Enabled = False
                SaveButton.Enabled = True
                EditButton.Enabled = True
                ResetButton.Enabled = False

            End If

            'Ist die ComboBox leer dann alles deaktivieren
        Else

            AxisGroup.Enabled = False
            FunctionGroup.Enabled = False
            StartGroup.Enabled = False
            SaveButton.Enabled = False
            EditButton.Enabled = False
            ResetButton.Enabled = False

        End If

    End Sub

#End Region

#Region " Interface/Tuner "

    Private Sub FixedRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FixedRadio.CheckedChanged

        ' The fixed interval value can be edited only while the fixed option is chosen.
        If FixedRadio.Checked Then
            FixedValue.Enabled = True
        Else
            FixedValue.Enabled = False
        End If

    End Sub

    Private Sub CustomRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomRadio.CheckedChanged

        ' With the custom option the port is fixed to LPT1, which OK then saves as "1".
        If CustomRadio.Checked Then
            StepCombo.Enabled = False
            StepCombo.Text = "LPT1"
        Else
            StepCombo.Enabled = True
        End If

    End Sub

#End Region

#Region " Buttons "

    ''' <summary>
    ''' Every capture button uses this toggle. The joystick is stopped first. If the field is not
    ''' selected, all selections are cleared, the field turns red, a button press is awaited and the
    ''' joystick restarts; if it is already selected, it is only deselected and the joystick stays
    ''' stopped.
    ''' </summary>
    Private Sub StartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartButton.Click

        Joystick.Stop()

        If CStart = False Then

            ResetSelection()

            CStart = True
            StartBox.BackColor = Color.Red
            WaitButton = True
            Joystick.Start()

            ShowHint()

        Else

            'Reset Button
            CStart = False
            StartBox.BackColor = SystemColors.Control
            ClearHint()

        End If

    End Sub

    ''' <summary>
    ''' Same toggle, but it sets WaitAxis, so only a large enough axis movement completes it.
    ''' </summary>
    Private Sub AxisButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AxisButton.Click

        Joystick.Stop()

        If CAxis = False Then

            ResetSelection()

            CAxis = True
            AxisBox.BackColor = Color.Red
            WaitAxis = True
            HintLabel.Text = ""
            Joystick.Start()

        Else

            'Reset Button
            CAxis = False
            AxisBox.BackColor = SystemColors.Control
            ClearHint()

        End If

    End Sub

    ''' <summary>
    ''' Same toggle as Start; a button press is written into the text box marked red.
    ''' </summary>
    Private Sub LightButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LightButton.Click

        Joystick.Stop()

        If CLight = False Then

            ResetSelection()

            CLight = True
            LightBox.BackColor = Color.Red
            WaitButton = True
            Joystick.Start()

            ShowHint()

        Else

            'Reset Button
            CLight = False
            LightBox.BackColor = SystemColors.Control
            ClearHint()

        End If

    End Sub

    ''' <summary>
    ''' Same toggle for the first function field. The numbered function buttons below differ only in
    ''' their flag and box.
    ''' </summary>
    Private Sub Function0Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Function0Button.Click

        Joystick.Stop()

        If C0 = False Then

            ResetSelection()

            C0 = True
            Function0Box.BackColor = Color.Red
            WaitButton = True
            Joystick.Start()

            ShowHint()

        Else

            'Reset Button
            C0 = False
            Function0Box.BackColor = SystemColors.Control
            ClearHint()

        End If

    End Sub

    ''' <summary>
    ''' Same toggle, awaiting a button press.
    ''' </summary>
    Private Sub HaltButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HaltButton.Click

        Joystick.Stop()

        If CHalt = False Then

            ResetSelection()

            CHalt = True
            HaltBox.BackColor = Color.Red
            WaitButton = True
            Joystick.Start()

            ShowHint()

        Else

            'Reset Button
            CHalt = False
            HaltBox.BackColor = SystemColors.Control
            ClearHint()

        End If

    End Sub

    ''' <summary>
    ''' Same toggle, awaiting a button press.
    ''' </summary>
    Private Sub AusButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusButton.Click

        Joystick.Stop()

        If CAus = False Then

            ResetSelection()

            CAus = True
            AusBox.BackColor = Color.Red
            WaitButton = True
            Joystick.Start()

            ShowHint()

        Else

            'Reset Button
            CAus = False
            AusBox.BackColor = SystemColors.Control
            ClearHint()

        End If

    End Sub

    Private Sub Function1Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Function1Button.Click

        Joystick.Stop()

        If C1 = False Then

            ResetSelection()

            C1 = True
            Function1Box.BackColor = Color.Red
            WaitButton = True
            Joystick.Start()

            ShowHint()

        Else

            'Reset Button
            C1 = False
            Function1Box.BackColor = SystemColors.Control
            ClearHint()

        End If

    End Sub

    Private Sub Function2Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Function2Button.Click

        Joystick.Stop()

        If C2 = False Then

            ResetSelection()

            C2 = True
            Function2Box.BackColor = Color.Red
            WaitButton = True
            Joystick.Start()

            ShowHint()

        Else

            'Reset Button
            C2 = False
            Function2Box.BackColor = SystemColors.Control
            ClearHint()

        End If

    End Sub

    Private Sub Function3Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Function3Button.Click

        Joystick.Stop()

        If C3 = False Then

            ResetSelection()

            C3 = True
            Function3Box.BackColor = Color.Red
            WaitButton = True
            Joystick.Start()

            ShowHint()

        Else

            'Reset Button
            C3 = False
            Function3Box.BackColor = SystemColors.Control
            ClearHint()

        End If

    End Sub

    Private Sub Function4Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Function4Button.Click

        Joystick.Stop()

        If C4 = False Then

            ResetSelection()

            C4 = True
            Function4Box.BackColor = Color.Red
            WaitButton = True
            Joystick.Start()

            ShowHint()

        Else

            'Reset Button
            C4 = False
            Function4Box.BackColor = SystemColors.Control
            ClearHint()

        End If

    End Sub

    Private Sub Function5Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Function5Button.Click

        Joystick.Stop()

        If C5 = False Then

            ResetSelection()

            C5 = True
            Function5Box.BackColor = Color.Red
            WaitButton = True
            Joystick.Start()

            ShowHint()

        Else

            'Reset Button
            C5 = False
            Function5Box.BackColor = SystemColors.Control
            ClearHint()

        End If

    End Sub

    Private Sub Function6Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Function6Button.Click

        Joystick.Stop()

        If C6 = False Then

            ResetSelection()

            C6 = True
            Function6Box.BackColor = Color.Red
            WaitButton = True
            Joystick.Start()

            ShowHint()

        Else

            'Reset Button
            C6 = False
            Function6Box.BackColor = SystemColors.Control
            ClearHint()

        End If

    End Sub

    Private Sub Function7Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Function7Button.Click

        Joystick.Stop()

        If C7 = False Then

            ResetSelection()

            C7 = True
            Function7Box.BackColor = Color.Red
            WaitButton = True
            Joystick.Start()

            ShowHint()

        Else

            'Reset Button
            C7 = False
            Function7Box.BackColor = SystemColors.Control
            ClearHint()

        End If

    End Sub

    Private Sub Function8Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Function8Button.Click

        Joystick.Stop()

        If C8 = False Then

            ResetSelection()

            C8 = True
            Function8Box.BackColor = Color.Red
            WaitButton = True
            Joystick.Start()

            ShowHint()

        Else

            'Reset Button
            C8 = False
            Function8Box.BackColor = SystemColors.Control
            ClearHint()

        End If

    End Sub

    ''' <summary>
    ''' Same toggle, but it sets WaitPov, so a POV change completes it instead of a button.
    ''' </summary>
    Private Sub PovButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PovButton.Click

        Joystick.Stop()

        If CPov = False Then

            ResetSelection()

            CPov = True
            PovBox.BackColor = Color.Red
            WaitPov = True
            HintLabel.Text = ""
            Joystick.Start()

        Else

            'Reset Button
            CPov = False
            PovBox.BackColor = SystemColors.Control
            ClearHint()

        End If

    End Sub

#End Region

#Region " Joystick "

    ''' <summary>
    ''' Joystick events may arrive on another thread, so Invoke runs the writer on the UI thread and
    ''' waits for it. WaitButton is cleared first, so only the first press after a click is taken.
    ''' </summary>
    Private Sub Joystick_ButtonPressed(ByVal value As Byte) Handles Joystick.ButtonPressed

        If WaitButton Then
            WaitButton = False
            Joystick.Stop()

            'Wert zwischenspeichern
            ButtonNeu = value

            'Schreiben
            If Me.InvokeRequired Then
                Me.Invoke(New MethodInvoker(AddressOf WriteButton))
            Else
                WriteButton()
            End If
        End If

    End Sub

    Private Sub Joystick_AxisChanged(ByVal value As Byte, ByVal delta As Integer) Handles Joystick.AxisChanged

        ' Only a move larger than 15 counts, so small axis jitter does not end the capture: a
        ' delta of -20 is taken and a delta of 10 is ignored.
        If Math.Abs(delta) > 15 And WaitAxis Then
            WaitAxis = False
            Joystick.Stop()

            'Wert zwischenspeichern
            AxisNeu = value

            'Schreiben
            If Me.InvokeRequired Then
                Me.Invoke(New MethodInvoker(AddressOf WriteAxis))
            Else
                WriteAxis()
            End If
        End If

    End Sub

    Private Sub Joystick_PovChanged(ByVal value As Byte, ByVal delta As Integer) Handles Joystick.PovChanged

        ' Any POV change is taken; its delta is not checked.
        If WaitPov Then
            WaitPov = False
            Joystick.Stop()

            'Wert zwischenspeichern
            PovNeu = value

            'Schreiben
            If Me.InvokeRequired Then
                Me.Invoke(New MethodInvoker(AddressOf WritePov))
            Else
                WritePov()
            End If
        End If

    End Sub

#End Region

#Region " Anzeige "

    ''' <summary>
    ''' Fills the red box with the button number and removes that number from every other box, so
    ''' one joystick button maps to at most one field. Example: value 2 writes "3" into the red box
    ''' and empties any other box that shows "3".
    ''' </summary>
    Private Sub WriteButton()

        Dim col As New Collection

        ClearHint()

        'Alle TextBoxen außer Achse und POV
        For Each Ctl As Control In AxisGroup.Controls
            ' Boxes named "Axis" or "POV" hold axis and POV numbers, so button numbers are neither
            ' written into them nor removed from them.
            If TypeOf Ctl Is TextBox And Not (Ctl.Name = "Axis") And Not (Ctl.Name = "POV") Then
                col.Add(Ctl)
            End If
        Next

        For Each Ctl As Control In FunctionGroup.Controls
            If TypeOf Ctl Is TextBox Then
                col.Add(Ctl)
            End If
        Next

        For Each Ctl As Control In StartGroup.Controls
            If TypeOf Ctl Is TextBox Then
                col.Add(Ctl)
            End If
        Next

        'Ausgewähltes Feld setzen, doppelte Belegung entfernen
        For Each TB As TextBox In col
            If TB.BackColor = Color.Red Then
                TB.Text = CStr(ButtonNeu + 1)
                TB.BackColor = SystemColors.Control
            ElseIf TB.BackColor = SystemColors.Control And TB.Text = CStr(ButtonNeu + 1) Then
                TB.Text = String.Empty
            End If
        Next

    End Sub

    ''' <summary>
    ''' Ends any selection by clearing every C flag, all Wait flags and the red marking of the text
    ''' boxes in all three groups. Each capture button calls it before selecting its own field.
    ''' </summary>
    Private Sub ResetSelection()

        ClearHint()

        C0 = False
        C1 = False
        C2 = False
        C3 = False
        C4 = False
        C5 = False
        C6 = False
        C7 = False
        C8 = False
        CLight = False
        CHalt = False
        CAus = False
        CStart = False
        CAxis = False
        CPov = False

        ' A capture that was waiting ends with its selection, so it cannot fire for the next one.
        WaitButton = False
        WaitPov = False
        WaitAxis = False

        'Reset Button
        For Each Ctl As Control In AxisGroup.Controls
            If TypeOf Ctl Is TextBox Then
                Ctl.BackColor = SystemColors.Control
            End If
        Next

        For Each Ctl As Control In FunctionGroup.Controls
            If TypeOf Ctl Is TextBox Then
                Ctl.BackColor = SystemColors.Control
            End If
        Next

        For Each Ctl As Control In StartGroup.Controls
            If TypeOf Ctl Is TextBox Then
                Ctl.BackColor = SystemColors.Control
            End If
        Next

    End Sub

    Private Sub WriteAxis()

        ' Writes only if the axis field is still selected when the UI-thread call runs. Example:
        ' axis 0 shows as "1".
        If CAxis Then
            ResetSelection()
            AxisBox.Text = CStr(AxisNeu + 1)
        End If

    End Sub

    Private Sub WritePov()

        ' Like WriteAxis: it writes only while the POV field is still selected, showing the value
        ' one higher.
        If CPov Then
            ResetSelection()
            PovBox.Text = CStr(PovNeu + 1)
        End If

    End Sub

    Private Sub ShowHint()

        HintLabel.Text = ""

    End Sub

    Private Sub ClearHint()

        ' Called on load, on Delete, on each deselect and before each write or reset.
        HintLabel.Text = String.Empty

    End Sub

#End Region

#Region " Steuerungswerte "

    ''' <summary>
    ''' Only the boxes marked red are emptied, and they lose their marking; all other mappings keep
    ''' their values.
    ''' </summary>
    Private Sub DeleteSelected()

        'Löscht die ausgewählten TextBoxen
        Dim col As New Collection

        For Each Ctl As Control In AxisGroup.Controls
            If TypeOf Ctl Is TextBox Then
                col.Add(Ctl)
            End If
        Next

        For Each Ctl As Control In FunctionGroup.Controls
            If TypeOf Ctl Is TextBox Then
                col.Add(Ctl)
            End If
        Next

        For Each Ctl As Control In StartGroup.Controls
            If TypeOf Ctl Is TextBox Then
                col.Add(Ctl)
            End If
        Next

        For Each TB As TextBox In col
            If TB.BackColor = Color.Red Then
                TB.Text = String.Empty
                TB.BackColor = SystemColors.Control
            End If
        Next

    End Sub

    ''' <summary>
    ''' Clears every mapping in the three groups and unticks the check boxes of the axis and
    ''' function groups. It also selects AxisRadioTwo, which OK saves as the SmoothingInvert flag.
    ''' </summary>
    Private Sub ResetAll()

        Dim col As New Collection

        AxisRadioTwo.Checked = True

        ClearHint()

        For Each Ctl As Control In AxisGroup.Controls
            If TypeOf Ctl Is TextBox Then
                col.Add(Ctl)
            End If
        Next

        For Each Ctl As Control In FunctionGroup.Controls
            If TypeOf Ctl Is TextBox Then
                col.Add(Ctl)
            End If
        Next

        For Each Ctl As Control In StartGroup.Controls
            If TypeOf Ctl Is TextBox Then
                col.Add(Ctl)
            End If
        Next

        For Each TB As TextBox In col
            TB.Text = String.Empty
            TB.BackColor = SystemColors.Control
        Next

        ' The same collection is reused for the check boxes, so it is emptied first; otherwise the
        ' text boxes would still be in it when the loop casts each entry to CheckBox.
        col.Clear()

        For Each Ctl As Control In AxisGroup.Controls
            If TypeOf Ctl Is CheckBox Then
                col.Add(Ctl)
            End If
        Next

        For Each Ctl As Control In FunctionGroup.Controls
            If TypeOf Ctl Is CheckBox Then
                col.Add(Ctl)
            End If
        Next

        For Each Chk As CheckBox In col
            Chk.Checked = False
        Next

    End Sub

#End Region

End Class
