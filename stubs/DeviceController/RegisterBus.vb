' Stand-in for the SX bus interface and the central behind it (the real interface library and
' its hardware are not available here). All instances share one bus: three buses of 128
' registers, the link and the handler lists.
Public Class RegisterBus

    Public Delegate Sub RegisterWriteHandler(ByVal address As Byte, ByVal bus As Byte, ByVal value As Byte)
    Public Delegate Sub TriggerHandler()

    Friend Shared ReadOnly Gate As New Object
    Friend Shared Registers(2, 127) As Byte
    Friend Shared Connected As Boolean
    Friend Shared ControlOn As Boolean
    Private Shared ReadOnly WriteHandlers As New List(Of RegisterWriteHandler)
    Private Shared ReadOnly TriggerHandlers As New List(Of TriggerHandler)

    Public Sub AddRegisterWriteHandler(ByVal handler As RegisterWriteHandler)
        SyncLock Gate
            WriteHandlers.Add(handler)
        End SyncLock
    End Sub

    Public Sub RemoveRegisterWriteHandler(ByVal handler As RegisterWriteHandler)
        SyncLock Gate
            WriteHandlers.Remove(handler)
        End SyncLock
    End Sub

    Public Sub AddTriggerHandler(ByVal handler As TriggerHandler)
        SyncLock Gate
            TriggerHandlers.Add(handler)
        End SyncLock
    End Sub

    Public Sub RemoveTriggerHandler(ByVal handler As TriggerHandler)
        SyncLock Gate
            TriggerHandlers.Remove(handler)
        End SyncLock
    End Sub

    ''' <summary>Brings the link up in the background, then calls the trigger handlers.</summary>
    Public Sub LoadConfiguration()
        SwitchLink(True)
    End Sub

    ''' <summary>Takes the link down in the background, then calls the trigger handlers.</summary>
    Public Sub BeginDisconnect()
        SwitchLink(False)
    End Sub

    Private Shared Sub SwitchLink(ByVal up As Boolean)
        RunInBackground(Sub()
                            Threading.Thread.Sleep(20)
                            Connected = up
                            RaiseTrigger()
                        End Sub)
    End Sub

    Friend Shared Sub RunInBackground(ByVal work As Threading.ThreadStart)
        Dim worker As New Threading.Thread(work)
        worker.IsBackground = True
        worker.Start()
    End Sub

    Public Function IsConnected() As Boolean
        Return Connected
    End Function

    Public Function ReadValue(ByVal address As Byte, ByVal bus As Byte) As Byte
        Return Registers(bus, address)
    End Function

    ''' <summary>Stores the value and tells every write handler; ignored while the link is down.</summary>
    Public Sub SendWrite(ByVal address As Byte, ByVal bus As Byte, ByVal value As Byte)
        If Not Connected Then Return
        Dim handlers As RegisterWriteHandler()
        SyncLock Gate
            Registers(bus, address) = value
            handlers = WriteHandlers.ToArray()
        End SyncLock
        For Each handler As RegisterWriteHandler In handlers
            handler(address, bus, value)
        Next
    End Sub

    ''' <summary>Writes 0 to addresses 0 to 111 of the bus.</summary>
    Public Sub FillRegisters(ByVal bus As Byte)
        For address As Byte = 0 To 111
            SendWrite(address, bus, 0)
        Next
    End Sub

    Friend Shared Sub RaiseTrigger()
        Dim handlers As TriggerHandler()
        SyncLock Gate
            handlers = TriggerHandlers.ToArray()
        End SyncLock
        For Each handler As TriggerHandler In handlers
            handler()
        Next
    End Sub

End Class
