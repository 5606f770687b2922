''' <summary>
''' Shows the 112 register values (addresses 0 to 111) of one bus level in four grids of 28 rows,
''' each row holding the address, the raw byte and an eight-character bit string. On load the grid
''' rows are added, then FormEnable sets the controls from the connection state and calls the full
''' Rebuild, which reads every address through SX. After that, the register-write and trigger
''' callbacks registered with SX keep the rows and controls current, moving each call onto the UI
''' thread. Both callbacks are removed again when the form closes. The fields Adresse and Daten
''' carry one register at a time into Edit. Clicking a button cell opens a detail form for the
''' matching address, chosen by RadioButton1.
''' </summary>
Friend Class MainForm

#Region "Deklarationen"

    'Referenz auf Hauptklasse (Dekodierung/Kodierung)
    Private WithEvents SX As DeviceController.RegisterBus = New DeviceController.RegisterBus

    'Referenz auf Statusabfrage
    Private Status As New DeviceController.StatusReader

    'Referenz auf den empfangen/zu empfangenen Schaltbefehlen
    Private Adresse As Byte
    Private Daten As Byte
    ''' <summary>
    ''' Level that is read and displayed; Set_Ebene only stores it, so a value set before the form
    ''' loads is used by the first Rebuild, and a later change takes effect at the next FormEnable.
    ''' </summary>
    Private Ebene As Byte = 0

    Private DefaultConfig As New XmlDataStore.PathSection
    ''' <summary>
    ''' Reloaded from the "LSB" config path on each full Rebuild; the single-register Rebuild uses
    ''' whatever value was last read.
    ''' </summary>
    Private LSBModus As Boolean

#End Region

#Region "Sendemethoden"

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        SX.FillRegisters(Ebene)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Toggles the mode by its current text: "START" disables and "STOP" enables, while any
        ' other text does nothing; the status label only changes when FormEnable runs again.
        Select Case Status.GetStatusText()
            Case "START" : Status.DisableControl()
            Case "STOP" : Status.EnableControl()
        End Select
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Close()
    End Sub

#End Region

#Region "Form"

    Private Sub FormEnable()

        If SX.IsConnected() Then
            Button2.Enabled = True
            Button3.Enabled = True
            DataGridView1.Enabled = True
            DataGridView2.Enabled = True
            DataGridView3.Enabled = True
            DataGridView4.Enabled = True
        Else
            Button2.Enabled = False
            Button3.Enabled = False
            DataGridView1.Enabled = False
            DataGridView2.Enabled = False
            DataGridView3.Enabled = False
            DataGridView4.Enabled = False
        End If

        ' A nonzero level forces the second radio button on and locks the group, so grid clicks
        ' then always open BitSettingsForm; nothing in this form re-enables the group.
        If Ebene <> 0 Then
            RadioButton1.Checked = False
            RadioButton2.Checked = True
            GroupBox1.Enabled = False
        End If

        ToolStripStatusLabel1.Text = "Modus: " & Status.GetStatusText()
        Text = "Moduladresse: " & Ebene
        Button3.Text = "Sende Stop (" & Ebene
        ' FormEnable runs on load and on every trigger callback, so each trigger re-reads all 112
        ' registers.
        Rebuild()

    End Sub

#End Region

#Region "Form-Handles"

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Case-insensitive substring match on the whole command line, so any argument containing
        ' DEBUG reveals the monitor button.
        If InStr(UCase(Command), "DEBUG") > 0 Then Button4.Visible = True

        DataGridRows()
        FormEnable()

        ' Registered after the first full build, so only writes from this point on update single
        ' rows; AddressOf Rebuild binds to the three-byte overload that fits the handler type.
        SX.AddRegisterWriteHandler(AddressOf Rebuild)
        SX.AddTriggerHandler(AddressOf VerbindungFlag)

        KeyPreview = True
    End Sub

    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Removes the same two methods that Load registered, so the bus stops calling into the
        ' closing form.
        SX.RemoveRegisterWriteHandler(AddressOf Rebuild)
        SX.RemoveTriggerHandler(AddressOf VerbindungFlag)

    End Sub

    Private Sub DataGridRows()

        ' Edit writes rows 0 to 27 of each grid, so exactly 28 rows are added, with no new-row line
        ' below them. They must exist before FormEnable calls Rebuild.
        DataGridView1.AllowUserToAddRows = False
        DataGridView2.AllowUserToAddRows = False
        DataGridView3.AllowUserToAddRows = False
        DataGridView4.AllowUserToAddRows = False
        DataGridView1.Rows.Add(28)
        DataGridView2.Rows.Add(28)
        DataGridView3.Rows.Add(28)
        DataGridView4.Rows.Add(28)

    End Sub

