' Edits a device configuration in form controls, reads it from and writes it to the device through
' a ConfigurationReader, and saves or loads it as named profiles in a ProfileStore. ReadDecoder
' and WriteDecoder lock the controls and start an operation, and the Decoder's Success or Failure
' event brings control back, through Invoke when it arrives off the UI thread, to a Finish method
' that unlocks them. DecoderValues is the shared hand-off: a device read or a profile load fills
' it, AreValuesValid range-checks it, and only then is it copied into the controls. CheckBox1
' gates the extended fields in GroupBox2: whether they are shown, validated, copied and saved.
Partial Class SettingsDialog

    ''' <summary>
    ''' WithEvents is what lets the Handles clauses below attach to Decoder.Success and
    ''' Decoder.Failure.
    ''' </summary>
    Private WithEvents Decoder As New DeviceController.ConfigurationReader()
    ''' <summary>
    ''' Holds the last values taken from the device or a profile; its extended fields mean something
    ''' only while CheckBox1 is checked.
    ''' </summary>
    Private DecoderValues As DeviceController.ConfigurationReader.ConfigurationData
    Private SxConfig As New XmlDataStore.PathSection()
    Private Profiles As New XmlDataStore.ProfileStore()

    Private Sub SettingsDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' GroupBox2 is disabled explicitly as well, because CheckedChanged does not fire when
        ' CheckBox1 was already unchecked.
        CheckBox1.Checked = False
        GroupBox2.Enabled = False

        CheckBox5.Checked = _
            CBool(SxConfig.GetPath("DefaultChanges"))

        ' Runs on every load, so values edited in an earlier showing of the dialog are not kept.
        SetDefaults()
        InitializeProfileList()
        ToolStripStatusLabel1.Text = _
            "SX Modu Yapılandırma"
        Refresh()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' With CheckBox5 ticked, the number is passed to the main form even though the dialog
        ' closes as Cancel; a number above the main form's range (0–103) is not passed.
        If CheckBox5.Checked AndAlso NumericUpDown1.Value <= My.Forms.MainForm3.NumericUpDown1.Maximum Then
            My.Forms.MainForm3.NumericUpDown1.Value = NumericUpDown1.Value
        End If
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ReadDecoder()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        WriteDecoder()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        SetDefaults()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        GroupBox2.Enabled = CheckBox1.Checked
    End Sub


