' Stand-in for the loco decoder on the programming track (part of the SX bus interface
' stand-in). The decoder keeps what was written; it is reached only while the link is up.
Public Class ConfigurationReader

    Public Structure ConfigurationData
        Public Channel As Byte
        Public Range As Byte
        Public Mode As Byte
        Public Rate As Byte
        Public Gain As Byte
        Public InputOne As Boolean
        Public InputTwo As Boolean
        Public InputThree As Boolean
        Public Polarity As Boolean
        Public Filter As Byte
    End Structure

    ''' <summary>Raised when a write has ended, whatever its outcome.</summary>
    Public Event Failure()
    ''' <summary>Raised when a read has ended, whatever its outcome.</summary>
    Public Event Success()

    Private Shared Decoder As New ConfigurationData With {.Channel = 1, .Range = 1, .Mode = 0, .Rate = 1, .Gain = 1, .Filter = 1}
    Private Pending As ConfigurationData
    Private Result As ConfigurationData
    Private Reached As Boolean
    Private Extended As Boolean
    Private Message As String = String.Empty

    Public Sub SetSettings(ByVal channel As Byte, ByVal range As Byte, ByVal mode As Byte, ByVal rate As Byte, ByVal gain As Byte, ByVal inputOne As Boolean, ByVal inputTwo As Boolean, ByVal inputThree As Boolean, ByVal polarity As Boolean, ByVal filter As Byte)
        Pending = New ConfigurationData With {.Channel = channel, .Range = range, .Mode = mode, .Rate = rate, .Gain = gain, .InputOne = inputOne, .InputTwo = inputTwo, .InputThree = inputThree, .Polarity = polarity, .Filter = filter}
    End Sub

    Public Sub StartWriteConfiguration(ByVal extendedValues As Boolean)
        RegisterBus.RunInBackground(Sub()
                                        Reached = RegisterBus.Connected
                                        If Reached Then
                                            Dim written As ConfigurationData = Pending
                                            If Not extendedValues Then
                                                written.InputOne = Decoder.InputOne
                                                written.InputTwo = Decoder.InputTwo
                                                written.InputThree = Decoder.InputThree
                                                written.Polarity = Decoder.Polarity
                                                written.Filter = Decoder.Filter
                                            End If
                                            Decoder = written
                                            Message = "Decoder geschrieben"
                                        Else
                                            Message = "Keine Verbindung: Decoder nicht geschrieben"
                                        End If
                                        RaiseEvent Failure()
                                    End Sub)
    End Sub

    Public Sub StartReadConfiguration(ByVal extendedValues As Boolean)
        RegisterBus.RunInBackground(Sub()
                                        Reached = RegisterBus.Connected
                                        If Reached Then
                                            Result = Decoder
                                            Extended = extendedValues
                                            Message = "Decoder gelesen"
                                        Else
                                            Message = "Keine Verbindung: Decoder nicht gelesen"
                                        End If
                                        RaiseEvent Success()
                                    End Sub)
    End Sub

    ''' <summary>True when the last operation reached the decoder.</summary>
    Public Function WasSuccessful() As Boolean
        Return Reached
    End Function

    ''' <summary>True when the last read took the extended values.</summary>
    Public Function HasFailed() As Boolean
        Return Extended
    End Function

    Public Function GetSettings() As ConfigurationData
        Return Result
    End Function

    Public Function GetStatusMessage() As String
        Return Message
    End Function

End Class
