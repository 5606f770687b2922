Partial Friend NotInheritable Class MonitorForm

    Private WithEvents SX As DeviceController.RegisterBus = New DeviceController.RegisterBus

    Private writeAddress As Byte
    Private writeValue As Byte
    Private bus As Byte = 0

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub MonitorForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = "Receiving Data From Port " & TimeOfDay
        SX.AddRegisterWriteHandler(AddressOf Me.OnWrite)
    End Sub

    Private Sub MonitorForm_FormClosing(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormClosing
        SX.RemoveRegisterWriteHandler(AddressOf Me.OnWrite)
    End Sub

    Public Sub SetFilterId(ByVal bus As Byte)
        Me.bus = bus
    End Sub

    Private Sub AppendEntry()
        TextBox1.AppendText(vbCrLf & FormatTime(Now) & ": CID = " & writeAddress & ":" & writeValue & ":" & ToBits(writeValue) & vbCrLf)
    End Sub

    Private Sub OnWrite(ByVal address As Byte, ByVal bus As Byte, ByVal value As Byte)

        ' Only writes on the chosen bus are kept, and address &H6F is dropped even then.
        If bus = Me.bus And address <> &H6F Then
            ' The handler may be raised off the UI thread, so the whole message is handed to the
            ' UI thread through Invoke, and AppendEntry's fields are set only there.
            If TextBox1.InvokeRequired Then
                TextBox1.Invoke(New DeviceController.RegisterBus.RegisterWriteHandler(AddressOf OnWrite), address, bus, value)
            Else
                writeAddress = address
                writeValue = value
                AppendEntry()
            End If
        End If

    End Sub

    Private Function ToBits(ByVal value As Byte) As String
        Dim bit As Byte
        Dim bits As String = String.Empty
        For bit = 1 To 8
            ' Bits are listed most significant first: bit 1 tests mask 128 and bit 8 tests mask 1,
            ' so 5 gives "00000101".
            If value And 256 / (2 ^ bit) Then
                bits = bits & "1"
            Else
                bits = bits & "0"
            End If
        Next
        Return bits
    End Function

    Private Function FormatTime(ByVal d As Date) As String

        ' Parts are not zero-padded, so 9:05:03.007 shows as "9:5:3:7".
        Return d.Hour & ":" & d.Minute & ":" & d.Second & ":" & d.Millisecond

    End Function

End Class
