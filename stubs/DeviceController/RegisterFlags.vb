' Stand-in for the loco decoder view of bus 0 (part of the SX bus interface stand-in): bits 0-4
' speed, bit 5 clear for one direction, bit 6 light, bit 7 function.
Public Class RegisterFlags

    Private ReadOnly Bus As New RegisterBus
    Private ReadOnly Bits As New BitField

    Public Function GetLowBits(ByVal address As Byte) As Byte
        Return Bus.ReadValue(address, 0) And CByte(&H1F)
    End Function

    Public Sub SetLowBits(ByVal address As Byte, ByVal value As Byte)
        Bus.SendWrite(address, 0, (Bus.ReadValue(address, 0) And CByte(&HE0)) Or (value And CByte(&H1F)))
    End Sub

    Public Function IsLowFlagClear(ByVal address As Byte) As Boolean
        Return Not Bits.GetBit(address, 6, 0)
    End Function

    Public Sub SetLowFlagClear(ByVal address As Byte, ByVal value As Boolean)
        Bits.SetBit(address, 6, 0, Not value)
    End Sub

    Public Function IsMidFlagSet(ByVal address As Byte) As Boolean
        Return Bits.GetBit(address, 7, 0)
    End Function

    Public Sub SetMidFlag(ByVal address As Byte, ByVal value As Boolean)
        Bits.SetBit(address, 7, 0, value)
    End Sub

    Public Function IsHighFlagSet(ByVal address As Byte) As Boolean
        Return Bits.GetBit(address, 8, 0)
    End Function

    Public Sub SetHighFlag(ByVal address As Byte, ByVal value As Boolean)
        Bits.SetBit(address, 8, 0, value)
    End Sub

End Class
