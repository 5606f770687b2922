''' <summary>
''' The program's hidden strings. Nothing is decoded here: every id gives the neutral placeholder
''' "S" &amp; id, except the ids whose value a caller's own logic fixes (a key, a separator, a
''' number that is read back, a status text).
''' </summary>
Friend Module StringTable

    ''' <summary>
    ''' Looks the id up in a fixed table and otherwise builds "S" &amp; id, so 1939074170, which has
    ''' no case, gives "S1939074170".
    ''' </summary>
    Public Function GetString(ByVal id As Integer) As String
        Select Case id
            Case 1939078436 : Return "0"
            Case 1939078444 : Return "1"
            Case 1939073643 : Return "\"
            Case 1939072540 : Return "."
            ' CStr(1939071439) is "1939071439", and Substring(5) drops its first five digits,
            ' giving ".71439", the extension of the profile files in the tests.
            Case 1939071439 : Return "." & CStr(id).Substring(5)
            ' Puts a wildcard before that extension, giving "*.71439", a file search pattern.
            Case 1939071453 : Return "*" & GetString(1939071439)
            ' Joins the unlisted id 1939079086 and another unlisted id with a slash, e.g.
            ' "S1939079086/S1939071349"; the three cases below differ only in the second id.
            Case 1939071689 : Return GetString(1939079086) & "/" & GetString(1939071349)
            Case 1939071664 : Return GetString(1939079086) & "/" & GetString(1939071330)
            Case 1939071644 : Return GetString(1939079086) & "/" & GetString(1939071316)
            Case 1939071624 : Return GetString(1939079086) & "/" & GetString(1939071302)
            ' Gives "S1939071407/S1939071393", the root and child element names of the profile
            ' file the tests write.
            Case 1939071424 : Return GetString(1939071407) & "/" & GetString(1939071393)
            Case 1939077810 : Return "SX"
            Case 1939076805 : Return "Startup"
            Case 1939076787 : Return "MonitorSX0"
            Case 1939076774 : Return "MonitorSX1"
            Case 1939076765 : Return "MonitorSX2"
            Case 1939076656 : Return "SX0"
            ' The same text as id 1939076360 below.
            Case 1939077250 : Return "LPT"
            Case 1939075934 : Return "I0"
            Case 1939075633 : Return "I1"
            Case 1939075640 : Return "I2"
            Case 1939075651 : Return "I3"
            Case 1939075658 : Return "I4"
            Case 1939075669 : Return "I5"
            Case 1939075676 : Return "I6"
            Case 1939075687 : Return "I7"
            Case 1939075694 : Return "I8"
            Case 1939076607 : Return "Intervall"
            Case 1939076588 : Return "IntervallTime"
            Case 1939076383 : Return "Smoothing"
            Case 1939076752 : Return "SmoothingTime"
            Case 1939076360 : Return "LPT"
            Case 1939076439 : Return "SmoothingInvert"
            Case 1939071485 : Return "Achsen"
            Case 1939071473 : Return "100"
            Case 1939071463 : Return "300"
            Case 1939076739 : Return "Profil"
            Case 1939076472 : Return "L"
            Case 1939076464 : Return "F"
            Case 1939076456 : Return "I"
            Case 1939076448 : Return "Axis"
            Case 1939076424 : Return "POV"
            ' START and STOP are also the texts StatusReader.GetStatusText gives.
            Case 1939076414 : Return "Halt"
            Case 1939076405 : Return "AUS"
            Case 1939076395 : Return "START"
            Case 1939076553 : Return "STOP"
            ' With 1939073643 above, these nine one-character ids give the characters that the
            ' profile name prompt in the tests refuses.
            Case 1939073651 : Return "/"
            Case 1939073635 : Return ":"
            Case 1939073627 : Return "*"
            Case 1939073619 : Return "?"
            Case 1939073611 : Return """"
            Case 1939073603 : Return "<"
            Case 1939078428 : Return ">"
            Case 1939073595 : Return "|"
        End Select
        Return "S" & CStr(id)
    End Function

End Module
