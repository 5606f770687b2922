' Stand-in for DirectInput and one game controller (DirectX is not available here). The
' controller is the text file joystick.txt in the working directory: while it exists, one
' controller is attached. Lines Key=Value: Name, X, Y, Z, Rx, Ry, Rz (axis values in the range
' set with SetRange), POV0, POV1 (hundredths of a degree, -1 centred), Buttons (pressed button
' numbers, 0-based, space separated). The control panel does not exist here and shows nothing.

Public Enum DeviceClass
    GameControl = 4
End Enum

Public Enum EnumDevicesFlags
    AllDevices = 0
    AttachedOnly = 1
End Enum

Public Enum DeviceDataFormat
    Joystick = 3
End Enum

<Flags()> Public Enum CooperativeLevelFlags
    Exclusive = 1
    Background = 8
End Enum

<Flags()> Public Enum DeviceObjectTypeFlags
    Axis = 3
End Enum

Public Enum ParameterHow
    ById = 1
End Enum

Public Structure InputRange
    Public Min As Integer
    Public Max As Integer

    Public Sub New(ByVal min As Integer, ByVal max As Integer)
        Me.Min = min
        Me.Max = max
    End Sub
End Structure

Public Structure DeviceInstance
    Public ProductName As String
    Public InstanceGuid As Guid
End Structure

Public Structure DeviceObjectInstance
    Public ObjectId As Integer
End Structure

Public Class Manager

    Friend Const FileName As String = "joystick.txt"
    Friend Shared ReadOnly ControllerGuid As New Guid("6f1d2b61-d5a0-11cf-bfc7-444553540000")

    ''' <summary>
    ''' Both arguments are ignored here, so the controller from joystick.txt is listed for any class
    ''' and flags, whereas DirectInput filters by device class and attachment.
    ''' </summary>
    Public Shared Function GetDevices(ByVal kind As DeviceClass, ByVal flags As EnumDevicesFlags) As List(Of DeviceInstance)
        Dim devices As New List(Of DeviceInstance)
        If IO.File.Exists(FileName) Then
            devices.Add(New DeviceInstance With {.ProductName = ReadValues()("Name"), .InstanceGuid = ControllerGuid})
        End If
        Return devices
    End Function

    Public Shared Sub RunControlPanel(ByVal owner As System.Windows.Forms.Control)
    End Sub

    Friend Shared Function ReadValues() As Dictionary(Of String, String)
        Dim values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each line As String In IO.File.ReadAllLines(FileName)
            Dim split As Integer = line.IndexOf("="c)
            If split > 0 Then values(line.Substring(0, split).Trim()) = line.Substring(split + 1).Trim()
        Next
        If Not values.ContainsKey("Name") Then values("Name") = String.Empty
        Return values
    End Function

End Class

Public Class DeviceProperties

    Friend ReadOnly Ranges As New Dictionary(Of Integer, InputRange)

    ''' <summary>
    ''' The how argument is ignored, and the range only clamps the value read from the file, whereas
    ''' DirectInput scales raw axis values into it.
    ''' </summary>
    Public Sub SetRange(ByVal how As ParameterHow, ByVal objectId As Integer, ByVal range As InputRange)
        Ranges(objectId) = range
    End Sub

End Class

Public Class Device

    Friend Shared ReadOnly AxisNames As String() = {"X", "Y", "Z", "Rx", "Ry", "Rz"}
    Private ReadOnly _properties As New DeviceProperties
    Private _state As New JoystickState

    ''' <summary>
    ''' The GUID is ignored, so any GUID gives the file's controller.
    ''' </summary>
    Public Sub New(ByVal instance As Guid)
    End Sub

    Public Sub SetDataFormat(ByVal format As DeviceDataFormat)
    End Sub

    Public Sub SetCooperativeLevel(ByVal owner As System.Windows.Forms.Control, ByVal flags As CooperativeLevelFlags)
    End Sub

    ''' <summary>The six axes; each object id carries the axis flag.</summary>
    Public ReadOnly Property Objects As List(Of DeviceObjectInstance)
        Get
            Dim list As New List(Of DeviceObjectInstance)
            For i As Integer = 0 To AxisNames.Length - 1
                list.Add(New DeviceObjectInstance With {.ObjectId = AxisId(i)})
            Next
            Return list
        End Get
    End Property

    Public ReadOnly Property Properties As DeviceProperties
        Get
            Return _properties
        End Get
    End Property

    Public ReadOnly Property CurrentJoystickState As JoystickState
        Get
            Return _state
        End Get
    End Property

    Public Sub Acquire()
        If Not IO.File.Exists(Manager.FileName) Then Throw New IO.FileNotFoundException("No controller attached", Manager.FileName)
    End Sub

    Public Sub Unacquire()
    End Sub

    Public Sub RunControlPanel()
    End Sub

    ''' <summary>The stand-in holds no handle of the controller, so there is nothing to release.</summary>
    Public Sub Dispose()
    End Sub

    ''' <summary>Reads the controller file again.</summary>
    Public Sub Poll()
        ' Reads the file whether or not Acquire succeeded or Unacquire was called, whereas
        ' DirectInput refuses to poll a device that is not acquired.
        Dim values As Dictionary(Of String, String) = Manager.ReadValues()
        Dim state As New JoystickState
        For i As Integer = 0 To AxisNames.Length - 1
            Dim value As Integer = 0
            If values.ContainsKey(AxisNames(i)) Then value = CInt(values(AxisNames(i)))
            Dim range As InputRange
            If _properties.Ranges.TryGetValue(AxisId(i), range) Then value = Math.Max(range.Min, Math.Min(range.Max, value))
            state.Axes(i) = value
        Next
        For i As Integer = 0 To 1
            If values.ContainsKey("POV" & i) Then state.Povs(i) = CInt(values("POV" & i))
        Next
        If values.ContainsKey("Buttons") Then
            For Each number As String In values("Buttons").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                state.Buttons(CInt(number)) = 128
            Next
        End If
        _state = state
    End Sub

    Private Shared Function AxisId(ByVal index As Integer) As Integer
        Return DeviceObjectTypeFlags.Axis Or (index << 8)
    End Function

End Class

Public Class JoystickState

    Friend ReadOnly Axes(5) As Integer
    ''' <summary>
    ''' Two point-of-view values here, whereas DirectInput's joystick state has four.
    ''' </summary>
    Friend ReadOnly Povs As Integer() = {-1, -1}
    Friend ReadOnly Buttons(127) As Byte

    Public ReadOnly Property X As Integer
        Get
            Return Axes(0)
        End Get
    End Property

    Public ReadOnly Property Y As Integer
        Get
            Return Axes(1)
        End Get
    End Property

    Public ReadOnly Property Z As Integer
        Get
            Return Axes(2)
        End Get
    End Property

    Public ReadOnly Property Rx As Integer
        Get
            Return Axes(3)
        End Get
    End Property

    Public ReadOnly Property Ry As Integer
        Get
            Return Axes(4)
        End Get
    End Property

    Public ReadOnly Property Rz As Integer
        Get
            Return Axes(5)
        End Get
    End Property

    Public Function GetPointOfView() As Integer()
        Return Povs
    End Function

    Public Function GetButtons() As Byte()
        Return Buttons
    End Function

End Class
