''' <summary>
''' Holds a remote-control configuration and stores it as XML passed through the Encryption helper.
''' The configuration covers device properties, per-button command macros and named port mappings.
''' Save stamps the running application version, serializes into a memory stream and hands it to
''' Encryption.SaveFile under an identification string. Load reverses this and retries without the
''' identification string, then normalizes the result: older device types are remapped, buttons are
''' padded and initialized, and missing Ports enum names are added as mappings. Load and LoadDefault
''' replace the caller's reference through ByRef, and a failed Load leaves a fresh default
''' Configuration in its place.
''' </summary>
Public Class Configuration

#Region "Structure"
    Public softwareVersion As String
    ''' <summary>
    ''' The upper bound of 48 gives 49 slots, but the constructor and Load create buttons only for
    ''' indexes 0 through 47.
    ''' </summary>
    Public buttons(48) As cfgButton
    Public specialMacros As List(Of RCMacro)

    Public portMappings As List(Of Globals.PortMap)
    Public deviceProps As Globals.DeviceProperties

    ''' <summary>
    ''' Adds a mapping only for Ports names not already present, passing the name as both
    ''' constructor arguments, so existing entries keep their descriptions and a second call adds
    ''' nothing.
    ''' </summary>
    Public Sub AddDefaultPorts()
        Dim defaultKeys() As String = [Enum].GetNames(GetType(Globals.Ports))
        For Each p As String In defaultKeys
            If Not (GetPortMapIndex(p) > -1) Then
                portMappings.Add(New Globals.PortMap(p, p))
            End If
        Next
    End Sub

    ''' <summary>
    ''' specialMacros stays Nothing here; portMappings must exist before AddDefaultPorts or the
    ''' lookups can run.
    ''' </summary>
    Public Sub New()
        For x As Integer = 0 To 47
            buttons(x) = New cfgButton()
        Next
        portMappings = New List(Of Globals.PortMap)()
        deviceProps = New Globals.DeviceProperties()
    End Sub

#End Region

#Region "Custom Functions"
    Public Function GetPortMap(ByVal p As Globals.Ports) As Globals.PortMap
        Return GetPortMap(p.ToString)
    End Function

    ''' <summary>
    ''' Returns Nothing rather than throwing when no mapping has that name, so callers must check
    ''' the result.
    ''' </summary>
    Public Function GetPortMap(ByVal name As String) As Globals.PortMap
        Dim idx As Integer = GetPortMapIndex(name)
        If idx <> -1 Then
            Return portMappings(idx)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' A linear scan with an exact string comparison; if two mappings share a name, only the first
    ''' one's index is ever returned, and -1 means not found.
    ''' </summary>
    Public Function GetPortMapIndex(ByVal name As String) As Integer
        For i As Integer = 0 To portMappings.Count - 1
            If portMappings(i).portName = name Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' An unknown name yields an empty string, not Nothing, so the result can be concatenated
    ''' directly.
    ''' </summary>
    Public Function GetPortMapDescription(ByVal name As String) As String
        Dim idx As Integer = GetPortMapIndex(name)
        If idx = -1 Then
            Return ""
        Else
            Return portMappings(idx).portDescription
        End If
    End Function

#End Region

#Region "Save / Load"

    ''' <summary>
    ''' Overwrites softwareVersion on the passed object itself. Any failure, including a False from
    ''' SaveFile turned into an exception, is shown in a message box and not rethrown, so callers
    ''' cannot detect it.
    ''' </summary>
    Public Shared Sub Save(ByRef config As Configuration, ByVal fileName As String)
        config.softwareVersion = My.Application.Info.Version.ToString
        Dim x As New System.Xml.Serialization.XmlSerializer(GetType(Configuration))
        Dim sWriter As IO.StreamWriter = Nothing
        Try
            Dim serialString As New IO.MemoryStream
            sWriter = New IO.StreamWriter(serialString)

            x.Serialize(sWriter, config)

            If Encryption.SaveFile(fileName, "KRAMERRCCFG", serialString) = False Then
                Throw New Exception("Error creating file")
            End If

            sWriter.Close()
        Catch ex As Exception
            MsgBox("Error saving configuration file (" & fileName & "):" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If sWriter IsNot Nothing Then
                sWriter.Close()
            End If
        End Try
    End Sub

    Private Shared sbSerializerMessage As Text.StringBuilder
    ''' <summary>
    ''' Returns False and leaves config untouched for an empty name or a missing file. After that
    ''' point, any exception replaces config with a new Configuration and returns False.
    ''' </summary>
    Public Shared Function Load(ByRef config As Configuration, ByVal fileName As String) As Boolean
        Dim x As New System.Xml.Serialization.XmlSerializer(GetType(Configuration))
        ' Unknown XML nodes and attributes are collected into the shared builder, which is reset
        ' on every call.
        AddHandler x.UnknownNode, AddressOf serializer_UnknownNode
        AddHandler x.UnknownAttribute, AddressOf serializer_UnknownAttribute
        sbSerializerMessage = New Text.StringBuilder()


        If String.IsNullOrEmpty(fileName) OrElse fileName = "" Then
            Return False
        End If

        If Not IO.File.Exists(fileName) Then
            Return False
        End If

        Dim fs As IO.FileStream = Nothing
        Try
            Dim cipheredText As New IO.MemoryStream

            ' The first attempt uses the identification string with False. Otherwise a fresh
            ' stream is made so output from the failed attempt is not mixed in, and the file is
            ' read again with no identification and True.
            If Encryption.LoadFile(fileName, "KRAMERRCCFG", cipheredText, False) = False Then
                'Try loading file with no identification, in case it was saved using older versions
                cipheredText = New IO.MemoryStream
                If Encryption.LoadFile(fileName, "", cipheredText, True) = False Then
                    Throw New Exception("Invalid CFG file")
                End If
            End If

            config = x.Deserialize(cipheredText)
            cipheredText.Close()

            'Adjust value for BackHaul devices prior to 1.1, where RC6 & RC6P were mapped to RC6I / RC6IP
            If config.deviceProps.Type = Globals.DeviceTypes.RC6 Then
                ' Each legacy type maps to its IR counterpart. Building a new DeviceProperties
                ' from the type drops any other property values read from the file; for example, a
                ' stored RC8P becomes the defaults of RC8IRP.
                config.deviceProps = New Globals.DeviceProperties(Globals.DeviceTypes.RC6IR)
            End If
            If config.deviceProps.Type = Globals.DeviceTypes.RC6E Then
                config.deviceProps = New Globals.DeviceProperties(Globals.DeviceTypes.RC6IRE)
            End If
            If config.deviceProps.Type = Globals.DeviceTypes.RC6P Then
                config.deviceProps = New Globals.DeviceProperties(Globals.DeviceTypes.RC6IRP)
            End If
            If config.deviceProps.Type = Globals.DeviceTypes.RC8 Then
                config.deviceProps = New Globals.DeviceProperties(Globals.DeviceTypes.RC8IR)
            End If
            If config.deviceProps.Type = Globals.DeviceTypes.RC8E Then
                config.deviceProps = New Globals.DeviceProperties(Globals.DeviceTypes.RC8IRE)
            End If
            If config.deviceProps.Type = Globals.DeviceTypes.RC8P Then
                config.deviceProps = New Globals.DeviceProperties(Globals.DeviceTypes.RC8IRP)
            End If

            ' ReDim Preserve keeps existing buttons and leaves the new slots Nothing. A file with
            ' 40 buttons grows to 48 slots, and the loop below creates the 8 missing ones.
            If config.buttons.Length < 48 Then
                ReDim Preserve config.buttons(47)
            End If

            For x1 As Integer = 0 To 47
                If config.buttons(x1) Is Nothing Then
                    config.buttons(x1) = New cfgButton
                End If
                ' Every button goes through Initialize, so its command and macro lists are
                ' non-null after any successful Load.
                config.buttons(x1).Initialize()
            Next

            ' The same gap-filling as AddDefaultPorts, so Ports names added after a file was saved
            ' still get a mapping.
            Dim defaultKeys() As String = [Enum].GetNames(GetType(Globals.Ports))
            For i As Integer = 0 To defaultKeys.Length - 1
                If config.GetPortMapIndex(defaultKeys(i)) = -1 Then
                    Dim newPort As New Globals.PortMap(defaultKeys(i), defaultKeys(i))
                    config.portMappings.Add(newPort)
                End If
            Next
        Catch ex As Exception

            ' The caller receives a default configuration even on failure, never a partially
            ' normalized one.
            config = New Configuration()

            ' A missing file fails silently with False; every other error also shows the inner
            ' exception's full text when there is one.
            If TypeOf ex Is System.IO.FileNotFoundException Then
                'continue
            Else
                Dim sb As New System.Text.StringBuilder()
                sb.AppendLine("Error loading configuration file (" & fileName & "):" + vbCrLf & ex.Message)
                If ex.InnerException IsNot Nothing Then
                    sb.AppendLine(vbCrLf & "***" & vbCrLf & ex.InnerException.ToString)
                End If

                MsgBox(sb.ToString(), MsgBoxStyle.Critical)
            End If


            Return False
        Finally
            If fs IsNot Nothing Then
                fs.Close()
            End If
        End Try

        If sbSerializerMessage.Length > 0 Then
        End If

        Return True
    End Function

    ''' <summary>
    ''' The current default file name takes precedence over the old one. If neither file exists,
    ''' False is returned and config is not changed.
    ''' </summary>
    Public Shared Function LoadDefault(ByRef config As Configuration) As Boolean
        If IO.File.Exists(My.Forms.frmMain.defaultConfigFileName) Then
            Return Load(config, My.Forms.frmMain.defaultConfigFileName)
        ElseIf IO.File.Exists(My.Forms.frmMain.defaultConfigFileNameOld) Then
            Return Load(config, My.Forms.frmMain.defaultConfigFileNameOld)
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Records the node's name and text separated by a tab.
    ''' </summary>
    Private Shared Sub serializer_UnknownNode _
(ByVal sender As Object, ByVal e As System.Xml.Serialization.XmlNodeEventArgs)
        sbSerializerMessage.AppendLine( _
            "Unknown Node: " & e.Name & Chr(9) & e.Text)
    End Sub

    ''' <summary>
    ''' Records the attribute's name and value.
    ''' </summary>
    Private Shared Sub serializer_UnknownAttribute _
(ByVal sender As Object, ByVal e As System.Xml.Serialization.XmlAttributeEventArgs)
        Dim attr As System.Xml.XmlAttribute = e.Attr
        sbSerializerMessage.AppendLine( _
            "Unknown Attribute " & _
            attr.Name + "='" + attr.Value + "'")
    End Sub

#End Region

#Region "Print"
    ''' <summary>
    ''' Writes only the header, version and device-name lines, and returns the StringBuilder itself.
    ''' </summary>
    Public Function ToPrinter() As Text.StringBuilder
        Dim sb As New Text.StringBuilder()

        sb.AppendLine("Configuration")
        sb.AppendLine("Software Version: " & softwareVersion)
        sb.AppendLine("Device Type: " & deviceProps.Name)
        sb.AppendLine("Ports:")

        sb.AppendLine("Buttons / Macros:")

        Return sb
    End Function


#End Region


End Class

''' <summary>
''' A serialized button: mode starts at 1, autoToggle at True and macrosCount at 1 until a loaded
''' file overrides them.
''' </summary>
Public Class cfgButton
    Public mode As Integer = 1
    Public autoToggle As Boolean = True
    Public name As String
    Public logicalIndex As Integer
    Public visualIndex As Integer

    Public commands As List(Of Command)
    Public macros As List(Of List(Of Command))
    Public macrosCount As Integer = 1


    ''' <summary>
    ''' Brings older saved buttons into the four-macro layout. If a button has 3 commands and no
    ''' macros, macros becomes [commands, empty, empty, empty], and slot 0 is the same list object
    ''' as commands, so changes to one appear in the other.
    ''' </summary>
    Public Sub Initialize()
        If commands Is Nothing Then
            commands = New List(Of Command)

        End If
        If macros Is Nothing Then
            macros = New List(Of List(Of Command))
        End If
        If macros.Count = 0 And commands.Count > 0 Then
            macros.Add(commands)
        End If
        While macros.Count < 4
            macros.Add(New List(Of Command))
        End While

        If name Is Nothing Then
            name = String.Empty
        End If
        ' Line feeds become CR+LF pairs, and a null name becomes empty first so Replace cannot
        ' fail.
        name = name.Replace(vbLf, vbCrLf)
    End Sub
End Class
