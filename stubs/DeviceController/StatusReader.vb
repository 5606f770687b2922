' Stand-in for the central's control status (part of the SX bus interface stand-in).
Public Class StatusReader

    ''' <summary>"START" while control is on, "STOP" while it is off.</summary>
    Public Function GetStatusText() As String
        Return If(RegisterBus.ControlOn, "START", "STOP")
    End Function

    Public Sub EnableControl()
        SwitchControl(True)
    End Sub

    Public Sub DisableControl()
        SwitchControl(False)
    End Sub

    Private Shared Sub SwitchControl(ByVal value As Boolean)
        If Not RegisterBus.Connected Then Return
        RegisterBus.ControlOn = value
        RegisterBus.RaiseTrigger()
    End Sub

End Class
