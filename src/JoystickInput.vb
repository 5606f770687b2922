''' <summary>
''' Reads a DirectInput game controller on a background worker and turns its buttons, six analog
''' axes and two hats into register changes for a loco address and bit changes for a turnout
''' address. JoystickController.Start first loads the button and axis assignments from the settings
''' into the module-level tables. JoystickDevice.Start then takes a baseline reading and launches
''' ProcessInput. That worker polls the device, compares each reading with the shared tables, and
''' raises events that JoystickController handles on the worker thread itself. Stop ends the loop
''' and waits for the worker before releasing the device.
''' </summary>
Module JoystickInput

    ''' <summary>
    ''' Milliseconds between a change of an axis or hat and its first repeated event. Initialize
    ''' sets it from the absolute value of the setting.
    ''' </summary>
    Private _repeatDelay As Short
    ''' <summary>
    ''' Milliseconds between later repeated events. A value of 0 turns repeats off, because
    ''' ProcessInput repeats only while this is above 0.
    ''' </summary>
    Private _repeatInterval As Short
    ''' <summary>
    ''' Holds one entry per DirectInput button, 0 to 127, indexed by the number the button events
    ''' carry. _pressed is the last state the worker saw.
    ''' </summary>
    Private _buttons(127) As ButtonState
    ''' <summary>
    ''' Entries 0 to 5 hold X, Y, Z, Rx, Ry and Rz in that order. Each keeps the scaled value last
    ''' reported and the mode from the settings.
    ''' </summary>
    Private _axes(5) As AxisState
    ''' <summary>
    ''' Holds the first two hats that GetPointOfView reports. Initialize resets Angle to -1, the
    ''' centred reading.
    ''' </summary>
    Private _povs(1) As PovState

#Region " 結合部 "

    ''' <summary>
    ''' Wraps one DirectInput device and its polling worker. AcquireDevice must succeed before
    ''' Start, and only Stop sets the flag that ends the worker loop.
    ''' </summary>
    Friend NotInheritable Class JoystickDevice

        ''' <summary>
        ''' ジョイスティックデバイスです。
        ''' </summary>
        Private _device As Microsoft.DirectX.DirectInput.Device
        ''' <summary>
        ''' ジョイスティックの状態です。
        ''' </summary>
        Private _state As Microsoft.DirectX.DirectInput.JoystickState

        ''' <summary>
        ''' ボタン処理スレッドです。
        ''' </summary>
        Private _thread As System.Threading.Thread
        ''' <summary>
        ''' ボタン処理スレッドを終了するかを指定します。
        ''' </summary>
        Private _stopRequested As Boolean

        ''' <summary>
        ''' All four events are raised from ProcessInput, so their handlers run on the worker
        ''' thread, not on the UI thread.
        ''' </summary>
        Public Event ButtonPressed As ButtonPressedHandler
        Public Event ButtonReleased As ButtonReleasedHandler
        Public Event AxisChanged As AxisChangedHandler
        Public Event PovChanged As PovChangedHandler

        ''' <summary>
        ''' 指定した名称のジョイスティックデバイスをコレクションから検索し初期化して True を返し、無かった場合は False を返します。
        ''' </summary>
        ''' <param name="productName">検索するジョイスティックデバイス名称</param>
        Public Function AcquireDevice(ByVal productName As String) As Boolean

            ' The previous device is released first, so a name that is no longer attached leaves no
            ' device behind and AcquireDevice returns False.
            If _device IsNot Nothing Then _device.Dispose()
            _device = Nothing
            '該当するデバイスを検索し、デバイスインスタンスを参照します。
            For Each instance As Microsoft.DirectX.DirectInput.DeviceInstance In Microsoft.DirectX.DirectInput.Manager.GetDevices(Microsoft.DirectX.DirectInput.DeviceClass.GameControl, Microsoft.DirectX.DirectInput.EnumDevicesFlags.AttachedOnly)
                ' The first attached controller whose name matches is used; later ones with the
                ' same name are ignored.
                If instance.ProductName = productName Then
                    '該当するデバイスの場合、そのデバイスのデバイスインスタンスを使用しデバイスを初期化します。
                    _device = New Microsoft.DirectX.DirectInput.Device(instance.InstanceGuid)
                    Exit For
                End If
            Next instance

            '該当するデバイスが無かった場合 False を返します。
            If _device Is Nothing Then Return False
            'データの形式を設定します。
            _device.SetDataFormat(Microsoft.DirectX.DirectInput.DeviceDataFormat.Joystick)
            '協調レベルをバックグラウンドでの実行に設定します。
            _device.SetCooperativeLevel(My.Forms.MainForm3, Microsoft.DirectX.DirectInput.CooperativeLevelFlags.Exclusive Or Microsoft.DirectX.DirectInput.CooperativeLevelFlags.Background)
            '軸の範囲を設定します。
            For Each deviceObject As Microsoft.DirectX.DirectInput.DeviceObjectInstance In _device.Objects
                ' An object counts as an axis when its ObjectId shares a bit with the Axis type
                ' flags. Each such axis then reports from -340 to 340, the range the scaling in
                ' Start and ProcessInput is built around.
                If 0 <> (deviceObject.ObjectId And CInt(Microsoft.DirectX.DirectInput.DeviceObjectTypeFlags.Axis)) Then
                    _device.Properties.SetRange(Microsoft.DirectX.DirectInput.ParameterHow.ById, deviceObject.ObjectId, New Microsoft.DirectX.DirectInput.InputRange(-340, 340))
                End If
            Next deviceObject
            'True を返し終了します。
            Return True

        End Function

        ''' <summary>
        ''' ジョイスティックデバイス名称のコレクションを返します。
        ''' </summary>
        Public Function GetDeviceNames() As String()

            '2週する
            Dim count As Integer = 0
            ' The first pass only counts, so the array can be sized before the second pass fills
            ' it. All game controllers are listed, attached or not, while AcquireDevice searches
            ' only attached ones.
            For Each instance As Microsoft.DirectX.DirectInput.DeviceInstance In Microsoft.DirectX.DirectInput.Manager.GetDevices(Microsoft.DirectX.DirectInput.DeviceClass.GameControl, Microsoft.DirectX.DirectInput.EnumDevicesFlags.AllDevices)
                count += 1
            Next instance
            ' Callers always get at least one element, even when no controller exists.
            If count = 0 Then
                '配列要素に一つの空文字列を返す
                Dim emptyNames(count) As String
                emptyNames(0) = String.Empty
                Return emptyNames
            Else
                Dim names(count - 1) As String
                count = 0
                For Each instance As Microsoft.DirectX.DirectInput.DeviceInstance In Microsoft.DirectX.DirectInput.Manager.GetDevices(Microsoft.DirectX.DirectInput.DeviceClass.GameControl, Microsoft.DirectX.DirectInput.EnumDevicesFlags.AllDevices)
                    names(count) = instance.ProductName
                    count += 1
                Next instance
                Return names
            End If

        End Function

        ''' <summary>
        ''' ジョイスティックの設定画面を開きます。
        ''' </summary>
        Public Sub ShowControlPanel()

            ' With a device acquired, that device's own settings page opens.
            If _device IsNot Nothing Then
                _device.RunControlPanel()
            Else
                ' Without an acquired device, the general DirectInput control panel opens, owned
                ' by the Gamepad/Joystick dialog (MainForm5).
                Microsoft.DirectX.DirectInput.Manager.RunControlPanel(My.Forms.MainForm5)
            End If

        End Sub

        ''' <summary>
        ''' ボタン処理スレッドを開始します。
        ''' </summary>
        ''' <returns>False when the device could not be acquired and no worker runs.</returns>
        Friend Function Start() As Boolean

            ' A failure from Acquire or from creating the worker lands in the outer Catch, which
            ' returns False without starting a worker.
            Dim magnitude As Integer
            Try
                'デバイスへの入力を受け付けます
                _device.Acquire()

                '現在の状態を捕捉します。
                Dim values(5) As Integer
                ' The baseline lets the worker start from the current position. Buttons already
                ' held are marked pressed without a ButtonPressed event, and axes and hats raise
                ' no event for where they already are. A failed poll is ignored and the worker
                ' still starts.
                Try

                    _device.Poll()
                    _state = _device.CurrentJoystickState
                    values(0) = _state.X
                    values(1) = _state.Y
                    values(2) = _state.Z
                    values(3) = _state.Rx
                    values(4) = _state.Ry
                    values(5) = _state.Rz
                    For i As Integer = 0 To 5
                        'アナログ軸の向き
                        magnitude = System.Math.Abs(values(i))
                        ' Readings within 30 of centre count as 0. Beyond that, the excess keeps
                        ' its sign and is divided by 10 with truncation: 100 gives 7, -340 gives
                        ' -31 and 35 gives 0, so the full range is -31 to 31.
                        If magnitude > 30 Then
                            _axes(i).Value = CInt((magnitude - 30) * (values(i) / magnitude) \ 10)
                        Else
                            _axes(i).Value = 0
                        End If
                    Next i
                    For i As Integer = 0 To 1
                        'POV方向
                        _povs(i).Angle = _state.GetPointOfView()(i)
                    Next i
                    ' DirectInput sets the high bit of a button byte while the button is down, and
                    ' this code treats exactly 128 as pressed.
                    Dim buttons() As Byte = _state.GetButtons()
                    For i As Integer = 0 To 127
                        'ボタン入力
                        If buttons(i) = 128 Then _buttons(i)._pressed = True
                    Next i

                Catch ex As System.Exception

                End Try

                'ボタンの処理を開始します。
                _thread = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf ProcessInput))
                ' As a background thread, the worker does not keep the process alive if Stop is
                ' never called.
                _thread.IsBackground = True
                ' The flag is cleared before the thread starts; otherwise an earlier Stop would
                ' end the new loop after its first pass, since the flag is tested only at the end
                ' of each pass.
                _stopRequested = False
                _thread.Start()
                Return True

            Catch ex As System.Exception
                Return False
            End Try

        End Function

        ''' <summary>
        ''' 実行中のボタン処理スレッドを停止します。
        ''' </summary>
        Friend Sub [Stop]()

            ' The worker reads this flag only after a full pass, so it ends within one poll cycle.
            _stopRequested = True
            Try
                ' The wait runs unless Stop is called by the worker itself, from one of its event
                ' handlers. DoEvents keeps the UI message loop serving while the worker ends.
                If _thread.IsAlive AndAlso _thread IsNot Threading.Thread.CurrentThread Then
                    Do While _thread.IsAlive
                        System.Windows.Forms.Application.DoEvents()
                    Loop
                End If
            Catch ex As System.Exception

            End Try
            ' Both steps swallow their own failures, so Stop can run even when Start failed or
            ' never created a worker.
            Try
                _device.Unacquire()
            Catch ex As System.Exception

            End Try

        End Sub

        ''' <summary>
        ''' ボタンを処理するメソッドです。
        ''' </summary>
        Private Sub ProcessInput()

            Dim values(5) As Integer
            Dim povTimes(1) As Date
            ' Repeat deadlines start at Date's default value, which is already past. An axis in
            ' mode 1 that is unchanged since Start therefore repeats on the first pass.
            Dim axisTimes(5) As Date
            Dim magnitude As Integer
            Do
                Try
                    _device.Poll()
                    _state = _device.CurrentJoystickState
                    values(0) = _state.X
                    values(1) = _state.Y
                    values(2) = _state.Z
                    values(3) = _state.Rx
                    values(4) = _state.Ry
                    values(5) = _state.Rz
                    For i As Integer = 0 To 5
                        'アナログ軸の向き
                        magnitude = System.Math.Abs(values(i))
                        If magnitude > 30 Then
                            ' This is the same scaling as in Start, written back into values so
                            ' the comparison below works on the -31 to 31 form.
                            values(i) = CInt((magnitude - 30) * (values(i) / magnitude) \ 10)
                        Else
                            values(i) = 0
                        End If
                    Next i
                    For i As Integer = 0 To 5
                        ' A changed value is reported at once and schedules the first repeat
                        ' _repeatDelay ms later. An unchanged value is reported again only in axis
                        ' mode 1 with repeats on. With delay 400 and interval 100, a stick held
                        ' still after a move fires again near 400, 500 and 600 ms.
                        If _axes(i).Value <> values(i) Then
                            _axes(i).Value = values(i)
                            ' The axis is identified by its table index, 0 for X through 5 for Rz.
                            RaiseEvent AxisChanged(CByte(i), values(i))
                            axisTimes(i) = Now.AddMilliseconds(_repeatDelay)
                        Else
                            If _repeatInterval > 0& And axisTimes(i) < Now And _axes(i).Mode = 1 Then
                                RaiseEvent AxisChanged(CByte(i), values(i))
                                axisTimes(i) = Now.AddMilliseconds(_repeatInterval)
                            End If
                        End If
                    Next i
                    For i As Integer = 0 To 1
                        ' Hat angles are in hundredths of a degree, with -1 when centred.
                        If _povs(i).Angle <> _state.GetPointOfView()(i) Then
                            _povs(i).Angle = _state.GetPointOfView()(i)
                            RaiseEvent PovChanged(CByte(i), _povs(i).Angle)
                            povTimes(i) = Now.AddMilliseconds(_repeatDelay)
                        Else
                            ' Only 0 and 18000 (up and down) repeat, the two angles that step the
                            ' level in OnPovChanged. Right and left only set a flag, so they fire
                            ' once per change.
                            If _repeatInterval > 0& And povTimes(i) < Now And (_povs(i).Angle = 0 Or _povs(i).Angle = 18000) Then
                                RaiseEvent PovChanged(CByte(i), _povs(i).Angle)
                                povTimes(i) = Now.AddMilliseconds(_repeatInterval)
                            End If
                        End If
                    Next i
                    '次にボタンの状態を調べる
                    Dim buttons() As Byte = _state.GetButtons
                    ' Only edges raise events: a button held across many passes fires
                    ' ButtonPressed once, and ButtonReleased once when it is let go.
                    For i As Integer = 0 To 127
                        'ボタン入力
                        If buttons(i) = 128 Then
                            If _buttons(i)._pressed = False Then
                                _buttons(i)._pressed = True
                                RaiseEvent ButtonPressed(CByte(i))
                            End If
                        Else
                            If _buttons(i)._pressed Then
                                _buttons(i)._pressed = False
                                RaiseEvent ButtonReleased(CByte(i))
                            End If
                        End If
                    Next i
                    ' Sleeping 1 ms yields the processor between polls.
                    System.Threading.Thread.Sleep(1)
                Catch ex As System.Exception

                End Try
            Loop Until _stopRequested

        End Sub

        ''' <summary>
        ''' Index is the button, axis or hat number used in the module tables. Axis values lie in
        ''' -31 to 31; angles are in hundredths of a degree or -1.
        ''' </summary>
        Public Delegate Sub ButtonPressedHandler(ByVal index As Byte)
        Public Delegate Sub AxisChangedHandler(ByVal index As Byte, ByVal value As Integer)
        Public Delegate Sub PovChangedHandler(ByVal index As Byte, ByVal angle As Integer)
        Public Delegate Sub ButtonReleasedHandler(ByVal index As Byte)

    End Class

    ''' <summary>
    ''' Maps the joystick events to actions through the register, status, bus and bit objects it
    ''' creates. Start must run so that Initialize fills the tables before the worker raises events.
    ''' </summary>
    Friend NotInheritable Class JoystickController

        ''' <summary>
        ''' Declared WithEvents so the Handles clauses below attach the handlers to this instance's
        ''' events.
        ''' </summary>
        Private WithEvents Joystick As JoystickDevice
        Private _config As XmlDataStore.FlagSection
        Private _bus As DeviceController.RegisterBus
        Private _status As DeviceController.StatusReader
        Private _registers As DeviceController.RegisterFlags
        Private _bits As DeviceController.BitField

        ''' <summary>
        ''' The loco address that the joystick drives.
        ''' </summary>
        Private _address As Byte
        ''' <summary>
        ''' While True, SetAddress is ignored and _address comes from the settings.
        ''' </summary>
        Private _addressFixed As Boolean
        Private _turnoutAddress As Byte
        ''' <summary>
        ''' Passed alongside _turnoutAddress to every BitField call.
        ''' </summary>
        Private _turnoutBus As Byte
        Private _turnoutFixed As Boolean

        Public Sub New()

            Joystick = New JoystickDevice
            _config = New XmlDataStore.FlagSection
            _bus = New DeviceController.RegisterBus
            _status = New DeviceController.StatusReader
            _registers = New DeviceController.RegisterFlags
            _bits = New DeviceController.BitField
            ' This starts True, so a SetAddress call before Initialize leaves _turnoutAddress
            ' alone.
            _turnoutFixed = True

        End Sub

        Public Function Start() As Boolean

            ' Initialize runs on every Start, so changed settings take effect at the next Start. A
            ' failed device search returns False before any worker starts.
            If Initialize() Then
                Return Joystick.Start()
            End If
            Return False

        End Function

        Public Sub [Stop]()

            Try
                Joystick.Stop()
            Catch ex As System.Exception

            End Try

        End Sub

        Public Function GetAddress() As Byte

            Return _address

        End Function

        Public Sub SetAddress(ByVal address As Byte)

            ' Ignored while the loco address is fixed in the settings. With the turnout address not
            ' fixed it follows the loco address, so a setting of 10 and address 2 give 12.
            If Not _addressFixed Then
                _address = address
                If Not _turnoutFixed Then
                    _turnoutAddress = CByte(_config.GetFlag(StringTable.GetString(1939076752))) + _address
                End If
            End If

        End Sub

        ''' <summary>
        ''' 設定されたジョイスティックデバイスをコレクションから検索し初期化します。
        ''' </summary>
        Private Function Initialize() As Boolean

            ' The setting read here is the product name handed to AcquireDevice. The tables are
            ' reset only after the device is found, so a failed search leaves the earlier
            ' assignments in place.
            If Joystick.AcquireDevice(_config.GetFlag(StringTable.GetString(1939076739))) = True Then

                'ボタン情報を初期化する
                For i As Byte = 0 To _buttons.GetUpperBound(0)
                    ' Action 255 marks an unassigned button, which both button handlers ignore.
                    ' Mode 255 does the same for axes and hats, since the handlers act only on
                    ' modes 0 and 1.
                    _buttons(i)._pressed = False
                    _buttons(i)._action = 255
                    _buttons(i)._holdOnly = False
                Next
                For i As Byte = 0 To _axes.GetUpperBound(0)
                    _axes(i).Mode = 255
                    _axes(i).Value = 0
                Next
                '上下左右
                For i As Byte = 0 To 1
                    _povs(i).Mode = 255
                    _povs(i).Angle = -1
                Next i
                '次に各ボタンが対応する動作を割り当てる
                'Licht
                If _config.GetFlag(StringTable.GetString(1939076472)) <> String.Empty Then
                    ' Each button setting holds a button number. CByte must accept it and the
                    ' index must lie within the table; otherwise the exception leaves Initialize
                    ' and Start. A button named by two settings keeps whichever action this method
                    ' assigns later.
                    _buttons(CByte(_config.GetFlag(StringTable.GetString(1939076472))))._action = 254
                    _buttons(CByte(_config.GetFlag(StringTable.GetString(1939076472))))._holdOnly = False
                End If
                'F0 bis F8
                For i As Byte = 0 To 8
                    ' The loop index is both the setting suffix and the action code. Suffix 0
                    ' gives action 0, the high flag, and suffixes 1 to 8 give the bit actions; the
                    ' matching second setting chooses hold or toggle.
                    If _config.GetFlag(StringTable.GetString(1939076464) & i) <> String.Empty Then
                        _buttons(CByte(_config.GetFlag(StringTable.GetString(1939076464) & i)))._action = i
                        _buttons(CByte(_config.GetFlag(StringTable.GetString(1939076464) & i)))._holdOnly = CBool(_config.GetFlag(StringTable.GetString(1939076456) & i))
                    End If
                Next
                'Achse
                If _config.GetFlag(StringTable.GetString(1939076448)) <> String.Empty Then
                    ' A True setting selects mode 0, where the stick position sets the level
                    ' directly. Otherwise mode 1 applies, where a held deflection steps the level.
                    If CBool(_config.GetFlag(StringTable.GetString(1939076439))) Then
                        _axes(CByte(_config.GetFlag(StringTable.GetString(1939076448)))).Mode = 0
                    Else
                        _axes(CByte(_config.GetFlag(StringTable.GetString(1939076448)))).Mode = 1
                    End If
                End If
                'POV
                If _config.GetFlag(StringTable.GetString(1939076424)) <> String.Empty Then
                    ' Only the hat numbered in the setting gets mode 0; the other keeps 255 and is
                    ' ignored.
                    _povs(CByte(_config.GetFlag(StringTable.GetString(1939076424)))).Mode = 0
                End If
                'Halt
                If _config.GetFlag(StringTable.GetString(1939076414)) <> String.Empty Then
                    _buttons(CByte(_config.GetFlag(StringTable.GetString(1939076414))))._action = 253
                    _buttons(CByte(_config.GetFlag(StringTable.GetString(1939076414))))._holdOnly = False
                End If
                'AUS
                If _config.GetFlag(StringTable.GetString(1939076405)) <> String.Empty Then
                    _buttons(CByte(_config.GetFlag(StringTable.GetString(1939076405))))._action = 252
                    _buttons(CByte(_config.GetFlag(StringTable.GetString(1939076405))))._holdOnly = False
                End If
                'START
                If _config.GetFlag(StringTable.GetString(1939076395)) <> String.Empty Then
                    _buttons(CByte(_config.GetFlag(StringTable.GetString(1939076395))))._action = 251
                    _buttons(CByte(_config.GetFlag(StringTable.GetString(1939076395))))._holdOnly = False
                End If
                'Feste Weichenadresse
                _turnoutFixed = CBool(_config.GetFlag(StringTable.GetString(1939076383)))
                ' _turnoutBus comes from the settings only with a fixed turnout address and is 0
                ' otherwise. _turnoutAddress here has no loco address added, unlike in SetAddress.
                _turnoutAddress = CByte(_config.GetFlag(StringTable.GetString(1939076752)))
                If _turnoutFixed Then
                    _turnoutBus = CByte(_config.GetFlag(StringTable.GetString(1939076360)))
                Else
                    _turnoutBus = 0
                End If
                'Feste Lokadresse
                _addressFixed = CBool(_config.GetFlag(StringTable.GetString(1939076607)))
                'Lokadresse
                If _addressFixed Then
                    ' Without a fixed address, _address keeps whatever SetAddress or an earlier
                    ' Start left.
                    _address = CByte(_config.GetFlag(StringTable.GetString(1939076588)))
                End If
                'アナログスティックのキーリピート設定
                _repeatInterval = Math.Abs(CShort(_config.GetFlag(StringTable.GetString(1939076579))))
                ' As with the interval, Math.Abs turns a negative setting into a positive number
                ' of milliseconds.
                _repeatDelay = Math.Abs(CShort(_config.GetFlag(StringTable.GetString(1939076564))))

                Return True

            Else

                Return False

            End If

        End Function

        'ボタンが押されたとき
        Private Sub OnButtonPressed(ByVal index As Byte) Handles Joystick.ButtonPressed

            ' The button's action code chooses the effect of each press edge.
            Select Case _buttons(index)._action
                Case 0
                    ' With _holdOnly True the flag is held: it is set here and cleared on release.
                    ' With False each press flips it, and release does nothing.
                    If _buttons(index)._holdOnly = True Then
                        _registers.SetHighFlag(_address, True)
                    Else
                        If _registers.IsHighFlagSet(_address) Then
                            _registers.SetHighFlag(_address, False)
                        Else
                            _registers.SetHighFlag(_address, True)
                        End If
                    End If
                ' The current status text is compared with two string table entries: control is
                ' switched off for one and on for the other. Any other text does nothing.
                Case 251
                    Select Case _status.GetStatusText
                        Case StringTable.GetString(1939076395)
                            _status.DisableControl()
                        Case StringTable.GetString(1939076553)
                            _status.EnableControl()
                    End Select
                Case 252
                    ' Sends a write of zero values for the loco address through the bus.
                    _bus.SendWrite(_address, 0, 0)
                Case 253
                    ' Clears the low bits, the same field the axes and hats set as the level.
                    _registers.SetLowBits(_address, 0)
                Case 254
                    ' Each press flips the mid flag; release does nothing for this action.
                    If _registers.IsMidFlagSet(_address) Then
                        _registers.SetMidFlag(_address, False)
                    Else
                        _registers.SetMidFlag(_address, True)
                    End If
                ' Unassigned buttons end here without effect.
                Case 255
                Case 1, 2, 3, 4, 5, 6, 7, 8
                    ' Bit actions run only while the turnout address is at most 103.
                    If _turnoutAddress >= 0 And _turnoutAddress <= 103 Then
                        ' The action code, 1 to 8, is passed as the bit number within the turnout
                        ' address and bus.
                        If _buttons(index)._holdOnly = True Then
                            _bits.SetBit(_turnoutAddress, _buttons(index)._action, _turnoutBus, True)
                        Else
                            If _bits.GetBit(_turnoutAddress, _buttons(index)._action, _turnoutBus) Then
                                _bits.SetBit(_turnoutAddress, _buttons(index)._action, _turnoutBus, False)
                            Else
                                _bits.SetBit(_turnoutAddress, _buttons(index)._action, _turnoutBus, True)
                            End If
                        End If
                    End If
            End Select

        End Sub

        'ボタンが離されたとき
        Private Sub OnButtonReleased(ByVal index As Byte) Handles Joystick.ButtonReleased

            ' Only hold-type assignments act on release, undoing what the press set. Toggles and
            ' actions 251 to 254 ignore it.
            Select Case _buttons(index)._action

                Case 0
                    If _buttons(index)._holdOnly = True Then
                        _registers.SetHighFlag(_address, False)
                    End If
                Case 255
                Case 1, 2, 3, 4, 5, 6, 7, 8
                    If _buttons(index)._holdOnly = True Then
                        _bits.SetBit(_turnoutAddress, _buttons(index)._action, _turnoutBus, False)
                    End If

            End Select

        End Sub

        'アナログスティックが動いたとき。
        Private Sub OnAxisChanged(ByVal index As Byte, ByVal value As Integer) Handles Joystick.AxisChanged

            ' Values arrive already scaled to -31 to 31, with 0 for any reading inside the dead
            ' zone.
            Select Case _axes(index).Mode
                Case 0
                    ' In mode 0 the stick position is the level and its sign sets the flag. For
                    ' example, -12 turns the clear flag on with level 12, and 20 turns it off with
                    ' level 20. A value of 0 sets level 0 and keeps the flag. Each write happens
                    ' only when the stored value differs.
                    If value >= -31 And value <= 31 Then
                        Dim level As Integer = _registers.GetLowBits(_address)
                        Dim clear As Boolean = _registers.IsLowFlagClear(_address)
                        If value < 0 And clear = False Then _registers.SetLowFlagClear(_address, True)
                        If value > 0 And clear = True Then _registers.SetLowFlagClear(_address, False)
                        If level <> Math.Abs(value) Then _registers.SetLowBits(_address, CByte(Math.Abs(value)))
                    End If
                Case 1
                    Select Case value
                        Case 0 'アナログスティックの位置が中心の時
                        ' Mode 1 steps only on values of exactly 30 or -30, such as raw readings
                        ' of 335 or -335. Repeats from the worker make a held stick keep stepping.
                        Case 30, -30
                            Dim level As Integer = _registers.GetLowBits(_address)
                            Dim clear As Boolean = _registers.IsLowFlagClear(_address)
                            ' The level becomes signed, negative while the clear flag is off, then
                            ' moves by one against the value's sign. With clear True and level 0,
                            ' a value of 30 gives -1: the flag turns off and the level becomes 1.
                            ' With clear False and level 5, the same value gives -6, so the level
                            ' becomes 6.
                            If clear = False Then level = (level * -1)
                            level = CInt(level - (value / 30))
                            If level > 0 And clear = False Then _registers.SetLowFlagClear(_address, True)
                            If level < 0 And clear = True Then _registers.SetLowFlagClear(_address, False)
                            ' Magnitudes above 31 are held at 31, the largest level written
                            ' anywhere in this class.
                            If Math.Abs(level) <= 31 Then
                                _registers.SetLowBits(_address, CByte(Math.Abs(level)))
                            Else
                                _registers.SetLowBits(_address, 31)
                            End If
                    End Select
            End Select

        End Sub

        'POVコントローラが動いたとき
        Private Sub OnPovChanged(ByVal index As Byte, ByVal angle As Integer) Handles Joystick.PovChanged

            ' Up and down step the level by one within 0 to 31; right turns the clear flag on and
            ' left turns it off. Diagonal angles and centre do nothing.
            If _povs(index).Mode = 0 Then 'POVが有効なとき
                Dim level As Byte
                Select Case angle
                    Case -1 'POVコントローラに触れていない時
                    Case 0 '上
                        level = _registers.GetLowBits(_address)
                        If level < 31 Then _registers.SetLowBits(_address, CByte(level + 1))
                    Case 9000 '右
                        If _registers.IsLowFlagClear(_address) = False Then _registers.SetLowFlagClear(_address, True)
                    Case 18000 '下
                        level = _registers.GetLowBits(_address)
                        If level > 0 Then _registers.SetLowBits(_address, CByte(level - 1))
                    Case 27000 '左
                        If _registers.IsLowFlagClear(_address) = True Then _registers.SetLowFlagClear(_address, False)
                End Select

            End If

        End Sub

    End Class

#End Region

    ''' <summary>
    ''' Mode 0 or 1 selects the handling in OnAxisChanged, and 255 leaves the axis unassigned. Value
    ''' is the last scaled reading.
    ''' </summary>
    Private Structure AxisState

        Public Mode As Integer
        Public Value As Integer

    End Structure

    ''' <summary>
    ''' Action codes are 0 to 8 from the numbered settings, 251 to 254 for the single actions, and
    ''' 255 for unassigned.
    ''' </summary>
    Private Structure ButtonState

        Public _pressed As Boolean        'このボタンが選択されたかを示す
        Public _action As Byte           'ボタンに割り当てる動作
        Public _holdOnly As Boolean        'ボタンが押されている時のみ動作させるならば True

    End Structure

    ''' <summary>
    ''' Mode 0 enables the hat and 255 leaves it ignored. Angle is the last reading the worker saw.
    ''' </summary>
    Private Structure PovState

        Public Mode As Integer
        Public Angle As Integer

    End Structure

End Module
