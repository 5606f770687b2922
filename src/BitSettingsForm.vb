''' <summary>
''' Weichenstellpult: the eight bits of one address on one bus. A click on a bit writes it through
''' BitField; the boxes follow every write for this address and bus.
''' </summary>
Public NotInheritable Class BitSettingsForm

    Private WithEvents SX As New DeviceController.RegisterBus
    Private Bits As New DeviceController.BitField
    Private Slot As Byte
    Private Boxes As CheckBox()

    Private Sub BitSettingsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Boxes = New CheckBox() {CheckBox1, CheckBox2, CheckBox3, CheckBox4, CheckBox5, CheckBox6, CheckBox7, CheckBox8}
        SX.AddRegisterWriteHandler(AddressOf IncomingMessage)
        RefreshBits()
    End Sub

    Private Sub BitSettingsForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        SX.RemoveRegisterWriteHandler(AddressOf IncomingMessage)
    End Sub

    Public Sub SetSlot(ByVal bus As Byte)
        Slot = bus
        RefreshBits()
    End Sub

    Public Sub SetBankNumber(ByVal address As Integer)
        NumericUpDown1.Value = address
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        RefreshBits()
    End Sub

    Private Sub IncomingMessage(ByVal address As Byte, ByVal bus As Byte, ByVal value As Byte)
        If address = NumericUpDown1.Value And bus = Slot Then
            Try
                If Me.InvokeRequired Then
                    Me.Invoke(New MethodInvoker(AddressOf RefreshBits))
                Else
                    RefreshBits()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Before Load the boxes are not collected yet; Load shows the bits then.
    ''' </summary>
    Private Sub RefreshBits()
        Me.Text = "Weichenstellpult SX" & Slot & " - " & NumericUpDown1.Value
        If Boxes Is Nothing Then Exit Sub
        For Bit As Integer = 1 To 8
            Boxes(Bit - 1).Checked = Bits.GetBit(CByte(NumericUpDown1.Value), CByte(Bit), Slot)
        Next
    End Sub

    ''' <summary>
    ''' The boxes do not check themselves: a click writes the other state, and the box follows the
    ''' bus.
    ''' </summary>
    Private Sub CheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.Click, CheckBox2.Click, CheckBox3.Click, CheckBox4.Click, CheckBox5.Click, CheckBox6.Click, CheckBox7.Click, CheckBox8.Click
        Dim Box As CheckBox = CType(sender, CheckBox)
        Bits.SetBit(CByte(NumericUpDown1.Value), CByte(Array.IndexOf(Boxes, Box) + 1), Slot, Not Box.Checked)
    End Sub

End Class
