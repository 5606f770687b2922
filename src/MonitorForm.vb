Partial Friend NotInheritable Class MonitorForm

    Private WithEvents SX As DeviceController.RegisterBus = New DeviceController.RegisterBus

    Private cid As Byte
    Private page As Byte
    Private receiveID As Byte = 0

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub MonitorForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = "Receiving Data From Port " & TimeOfDay
        SX.AddRegisterWriteHandler(AddressOf Me.read)
    End Sub

    Private Sub MonitorForm_FormClosing(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormClosing
        SX.RemoveRegisterWriteHandler(AddressOf Me.read)
    End Sub

    Public Sub SetFilterId(ByVal rx As Byte)
        receiveID = rx
    End Sub

    Private Sub write()
        TextBox1.AppendText(vbCrLf & getNow(Now) & ": CID = " & cid & ":" & page & ":" & fu(page) & vbCrLf)
    End Sub

    Private Sub read(ByVal x As Byte, ByVal y As Byte, ByVal z As Byte)

        ' Only messages for the chosen address are kept, and command id &H6F is dropped even then.
        If y = receiveID And x <> &H6F Then
            ' The handler may be raised off the UI thread, so the whole message is handed to the
            ' UI thread through Invoke, and write's fields are set only there.
            If TextBox1.InvokeRequired Then
                TextBox1.Invoke(New DeviceController.RegisterBus.RegisterWriteHandler(AddressOf read), x, y, z)
            Else
                cid = x
                page = z
                write()
            End If
        End If

    End Sub

    Private Function fu(ByVal x As Byte) As String
        Dim exp As Byte
        Dim res As String = String.Empty
        For exp = 1 To 8
            ' Bits are listed most significant first: exp 1 tests mask 128 and exp 8 tests mask 1,
            ' so 5 gives "00000101".
            If (CLng(x) And CLng(256 / (2 ^ exp))) Then
                res = res & "1"
            Else
                res = res & "0"
            End If
        Next
        Return res
    End Function

    Private Function getNow(ByVal d As Date) As String

        ' Parts are not zero-padded, so 9:05:03.007 shows as "9:5:3:7".
        Return d.Hour & ":" & d.Minute & ":" & d.Second & ":" & d.Millisecond

    End Function

End Class
