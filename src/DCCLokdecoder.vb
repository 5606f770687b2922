''' <summary>
''' Programmer > DCC Lokdecoder: a plain dialog; the program holds nothing more for it to do.
''' </summary>
Public NotInheritable Class DCCLokdecoder

End Class
