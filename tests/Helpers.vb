<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared steps of the tests: a fresh settings file, the bus link, and waiting while the
''' message loop runs so that events from the stand-ins' background threads arrive.
''' </summary>
Friend Module Helpers

    Friend Bus As New DeviceController.RegisterBus

    ''' <summary>Deletes the settings file and takes the link down, as before a first start.</summary>
    Friend Sub FreshStart()
        If Bus.IsConnected Then
            For b As Byte = 0 To 2
                Bus.FillRegisters(b)
            Next
            Call New DeviceController.StatusReader().DisableControl()
            Bus.BeginDisconnect()
            WaitFor(Function() Not Bus.IsConnected)
        End If
        For Each name As String In New String() {"S1939071709", "joystick.txt"}
            If IO.File.Exists(name) Then IO.File.Delete(name)
        Next
        Call New XmlDataStore.XmlInitializer().Initialize()
    End Sub

    Friend Sub Connect()
        Bus.LoadConfiguration()
        WaitFor(Function() Bus.IsConnected)
        Pump(100)
    End Sub

    Friend Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal what As String = "condition")
        Dim limit As Date = Now.AddSeconds(5)
        Do Until condition()
            If Now > limit Then Throw New TimeoutException("Timed out waiting for " & what)
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    Friend Sub Pump(ByVal milliseconds As Integer)
        Dim limit As Date = Now.AddMilliseconds(milliseconds)
        Do While Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

End Module