#End Region

#Region "Data"

    Private Sub Rebuild()

        'read modus "LSB"
        LSBModus = CBool(DefaultConfig.GetPath("LSB"))

        ' Each address passes through the shared fields into Edit; 111 stays well inside the Byte
        ' range.
        For Adr As Byte = 0 To 111

            Adresse = Adr
            Daten = SX.ReadValue(Adr, Ebene)
            Edit()

        Next

    End Sub

    Friend Function Get_Ebene() As Byte

        Return Ebene

    End Function

    Friend Sub Set_Ebene(ByVal Ebene As Byte)

        Me.Ebene = Ebene

    End Sub

    ''' <summary>
    ''' Bus events for any other level are ignored. Edit reads the shared fields Adresse and
    ''' Daten, so they are set only on the UI thread, where the full Rebuild sets them too.
    ''' </summary>
    Private Sub Rebuild(ByVal Adr As Byte, ByVal Bus As Byte, ByVal Data As Byte)

        If Bus = Ebene Then

            Try
                ' Invoke re-enters this same method on the UI thread with the same arguments,
                ' where InvokeRequired is false and the row is written, and the bus thread waits
                ' until that finishes.
                If Me.InvokeRequired Then
                    Me.Invoke(New DeviceController.RegisterBus.RegisterWriteHandler(AddressOf Rebuild), Adr, Bus, Data)
                    Exit Sub
                End If

                Adresse = Adr
                Daten = Data
                Edit()

            Catch ex As Exception

            End Try

        End If

    End Sub

    Private Sub VerbindungFlag()

        Try
            If Me.InvokeRequired Then
                ' Same marshalling as the register callback, but it runs FormEnable and so a full
                ' rebuild.
                Me.Invoke(New MethodInvoker(AddressOf FormEnable))
                Exit Sub
            End If

            FormEnable()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Edit()

        ' Each block of 28 addresses maps to one grid at row address minus block start, e.g.
        ' address 60 goes to DataGridView3 row 4; addresses above 111 match no block and change
        ' nothing.
        If 0 <= Adresse And Adresse <= 27 Then
            DataGridView1(0, Adresse).Value = Adresse
            DataGridView1(1, Adresse).Value = Daten
            DataGridView1(2, Adresse).Value = Get_Wert(Daten)
        End If

        If 28 <= Adresse And Adresse <= 55 Then
            DataGridView2(0, Adresse - 28).Value = Adresse
            DataGridView2(1, Adresse - 28).Value = Daten
            DataGridView2(2, Adresse - 28).Value = Get_Wert(Daten)
        End If

        If 56 <= Adresse And Adresse <= 83 Then
            DataGridView3(0, Adresse - 56).Value = Adresse
            DataGridView3(1, Adresse - 56).Value = Daten
            DataGridView3(2, Adresse - 56).Value = Get_Wert(Daten)
        End If

        If 84 <= Adresse And Adresse <= 111 Then
            DataGridView4(0, Adresse - 84).Value = Adresse
            DataGridView4(1, Adresse - 84).Value = Daten
            DataGridView4(2, Adresse - 84).Value = Get_Wert(Daten)
        End If

    End Sub

    ''' <summary>
    ''' Masks run 128, 64, ... 1 for Bit 1 to 8, so the string is most significant bit first, e.g. 5
    ''' gives "00000101", and with LSBModus reversed "10100000".
    ''' </summary>
    Private Function Get_Wert(ByVal Data As Byte) As String

        Dim Wert As String = String.Empty

        Dim Bit As Byte

        For Bit = 1 To 8
            If Data And 256 / (2 ^ Bit) Then
                Wert += "1"
            Else
                Wert += "0"
            End If
        Next

        If LSBModus = True Then Wert = StrReverse(Wert)

        Return Wert

    End Function

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

        If ButtonClick(e) And e.ColumnIndex = 0 Then
            ' RadioButton1 opens MainForm2 with only the address; otherwise BitSettingsForm also
            ' gets the level. In this grid the row equals the address.
            If RadioButton1.Checked = True Then
                Dim Dialog As New MainForm2
                Dialog.SetSelectedValue(e.RowIndex)
                Dialog.Show()
            Else
                Dim Dialog As New BitSettingsForm
                Dialog.SetSlot(Ebene)
                Dialog.SetBankNumber(e.RowIndex)
                Dialog.Show()
            End If
        End If

    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

        If ButtonClick(e) And e.ColumnIndex = 0 Then
            If RadioButton1.Checked = True Then
                Dim Dialog As New MainForm2
                ' Offset 28 matches the row mapping in Edit.
                Dialog.SetSelectedValue(e.RowIndex + 28)
                Dialog.Show()
            Else
                Dim Dialog As New BitSettingsForm
                Dialog.SetSlot(Ebene)
                Dialog.SetBankNumber(e.RowIndex + 28)
                Dialog.Show()
            End If
        End If

    End Sub

    Private Sub DataGridView3_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellContentClick

        If ButtonClick(e) And e.ColumnIndex = 0 Then
            If RadioButton1.Checked = True Then
                Dim Dialog As New MainForm2
                Dialog.SetSelectedValue(e.RowIndex + 56)
                Dialog.Show()
            Else
                Dim Dialog As New BitSettingsForm
                Dialog.SetSlot(Ebene)
                Dialog.SetBankNumber(e.RowIndex + 56)
                Dialog.Show()
            End If
        End If

    End Sub

    Private Sub DataGridView4_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellContentClick

        If ButtonClick(e) And e.ColumnIndex = 0 Then
            ' Rows 0 to 19 (addresses 84 to 103) always open a dialog. Rows 20 to 27 (addresses
            ' 104 to 111) open one only on a nonzero level, and on level 0 nothing opens.
            If e.RowIndex <= 19 Then
                If RadioButton1.Checked = True Then
                    Dim Dialog As New MainForm2
                    Dialog.Show()
                    Dialog.SetSelectedValue(e.RowIndex + 84)
                Else
                    Dim Dialog As New BitSettingsForm
                    Dialog.SetSlot(Ebene)
                    Dialog.Show()
                    Dialog.SetBankNumber(e.RowIndex + 84)
                End If
            Else
                If Ebene > 0 Then
                    If RadioButton1.Checked = True Then
                        Dim Dialog As New MainForm2
                        Dialog.Show()
                        Dialog.SetSelectedValue(e.RowIndex + 84)
                    Else
                        Dim Dialog As New BitSettingsForm
                        Dialog.SetSlot(Ebene)
                        Dialog.Show()
                        Dialog.SetBankNumber(e.RowIndex + 84)
                    End If
                Else
                    Select Case e.RowIndex + 84
                        Case 109
                    End Select
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' The column type is always taken from DataGridView1, so all four grids depend on sharing its
    ''' column layout.
    ''' </summary>
    Private Function ButtonClick(ByVal e As DataGridViewCellEventArgs) As Boolean

        If TypeOf DataGridView1.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then
            ' Row index -1 is the header row, so header clicks are rejected.
            If e.RowIndex <> -1 Then
                Return True
            End If
        End If
        Return False

    End Function

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click

        Dim Dialog As New MonitorForm
        ' The monitor is filtered to the level currently displayed.
        Dialog.SetFilterId(Ebene)
        Dialog.Show()

    End Sub

#End Region

End Class
