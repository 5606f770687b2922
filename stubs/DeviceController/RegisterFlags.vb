' Stand-in for the loco decoder view of bus 0 (part of the SX bus interface stand-in): bits 0-4
' speed, bit 5 clear for one direction, bit 6 light, bit 7 function.
Public Class RegisterFlags

    Private ReadOnly Bus As New RegisterBus

    Public Function GetLowBits(ByVal address As Byte) As Byte
        Return Bus.ReadValue(address, 0) And CByte(&H1F)
    End Function

    Public Sub SetLowBits(ByVal address As Byte, ByVal value As Byte)
        Bus.SendWrite(address, 0, (Bus.ReadValue(address, 0) And CByte(&HE0)) Or (value And CByte(&H1F)))
    End Sub

    Public Function IsLowFlagClear(ByVal address As Byte) As Boolean
        Return Not IsSet(address, &H20)
    End Function

    Public Sub SetLowFlagClear(ByVal address As Byte, ByVal value As Boolean)
        SetMask(address, &H20, Not value)
    End Sub

    Public Function IsMidFlagSet(ByVal address As Byte) As Boolean
        Return IsSet(address, &H40)
    End Function

    Public Sub SetMidFlag(ByVal address As Byte, ByVal value As Boolean)
        SetMask(address, &H40, value)
    End Sub

    Public Function IsHighFlagSet(ByVal address As Byte) As Boolean
        Return IsSet(address, &H80)
    End Function

    Public Sub SetHighFlag(ByVal address As Byte, ByVal value As Boolean)
        SetMask(address, &H80, value)
    End Sub

    Private Function IsSet(ByVal address As Byte, ByVal mask As Byte) As Boolean
        Return (Bus.ReadValue(address, 0) And mask) <> 0
    End Function

    Private Sub SetMask(ByVal address As Byte, ByVal mask As Byte, ByVal value As Boolean)
        Dim old As Byte = Bus.ReadValue(address, 0)
        Bus.SendWrite(address, 0, If(value, old Or mask, old And Not mask))
    End Sub

End Class
