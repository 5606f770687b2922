<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared steps of the tests: a fresh settings file, the bus link, the forms' input, and waiting
''' while the message loop runs so that events from the stand-ins' background threads arrive.
''' </summary>
Friend Module Helpers

    Friend Bus As New DeviceController.RegisterBus

    ''' <summary>Deletes the settings file and takes the link down, as before a first start.</summary>
    Friend Sub FreshStart()
        If Not Bus.IsConnected Then Connect()
        For b As Byte = 0 To 2
            Bus.FillRegisters(b)
        Next
        Call New DeviceController.StatusReader().DisableControl()
        Bus.BeginDisconnect()
        WaitFor(Function() Not Bus.IsConnected)
        For Each name As String In New String() {"S1939071709", "joystick.txt"}
            If IO.File.Exists(name) Then IO.File.Delete(name)
        Next
        Call New XmlDataStore.XmlInitializer().Initialize()
    End Sub

    Friend Sub Connect()
        Bus.LoadConfiguration()
        WaitFor(Function() Bus.IsConnected, "the link")
    End Sub

    ''' <summary>
    ''' Shows the main window as the program does, from a fresh settings file; prepare runs
    ''' before it, for settings that the window reads at load.
    ''' </summary>
    Friend Function OpenMainOffline(Optional ByVal prepare As Action = Nothing) As MainForm3
        FreshStart()
        If prepare IsNot Nothing Then prepare()
        Dim main As MainForm3 = My.Forms.MainForm3
        main.Show()
        Return main
    End Function

    ''' <summary>Shows the main window and connects with "Fahrt".</summary>
    Friend Function OpenMain(Optional ByVal prepare As Action = Nothing) As MainForm3
        Dim main As MainForm3 = OpenMainOffline(prepare)
        SwitchLink(main, True)
        Return main
    End Function

    ''' <summary>"Fahrt": starts or ends the link and waits until the controls follow.</summary>
    Friend Sub SwitchLink(ByVal main As MainForm3, ByVal up As Boolean)
        main.Button2.PerformClick()
        WaitFor(Function() main.Button1.Enabled = up, "the link")
    End Sub

    ''' <summary>Runs the form's key handling as a key press would.</summary>
    Friend Sub PressKey(ByVal form As Form, ByVal key As Keys)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, New Object() {New KeyEventArgs(key)})
    End Sub

    ''' <summary>Clicks a control as the mouse would (a check box toggles first).</summary>
    Friend Sub ClickOn(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, New Object() {EventArgs.Empty})
    End Sub

    Private DialogFailure As Exception
    Private ReadOnly Handled As New List(Of Form)

    ''' <summary>
    ''' Runs the action on the next modal window with this title once it is shown (each window once,
    ''' so that several calls answer a prompt that comes again). A failure in
    ''' the action closes the window; UseDialog throws it once the window is gone.
    ''' </summary>
    Friend Sub WhenShown(ByVal title As String, ByVal action As Action(Of Form))
        DialogFailure = Nothing
        Handled.RemoveAll(Function(f) Not f.Visible)
        Dim timer As New Timer With {.Interval = 20}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.Modal AndAlso f.Visible AndAlso f.Text = title AndAlso Not Handled.Contains(f) Then
                                           timer.Dispose()
                                           Handled.Add(f)
                                           Try
                                               action(f)
                                           Catch ex As Exception
                                               DialogFailure = ex
                                               f.Close()
                                           End Try
                                           Exit Sub
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Opens a dialog from its menu item and runs the action in it.</summary>
    Friend Sub UseDialog(Of T As Form)(ByVal item As ToolStripMenuItem, ByVal title As String, ByVal action As Action(Of T))
        WhenShown(title, Sub(f) action(CType(f, T)))
        item.PerformClick()
        If DialogFailure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(DialogFailure).Throw()
    End Sub

    ''' <summary>Replaces joystick.txt in one step, so that a poll never reads half a file.</summary>
    Friend Sub WriteJoystick(ParamArray ByVal lines As String())
        IO.File.WriteAllLines("joystick.tmp", New String() {"Name=Pad"}.Concat(lines))
        If IO.File.Exists("joystick.txt") Then IO.File.Delete("joystick.txt")
        IO.File.Move("joystick.tmp", "joystick.txt")
    End Sub

    ''' <summary>Answers the next message or input box with this title.</summary>
    Friend Sub Answer(ByVal title As String, ByVal button As String, Optional ByVal text As String = Nothing)
        WhenShown(title, Sub(f)
                             If text IsNot Nothing Then f.Controls.OfType(Of TextBox)().First().Text = text
                             f.Controls.OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
                         End Sub)
    End Sub

    Friend Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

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
