' Stand-in for single-bit access to a bus register (part of the SX bus interface stand-in):
' bit 1 to 8 is the value 2^(bit-1).
Public Class BitField

    Private ReadOnly Bus As New RegisterBus

    Public Function GetBit(ByVal address As Byte, ByVal bit As Byte, ByVal bus As Byte) As Boolean
        Return (Me.Bus.ReadValue(address, bus) And Mask(bit)) <> 0
    End Function

    Public Sub SetBit(ByVal address As Byte, ByVal bit As Byte, ByVal bus As Byte, ByVal value As Boolean)
        Dim old As Byte = Me.Bus.ReadValue(address, bus)
        Me.Bus.SendWrite(address, bus, If(value, old Or Mask(bit), old And Not Mask(bit)))
    End Sub

    Private Shared Function Mask(ByVal bit As Byte) As Byte
        Return CByte(1 << (bit - 1))
    End Function

End Class