#Region "Configure Decoder"
    ''' <summary>
    ''' Resets the editable values to fixed defaults but leaves CheckBox1 alone, so the extended
    ''' group keeps its current enabled state. ComboBox2 must hold at least three items, because
    ''' Items(2) is read.
    ''' </summary>
    Private Sub SetDefaults()
        NumericUpDown1.Value = 3
        ComboBox1.Text = "Tuş Takımı"

        NumericUpDown2.Value = 5
        NumericUpDown3.Value = 4
        NumericUpDown4.Value = 2

        CheckBox4.Checked = False
        CheckBox3.Checked = False
        CheckBox2.Checked = False

        RadioButton1.Checked = True
        RadioButton2.Checked = False

        ComboBox2.Text = CStr(ComboBox2.Items(2))

    End Sub


    Private Sub WriteDecoder()

        ToolStripStatusLabel1.Text = "Writing keyboard layout"
        Cursor = Cursors.WaitCursor
        ' Refreshing before the controls lock makes the status text and wait cursor appear before
        ' the device call starts.
        Refresh()
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
        GroupBox1.Enabled = False
        CheckBox1.Enabled = False
        GroupBox2.Enabled = False
        Cancel_Button.Enabled = False
        ' If ComboBox1 shows text matching neither case, Unit keeps the Byte default of 0.
        Dim Unit As Byte
        Select Case ComboBox1.Text
            Case ("Tuş Takımı")
                Unit = 1
            Case ("Aksiyon")
                Unit = 2
        End Select
        ' The last argument is the first character of ComboBox2's text converted to a byte, so
        ' each item's text must begin with a digit: an item starting with "3" sends 3.
        Decoder.SetSettings(CByte(NumericUpDown1.Value), Unit, CByte(NumericUpDown2.Value), _
            CByte(NumericUpDown3.Value), CByte(NumericUpDown4.Value), CheckBox2.Checked, _
            CheckBox3.Checked, CheckBox4.Checked, RadioButton1.Checked, _
            CByte(LSet(ComboBox2.Text, 1)))
        ' The controls stay locked after this call returns; they are unlocked only in FinishWrite,
        ' once the Decoder raises Failure.
        Decoder.StartWriteConfiguration(CheckBox1.Checked)
    End Sub

    ''' <summary>
    ''' Runs when the Decoder raises Failure and marshals FinishWrite onto the UI thread.
    ''' </summary>
    Private Sub DelegateFinishWrite() Handles Decoder.Failure
        'Delegate GUI calls
        If InvokeRequired Then
            Invoke(New MethodInvoker(AddressOf FinishWrite))
        Else
            FinishWrite()
        End If
    End Sub
    ''' <summary>
    ''' Undoes the lockout from WriteDecoder and shows the Decoder's status message. GroupBox2 comes
    ''' back only while CheckBox1 is checked, the same rule CheckBox1_CheckedChanged keeps.
    ''' </summary>
    Private Sub FinishWrite()
        ToolStripStatusLabel1.Text = _
            Decoder.GetStatusMessage()
        Button1.Enabled = True
        Button2.Enabled = True
        Button3.Enabled = True
        GroupBox1.Enabled = True
        CheckBox1.Enabled = True
        If CheckBox1.Checked = True Then
            GroupBox2.Enabled = True
        End If
        Cancel_Button.Enabled = True
        Cursor = Cursors.Default
        Refresh()
    End Sub

    ''' <summary>
    ''' Same lockout as WriteDecoder. The result arrives later through the Success event, which
    ''' calls FinishRead.
    ''' </summary>
    Private Sub ReadDecoder()

        ToolStripStatusLabel1.Text = _
            "Okuma düzeni klavye"
        Cursor = Cursors.WaitCursor
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
        GroupBox1.Enabled = False
        CheckBox1.Enabled = False
        GroupBox2.Enabled = False
        Cancel_Button.Enabled = False
        Refresh()
        Decoder.StartReadConfiguration(CheckBox1.Checked)
    End Sub

    ''' <summary>
    ''' Runs when the Decoder raises Success and marshals FinishRead onto the UI thread.
    ''' </summary>
    Private Sub DelegateFinishRead() Handles Decoder.Success
        'Delegate GUI calls
        If InvokeRequired Then
            Invoke(New MethodInvoker(AddressOf FinishRead))
        Else
            FinishRead()
        End If
    End Sub
    Private Sub FinishRead()
        ' The settings are fetched before success is checked; the error box below relies on this
        ' to show the rejected values.
        DecoderValues = Decoder.GetSettings()
        If Decoder.WasSuccessful() Then
            If AreValuesValid() Then
                NumericUpDown1.Value = DecoderValues.Channel
                Select Case DecoderValues.Range
                    Case 1
                        ComboBox1.Text = _
                            "Tuş Takımı"
                    Case 2
                        ComboBox1.Text = _
                             "Aksiyon"
                End Select
                NumericUpDown2.Value = DecoderValues.Mode
                NumericUpDown3.Value = DecoderValues.Rate
                NumericUpDown4.Value = DecoderValues.Gain
                ' When HasFailed returns False, CheckBox1 is cleared, so the extended fields below
                ' are not copied.
                If Decoder.HasFailed() = False Then
                    CheckBox1.Checked = False
                End If
                If CheckBox1.Checked = True Then
                    CheckBox2.Checked = DecoderValues.InputOne
                    CheckBox3.Checked = DecoderValues.InputTwo
                    CheckBox4.Checked = DecoderValues.InputThree
                    RadioButton1.Checked = DecoderValues.Polarity
                    RadioButton2.Checked = Not DecoderValues.Polarity
                    ' Filter runs 1 to 4 and the item index 0 to 3; Filter 2 selects Items(1).
                    ' AreValuesValid checks this range under the same CheckBox1 condition.
                    ComboBox2.Text _
                        = CStr(ComboBox2.Items(DecoderValues.Filter - 1))
                End If
            Else
                ' Out-of-range values are not copied into the controls; they are only listed in
                ' the message box.
                CheckBox1.Checked = False
                MsgBox("Error: Key visualizer database file has errors." & vbCrLf & _
                                "Read keyboard layout:" & vbCrLf & _
                   vbCrLf & _
                   "Physical Row (Row) = " & CStr(DecoderValues.Channel) & _
                   vbCrLf & "Unit (Unit) = " & CStr(DecoderValues.Range) & _
                   StringTable.GetString(1939074276) & CStr(DecoderValues.Mode) & _
                   vbCrLf & "Column (Column) = " & CStr(DecoderValues.Rate) & _
                   vbCrLf & "Format (format) = " & CStr(DecoderValues.Gain), vbExclamation, _
                     "Language Data")
            End If
        Else
            ' On an unsuccessful read, only the extended section is turned off; the other controls
            ' keep their values.
            CheckBox1.Checked = False
        End If
        ToolStripStatusLabel1.Text = _
            Decoder.GetStatusMessage()
        Button1.Enabled = True
        Button2.Enabled = True
        Button3.Enabled = True
        GroupBox1.Enabled = True
        CheckBox1.Enabled = True
        If CheckBox1.Checked = True Then
            GroupBox2.Enabled = True
        End If
        Cancel_Button.Enabled = True

        ' Rebuilding the list resets ComboBox3 to the first fixed entry. The line after then
        ' selects the second, for which only Button5 is enabled, so the values just read can be
        ' saved as a new profile.
        InitializeProfileList()

        ComboBox3.Text = _
            StringTable.GetString(1939074170)
        Cursor = Cursors.Default
        Refresh()
    End Sub

    ''' <summary>
    ''' Starts from True, and each out-of-range field sets it to False; every check runs, so one bad
    ''' field is enough. Accepted ranges are Channel 0 to 111, Range 1 to 2, Mode 0 to 7, Rate 1 to
    ''' 7, Gain 1 to 4, and Filter 1 to 4 only when CheckBox1 is checked. A Rate of 0 therefore
    ''' fails.
    ''' </summary>
    Private Function AreValuesValid() As Boolean
        AreValuesValid = True
        If DecoderValues.Channel > 111 Or DecoderValues.Channel < 0 Then
            AreValuesValid = False
        End If
        If DecoderValues.Range > 2 Or DecoderValues.Range < 1 Then
            AreValuesValid = False
        End If
        If DecoderValues.Mode > 7 Or DecoderValues.Mode < 0 Then
            AreValuesValid = False
        End If
        If DecoderValues.Rate > 7 Or DecoderValues.Rate < 1 Then
            AreValuesValid = False
        End If
        If DecoderValues.Gain > 4 Or DecoderValues.Gain < 1 Then
            AreValuesValid = False
        End If
        If CheckBox1.Checked AndAlso (DecoderValues.Filter > 4 Or DecoderValues.Filter < 1) Then
            AreValuesValid = False
        End If
    End Function


#End Region


#Region "Configure Menu Combo Box"
    ''' <summary>
    ''' Builds ComboBox3 as two fixed entries from StringTable followed by the stored profile names,
    ''' then selects the first fixed entry.
    ''' </summary>
    Private Sub InitializeProfileList()

        ComboBox3.Items.Clear()
        ComboBox3.Items.Add( _
            StringTable.GetString(1939074445))
        ComboBox3.Items.Add( _
            StringTable.GetString(1939074170))

        ComboBox3.Items.AddRange(Profiles.ListProfiles())


        ComboBox3.Text = _
            StringTable.GetString(1939074445)
    End Sub

    ''' <summary>
    ''' Button4 loads, Button5 saves and Button6 deletes, as their handlers show. The first fixed
    ''' entry enables none of them, and the second enables only saving under a new name. A stored
    ''' profile enables all three, and for it Button5 overwrites that profile.
    ''' </summary>
    Private Sub Profile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        Select Case ComboBox3.Text

            Case StringTable.GetString(1939074445)
                Button4.Enabled = False
                Button5.Enabled = False
                Button6.Enabled = False
            Case StringTable.GetString(1939074170)
                Button4.Enabled = False
                Button5.Enabled = True
                Button6.Enabled = False

            Case Else
                Button4.Enabled = True
                Button5.Enabled = True
                Button6.Enabled = True

        End Select

    End Sub
    ''' <summary>
    ''' Deletes only after a Yes answer, then rebuilds the list so the removed name disappears and
    ''' the first fixed entry is selected.
    ''' </summary>
    Private Sub DeleteProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        If MsgBox("{" & ComboBox3.Text & "} üyenin kaydını silmek istediğinizden emin misiniz ", _
                         MsgBoxStyle.YesNo, "Silme yapılandırmayı üzerine yazma") = MsgBoxResult.Yes Then
            Profiles.DeleteProfile(ComboBox3.Text)
            InitializeProfileList()
        End If
    End Sub

    ''' <summary>
    ''' Reads the same keys CreateProfile writes, in the same pairing: RS_Type to Channel, RS_Unit
    ''' to Range, RS_Row to Mode, RS_Column to Rate and RS_Format to Gain.
    ''' </summary>
    Private Sub LoadProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Profiles.LoadProfile(ComboBox3.Text)
        DecoderValues.Channel = _
            Profiles.ReadByte("RS_Type")
        DecoderValues.Range = _
            Profiles.ReadByte("RS_Unit")
        DecoderValues.Mode = _
            Profiles.ReadByte("RS_Row")
        DecoderValues.Rate = _
            Profiles.ReadByte("RS_Column")
        DecoderValues.Gain = _
            Profiles.ReadByte("RS_Format")

        ' When this flag does not match, the extended fields of DecoderValues keep earlier
        ' values; they go unused because CheckBox1 is cleared.
        If Profiles.ReadByte("Drive") = CDbl(StringTable.GetString(1939078444)) Then
            ' CheckBox1 must be set before AreValuesValid runs, because it decides whether
            ' Filter is checked. Setting it also toggles GroupBox2 through CheckedChanged.
            CheckBox1.Checked = True

            ' CreateProfile stores these flags as 1 or 0, so CBool turns 1 into True and 0 into
            ' False.
            DecoderValues.InputOne = _
            CBool(Profiles.ReadByte("RS_IIKeyMode_Sag"))
            DecoderValues.InputTwo = _
            CBool(Profiles.ReadByte("RS_IIKeyMode_Sol"))
            DecoderValues.InputThree = _
            CBool(Profiles.ReadByte("RS_IIKeyMode_Enable"))
            DecoderValues.Polarity = _
            CBool(Profiles.ReadByte("RS_IIKeyMode_KeyMode"))
            DecoderValues.Filter = _
            Profiles.ReadByte("RS_IIKeyMode_Pages")
        Else
            CheckBox1.Checked = False
        End If


        If AreValuesValid() Then

            NumericUpDown1.Value = DecoderValues.Channel
            Select Case DecoderValues.Range
                Case 1
                    ComboBox1.Text = "Tuş Takımı"
                Case 2
                    ComboBox1.Text = "Aksiyon"
            End Select
            NumericUpDown2.Value = DecoderValues.Mode
            NumericUpDown3.Value = DecoderValues.Rate
            NumericUpDown4.Value = DecoderValues.Gain

            If CheckBox1.Checked Then
                CheckBox2.Checked = DecoderValues.InputOne
                CheckBox3.Checked = DecoderValues.InputTwo
                CheckBox4.Checked = DecoderValues.InputThree
                RadioButton1.Checked = DecoderValues.Polarity
                RadioButton2.Checked = Not DecoderValues.Polarity

                ComboBox2.Text = CStr(ComboBox2.Items(DecoderValues.Filter - 1))
            End If

            ' CheckBox5 is set again from the stored setting, and only after a valid load.
            If SxConfig.GetPath("DefaultChanges") = StringTable.GetString(1939078444) Then
                CheckBox5.Checked = True
            Else
                CheckBox5.Checked = False

            End If

        Else

            ' For an invalid profile, no control is changed except CheckBox1. The message names
            ' the profile shown in ComboBox3.
            CheckBox1.Checked = False
            MsgBox(StringTable.GetString(1939073815) & ComboBox3.Text & _
               StringTable.GetString(1939074047), vbCritical, _
                 "Dil Bilgisi Verileri")

        End If


    End Sub
    ''' <summary>
    ''' With the second fixed entry selected, asks for a new name. Otherwise it overwrites the
    ''' profile selected in ComboBox3 with the current control values.
    ''' </summary>
    Private Sub CreateProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim ProfileName As String
        ProfileName = String.Empty

        If ComboBox3.Text = StringTable.GetString(1939074170) Then
            ' Asks again until ValidProfileName accepts the text.
            Do
                ProfileName = InputBox("Enter the profile name here," & vbCrLf & _
                    "Maximum 255 characters", "Çeşitlilik Profillerin", _
                    StringTable.GetString(1939073920), -1, -1)
            Loop While ValidProfileName(ProfileName) = False

            ' InputBox returns an empty string on Cancel, which abandons the save here.
            If ProfileName = String.Empty Then
                Exit Sub
            End If
        Else

            ProfileName = ComboBox3.Text
        End If

        ' Opens the named profile first, so the WriteByte calls below go to it.
        Profiles.LoadProfile(ProfileName)
        Profiles.WriteByte("RS_Type", CByte(NumericUpDown1.Value))

        ' If ComboBox1 matches neither case, RS_Unit is not written and the profile keeps any
        ' earlier value.
        Select Case ComboBox1.Text
            Case ("Tuş Takımı")
                Profiles.WriteByte("RS_Unit", 1)
            Case ("Aksiyon")
                Profiles.WriteByte("RS_Unit", 2)
        End Select

        Profiles.WriteByte("RS_Row", CByte(NumericUpDown2.Value))
        Profiles.WriteByte("RS_Column", CByte(NumericUpDown3.Value))
        Profiles.WriteByte("RS_Format", CByte(NumericUpDown4.Value))

        If CheckBox1.Checked = True Then
            ' The Drive flag records whether the extended keys were saved. LoadProfile compares it
            ' to decide whether to read them back.
            Profiles.WriteByte("Drive", 1)

            If CheckBox2.Checked = True Then
                Profiles.WriteByte("RS_IIKeyMode_Sag", 1)
            Else
                Profiles.WriteByte("RS_IIKeyMode_Sag", 0)
            End If

            If CheckBox3.Checked = True Then
                Profiles.WriteByte("RS_IIKeyMode_Sol", 1)
            Else
                Profiles.WriteByte("RS_IIKeyMode_Sol", 0)
            End If

            If CheckBox4.Checked = True Then
                Profiles.WriteByte("RS_IIKeyMode_Enable", 1)
            Else
                Profiles.WriteByte("RS_IIKeyMode_Enable", 0)
            End If

            If RadioButton1.Checked = True Then
                Profiles.WriteByte("RS_IIKeyMode_KeyMode", 1)
            Else
                Profiles.WriteByte("RS_IIKeyMode_KeyMode", 0)
            End If

            ' Uses the same first-character conversion as WriteDecoder. LoadProfile later turns
            ' this value into a ComboBox2 index by subtracting one.
            Profiles.WriteByte("RS_IIKeyMode_Pages", CByte(LSet(ComboBox2.Text, 1)))
        Else
            Profiles.WriteByte("Drive", 0)
        End If

        ' After the rebuild, the saved name is selected, which enables all three profile buttons.
        InitializeProfileList()
        ComboBox3.Text = _
            ProfileName
    End Sub


    ''' <summary>
    ''' A name fails if it has 255 or more characters, so 254 is the longest accepted, or if it
    ''' contains any reserved word anywhere. "Aksiyon2" is rejected because it contains "Aksiyon".
    ''' </summary>
    Private Function ValidProfileName(ByVal ProfileName As String) As Boolean
        'Name rules: Maximum 255 characters, no special words
        Dim reserved As Object
        Dim word As String

        ValidProfileName = True
        reserved = New Object() {StringTable.GetString(1939073651), StringTable.GetString(1939073643), _
                              StringTable.GetString(1939073635), StringTable.GetString(1939073627), _
                              StringTable.GetString(1939073619), StringTable.GetString(1939073611), _
                              StringTable.GetString(1939073603), "Aksiyon", _
                              StringTable.GetString(1939078428), StringTable.GetString(1939073595), _
                              StringTable.GetString(1939073587), StringTable.GetString(1939073579), _
                              StringTable.GetString(1939073571)}

        If ProfileName.Length >= 255 Then
            ValidProfileName = False
        End If

        ' InStr matches substrings, so a reserved word embedded in a longer name also counts.
        For Each word In reserved
            If (InStr(ProfileName, word) > 0) Then
                ValidProfileName = False
            End If
        Next word

    End Function
#End Region

End Class

' End of File.
