''' <summary>
''' Keeps program settings in one XML file and per-profile byte values in separate XML files, behind
''' a set of small section classes that share this module's private fields.
''' XmlInitializer.Initialize must run first: it loads the settings file, or recreates it with four
''' empty section elements, and caches one node per section. TextSection, ProfileSection,
''' FlagSection and PathSection then read and write child elements under their cached node. Each
''' getter creates a missing key from its default, and each write saves the whole settings file at
''' once. ProfileStore uses PathSection to find the profile folder, and LoadProfile must run before
''' ReadByte or WriteByte so that profileRoot and profileFileName are set.
''' </summary>
Friend Module XmlDataStore
    ''' <summary>
    ''' Shared settings document. Every section writes into it and saves it to the same file, so a
    ''' save from one section also stores any unsaved change in another.
    ''' </summary>
    Private settingsDocument As New System.Xml.XmlDocument
    ''' <summary>
    ''' Section nodes cached by Initialize. They stay Nothing until then, so any section call made
    ''' earlier throws a NullReferenceException.
    ''' </summary>
    Private textNode As System.Xml.XmlNode
    Private profileNode As System.Xml.XmlNode
    Private pathNode As System.Xml.XmlNode
    Private flagNode As System.Xml.XmlNode
    ''' <summary>
    ''' Holds only the profile most recently opened by LoadProfile, which replaces its contents each
    ''' time.
    ''' </summary>
    Private profileDocument As System.Xml.XmlDocument = New System.Xml.XmlDocument
    Private profileRoot As System.Xml.XmlNode
    Private profileFileName As String

    Public NotInheritable Class TextSection
        ''' <summary>
        ''' The key is both the XPath used for lookup and the element name created when it is
        ''' missing, so it must be a valid plain XML name. The first read of a missing key writes
        ''' its default to disk, so a later read finds the stored element.
        ''' </summary>
        Public Function GetText(ByVal key As String) As String
            Dim node As System.Xml.XmlNode = textNode.SelectSingleNode(key)
            If node Is Nothing Then
                Dim element As System.Xml.XmlElement = settingsDocument.CreateElement(key)
                element.InnerText = DefaultText(key)
                textNode.AppendChild(element)
                ' Saving here means a plain read can change the settings file on disk.
                settingsDocument.Save(StringTable.GetString(1939071709))
                Return element.InnerText
            End If
            Return node.InnerText
        End Function

        ''' <summary>
        ''' Updates the element if it exists and adds it if not, then saves the whole document on
        ''' every call.
        ''' </summary>
        Public Sub SetText(ByVal key As String, ByVal value As String)
            Dim node As System.Xml.XmlNode = textNode.SelectSingleNode(key)
            If node Is Nothing Then
                Dim element As System.Xml.XmlElement = settingsDocument.CreateElement(key)
                element.InnerText = value
                textNode.AppendChild(element)
            Else
                node.InnerText = value
            End If
            settingsDocument.Save(StringTable.GetString(1939071709))
        End Sub

        ''' <summary>
        ''' Known keys get fixed defaults. Any other key gets an empty string, which GetText stores
        ''' as an empty element.
        ''' </summary>
        Private Function DefaultText(ByVal key As String) As String
            Select Case key
                Case StringTable.GetString(1939076656)
                    Return StringTable.GetString(1939077250)
                Case StringTable.GetString(1939076647)
                    Return StringTable.GetString(1939071289)
                Case StringTable.GetString(1939077810)
                    Return StringTable.GetString(1939077300)
                Case StringTable.GetString(1939076805)
                    Return StringTable.GetString(1939078436)
                Case StringTable.GetString(1939076787)
                    Return StringTable.GetString(1939078444)
                Case StringTable.GetString(1939076774)
                    Return StringTable.GetString(1939078436)
                Case StringTable.GetString(1939076765)
                    Return StringTable.GetString(1939078436)
                Case Else
                    Return String.Empty
            End Select
        End Function
    End Class

    Public NotInheritable Class ProfileStore
        Private paths As PathSection

        Public Sub New()
            paths = New PathSection()
        End Sub

        ''' <summary>
        ''' Returns the names of the profile files in the configured profile folder. If that folder
        ''' cannot be read, it uses the default folder instead and stores that folder as the new
        ''' setting. An exception from the fallback folder is not caught.
        ''' </summary>
        Public Function ListProfiles() As Object()
            Dim files As Object()
            Dim names As String()
            Dim count As Integer = 0
            Try
                Dim folder As New System.IO.DirectoryInfo(paths.GetPath(StringTable.GetString(1939072560)))
                files = folder.GetFiles(StringTable.GetString(1939071453))
            Catch ex As Exception
                Dim defaultFolder As New System.IO.DirectoryInfo(StringTable.GetString(1939072540))
                files = defaultFolder.GetFiles(StringTable.GetString(1939071453))
                ' Stores the raw default string, while PathSection.DefaultPath stores the
                ' DirectoryInfo.FullName form of the same folder.
                paths.SetPath(StringTable.GetString(1939072560), StringTable.GetString(1939072540))
            End Try
            Dim file As System.IO.FileInfo
            ' The files are counted first so the array can be sized exactly. With zero files,
            ' count - 1 is -1, and New String(-1) {} gives an empty array rather than an error.
            For Each file In files
                count += 1
            Next
            names = New String(count - 1) {}
            count = 0
            For Each file In files
                ' Drops the last six characters of each file name. For example, a 12-character
                ' name yields its first 6 characters. A name shorter than six characters would
                ' make Substring throw.
                names(count) = file.Name.Substring(0, file.Name.Length - 6)
                count += 1
            Next
            Return names
        End Function

        ''' <summary>
        ''' Builds the profile file path from the profile folder, a separator string, the name and a
        ''' suffix. DeleteProfile builds the same path, so the two must stay in step.
        ''' </summary>
        Public Sub LoadProfile(ByVal name As String)
            profileFileName = paths.GetPath(StringTable.GetString(1939072560)) & StringTable.GetString(1939073643) & name & StringTable.GetString(1939071439)
            Try
                profileDocument.Load(profileFileName)
                profileRoot = profileDocument.SelectSingleNode(StringTable.GetString(1939071424))
            Catch ex As Exception
                Dim writer As System.Xml.XmlTextWriter
                Dim file As New System.IO.FileInfo(profileFileName)
                If file.Exists Then
                    file.Delete()
                End If
                file = Nothing
                writer = New System.Xml.XmlTextWriter(profileFileName, System.Text.Encoding.UTF8)
                writer.WriteStartDocument()
                writer.WriteStartElement(StringTable.GetString(1939071407))
                writer.WriteStartElement(StringTable.GetString(1939071393))
                writer.WriteEndElement()
                writer.WriteEndDocument()
                writer.Close()
                ' Reloads from disk so profileDocument and profileRoot point at the newly written
                ' skeleton.
                profileDocument.Load(profileFileName)
                profileRoot = profileDocument.SelectSingleNode(StringTable.GetString(1939071424))
            End Try
        End Sub

        ''' <summary>
        ''' Requires LoadProfile first. A missing key is created with its default, saved, and its
        ''' text converted with CByte.
        ''' </summary>
        Public Function ReadByte(ByVal key As String) As Byte
            Dim node As System.Xml.XmlNode = profileRoot.SelectSingleNode(key)
            Dim result As Byte
            If node Is Nothing Then
                Dim element As System.Xml.XmlElement = profileDocument.CreateElement(key)
                element.InnerText = StringTable.GetString(1939078436)
                profileRoot.AppendChild(element)
                profileDocument.Save(profileFileName)
                Return CByte(element.InnerText)
            End If
            Try
                ' Stored text that is not a number, or is outside 0 to 255, returns 0. For
                ' example, "300" overflows CByte and is caught, but the bad text stays in the
                ' file.
                result = CByte(node.InnerText)
            Catch ex As Exception
                result = 0
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Stores the byte as decimal text, for example 7 becomes "7", and saves the profile file
        ''' after every write.
        ''' </summary>
        Public Sub WriteByte(ByVal key As String, ByVal value As Byte)
            Dim node As System.Xml.XmlNode = profileRoot.SelectSingleNode(key)
            If node Is Nothing Then
                Dim element As System.Xml.XmlElement = profileDocument.CreateElement(key)
                element.InnerText = CStr(value)
                profileRoot.AppendChild(element)
            Else
                node.InnerText = CStr(value)
            End If
            profileDocument.Save(profileFileName)
        End Sub

        ''' <summary>
        ''' Deleting a profile that does not exist does nothing. The profile held in memory, if it
        ''' is the one deleted, is not cleared.
        ''' </summary>
        Public Sub DeleteProfile(ByVal name As String)
            Dim file As New System.IO.FileInfo(paths.GetPath(StringTable.GetString(1939072560)) & StringTable.GetString(1939073643) & name & StringTable.GetString(1939071439))
            If file.Exists Then
                file.Delete()
            End If
            file = Nothing
        End Sub
    End Class

    Public NotInheritable Class ProfileSection
        ''' <summary>
        ''' Works like TextSection.GetText, but under the profile section node and with its own
        ''' defaults.
        ''' </summary>
        Public Function GetValue(ByVal key As String) As String
            Dim node As System.Xml.XmlNode = profileNode.SelectSingleNode(key)
            If node Is Nothing Then
                Dim element As System.Xml.XmlElement = settingsDocument.CreateElement(key)
                element.InnerText = DefaultValue(key)
                profileNode.AppendChild(element)
                settingsDocument.Save(StringTable.GetString(1939071709))
                Return element.InnerText
            End If
            Return node.InnerText
        End Function

        Public Sub SetValue(ByVal key As String, ByVal value As String)
            Dim node As System.Xml.XmlNode = profileNode.SelectSingleNode(key)
            If node Is Nothing Then
                Dim element As System.Xml.XmlElement = settingsDocument.CreateElement(key)
                element.InnerText = value
                profileNode.AppendChild(element)
            Else
                node.InnerText = value
            End If
            settingsDocument.Save(StringTable.GetString(1939071709))
        End Sub

        ''' <summary>
        ''' Only three keys have defaults. Two of them share the same default string.
        ''' </summary>
        Private Function DefaultValue(ByVal key As String) As String
            Select Case key
                Case StringTable.GetString(1939077810)
                    Return StringTable.GetString(1939077880)
                Case StringTable.GetString(1939077646)
                    Return StringTable.GetString(1939071260)
                Case StringTable.GetString(1939077669)
                    Return StringTable.GetString(1939071260)
                Case Else
                    Return String.Empty
            End Select
        End Function

        ''' <summary>
        ''' Reads one fixed key through GetValue, so it may create and save that key, and swaps one
        ''' specific stored value for another. Any other value is returned unchanged.
        ''' </summary>
        Public Function ReadCurrentValue() As String
            Dim value As String = GetValue(StringTable.GetString(1939077810))
            Select Case value
                Case StringTable.GetString(1939077841)
                    Return StringTable.GetString(1939071251)
            End Select
            Return value
        End Function
    End Class

    Public NotInheritable Class FlagSection
        ''' <summary>
        ''' Flags are stored as text. Callers get strings such as the result of CStr(False), not
        ''' Boolean values, and must convert them themselves.
        ''' </summary>
        Public Function GetFlag(ByVal key As String) As String
            Dim node As System.Xml.XmlNode = flagNode.SelectSingleNode(key)
            If node Is Nothing Then
                Dim element As System.Xml.XmlElement = settingsDocument.CreateElement(key)
                element.InnerText = DefaultFlag(key)
                flagNode.AppendChild(element)
                settingsDocument.Save(StringTable.GetString(1939071709))
                Return element.InnerText
            End If
            Return node.InnerText
        End Function

        Public Sub SetFlag(ByVal key As String, ByVal value As String)
            Dim node As System.Xml.XmlNode = flagNode.SelectSingleNode(key)
            If node Is Nothing Then
                Dim element As System.Xml.XmlElement = settingsDocument.CreateElement(key)
                element.InnerText = value
                flagNode.AppendChild(element)
            Else
                node.InnerText = value
            End If
            settingsDocument.Save(StringTable.GetString(1939071709))
        End Sub

        ''' <summary>
        ''' Most flags default to CStr(False) or CStr(True). A few take string-table values, and
        ''' unknown keys get an empty string.
        ''' </summary>
        Private Function DefaultFlag(ByVal key As String) As String
            Select Case key
                Case StringTable.GetString(1939075934)
                    Return CStr(False)
                Case StringTable.GetString(1939075633)
                    Return CStr(False)
                Case StringTable.GetString(1939075640)
                    Return CStr(False)
                Case StringTable.GetString(1939075651)
                    Return CStr(False)
                Case StringTable.GetString(1939075658)
                    Return CStr(False)
                Case StringTable.GetString(1939075669)
                    Return CStr(False)
                Case StringTable.GetString(1939075676)
                    Return CStr(False)
                Case StringTable.GetString(1939075687)
                    Return CStr(False)
                Case StringTable.GetString(1939075694)
                    Return CStr(False)
                Case StringTable.GetString(1939076588)
                    Return StringTable.GetString(1939078436)
                Case StringTable.GetString(1939076607)
                    Return CStr(True)
                Case StringTable.GetString(1939076752)
                    Return StringTable.GetString(1939078436)
                Case StringTable.GetString(1939076360)
                    Return StringTable.GetString(1939078436)
                Case StringTable.GetString(1939076383)
                    Return CStr(True)
                Case StringTable.GetString(1939076805)
                    Return CStr(False)
                Case StringTable.GetString(1939071485)
                    Return CStr(False)
                Case StringTable.GetString(1939076439)
                    Return CStr(True)
                Case StringTable.GetString(1939076579)
                    Return StringTable.GetString(1939071473)
                Case StringTable.GetString(1939076564)
                    Return StringTable.GetString(1939071463)
                Case Else
                    Return String.Empty
            End Select
        End Function
    End Class

    Public NotInheritable Class XmlInitializer
        ''' <summary>
        ''' On any load failure, the settings file is rebuilt with empty sections and loaded again.
        ''' If the second load also fails, the exception reaches the caller. A file that loads but
        ''' lacks one of the selected elements leaves that section field as Nothing.
        ''' </summary>
        Public Sub Initialize()
            Try
                settingsDocument.Load(StringTable.GetString(1939071709))
                textNode = settingsDocument.SelectSingleNode(StringTable.GetString(1939071689))
                profileNode = settingsDocument.SelectSingleNode(StringTable.GetString(1939071664))
                pathNode = settingsDocument.SelectSingleNode(StringTable.GetString(1939071644))
                flagNode = settingsDocument.SelectSingleNode(StringTable.GetString(1939071624))
            Catch ex As Exception
                CreateDefaultFile()
                settingsDocument.Load(StringTable.GetString(1939071709))
                textNode = settingsDocument.SelectSingleNode(StringTable.GetString(1939071689))
                profileNode = settingsDocument.SelectSingleNode(StringTable.GetString(1939071664))
                pathNode = settingsDocument.SelectSingleNode(StringTable.GetString(1939071644))
                flagNode = settingsDocument.SelectSingleNode(StringTable.GetString(1939071624))
            End Try
        End Sub

        ''' <summary>
        ''' Overwrites any existing settings file, discarding every stored setting, and writes a
        ''' root element with four empty children, one per section. WriteEndDocument closes the open
        ''' root before Close flushes the file.
        ''' </summary>
        Public Sub CreateDefaultFile()
            Dim writer As System.Xml.XmlTextWriter
            Dim file As New System.IO.FileInfo(StringTable.GetString(1939071709))
            If file.Exists Then
                file.Delete()
            End If
            file = Nothing
            writer = New System.Xml.XmlTextWriter(StringTable.GetString(1939071709), System.Text.Encoding.UTF8)
            writer.WriteStartDocument()
            writer.WriteStartElement(StringTable.GetString(1939079086))
            writer.WriteStartElement(StringTable.GetString(1939071349))
            writer.WriteEndElement()
            writer.WriteStartElement(StringTable.GetString(1939071330))
            writer.WriteEndElement()
            writer.WriteStartElement(StringTable.GetString(1939071316))
            writer.WriteEndElement()
            writer.WriteStartElement(StringTable.GetString(1939071302))
            writer.WriteEndElement()
            writer.WriteEndDocument()
            writer.Close()
        End Sub
    End Class

    Public NotInheritable Class PathSection
        ''' <summary>
        ''' Works like the other section getters. The stored default becomes the lasting setting
        ''' after the first read.
        ''' </summary>
        Public Function GetPath(ByVal key As String) As String
            Dim node As System.Xml.XmlNode = pathNode.SelectSingleNode(key)
            If node Is Nothing Then
                Dim element As System.Xml.XmlElement = settingsDocument.CreateElement(key)
                element.InnerText = DefaultPath(key)
                pathNode.AppendChild(element)
                settingsDocument.Save(StringTable.GetString(1939071709))
                Return element.InnerText
            End If
            Return node.InnerText
        End Function

        Public Sub SetPath(ByVal key As String, ByVal value As String)
            Dim node As System.Xml.XmlNode = pathNode.SelectSingleNode(key)
            If node Is Nothing Then
                Dim element As System.Xml.XmlElement = settingsDocument.CreateElement(key)
                element.InnerText = value
                pathNode.AppendChild(element)
            Else
                node.InnerText = value
            End If
            settingsDocument.Save(StringTable.GetString(1939071709))
        End Sub

        ''' <summary>
        ''' Unknown keys fall through to a string-table default instead of an empty string. The
        ''' profile-folder key is turned into an absolute path with DirectoryInfo.FullName, so a
        ''' relative default is resolved against the current directory when it is first read.
        ''' </summary>
        Private Function DefaultPath(ByVal key As String) As String
            Select Case key
                Case StringTable.GetString(1939071277)
                    Return StringTable.GetString(1939078444)
                Case StringTable.GetString(1939072560)
                    Return New System.IO.DirectoryInfo(StringTable.GetString(1939072540)).FullName
            End Select
            Return StringTable.GetString(1939078436)
        End Function
    End Class
End Module
