''' <summary>
''' Programmer > SX2 Lokdecoder: a plain dialog; the program holds nothing more for it to do.
''' </summary>
Public NotInheritable Class SX2Lokdecoder

End Class
