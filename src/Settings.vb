''' <summary>
''' Holds one process-wide settings object, created on first use under a mutex, and writes it to or
''' reads it from an XML file with XmlSerializer. Load replaces the shared instance with the
''' deserialized one, so a reference taken from GetInstance before a Load still points at the
''' earlier object. Save and Load report errors in a message box instead of throwing, while a
''' missing file on Load just yields False. LoadDefault tries the current default file name first
''' and then an older one. The nested window and application classes group fields that are
''' serialized along with the rest.
''' </summary>
Public Class Settings
    Private Shared _singleton As Settings
    ''' <summary>
    ''' Serializes the null check and the creation in InitSingleton so that calls arriving together
    ''' create a single instance.
    ''' </summary>
    Private Shared _mu As New Threading.Mutex


    <Serializable()> Public Class WindowSettings

        Public _state As FormWindowState
        Public _location As System.Drawing.Point
        ''' <summary>
        ''' The designed size of the main window until a size is saved.
        ''' </summary>
        Public _size As System.Drawing.Size = New System.Drawing.Size(1082, 783)

        ''' <summary>
        ''' Clamps only negative values to zero, so a location of (-8, -20) becomes (0, 0), while
        ''' large positive positions or sizes are left unchanged.
        ''' </summary>
        Public Sub Normalize()
            If _location.X < 0 Then
                _location.X = 0
            End If

            If _location.Y < 0 Then
                _location.Y = 0
            End If

            If _size.Width < 0 Then
                _size.Width = 0
            End If

            If _size.Height < 0 Then
                _size.Height = 0
            End If
        End Sub
    End Class

    <Serializable()> Public Class ApplicationSettings
        Public _showDelay As Boolean = True
        Public _showButtonLighting As Boolean = False
        Public _showResponseQuerying As Boolean = False

        ''' <summary>
        ''' XmlSerializer needs a public parameterless constructor to create this object during
        ''' deserialization.
        ''' </summary>
        Public Sub New()
        End Sub
    End Class

    Public expertMode As Integer
    Public discoverTimeout As Integer = 2 'Timeout in seconds for discovery
    Public discoverAddress As String = "255.255.255.255" 'Address the discovery request is sent to
    Public window As New WindowSettings
    Public application As New ApplicationSettings

    Public lastIP As String = "0.0.0.0"
    Public lastConnection As New ConnectionDetails

    Private Shared Sub InitSingleton()
        _mu.WaitOne()
        Try
            If _singleton Is Nothing Then
                _singleton = New Settings
            End If
        Finally
            _mu.ReleaseMutex()
        End Try
    End Sub

    Public Shared Function GetInstance() As Settings
        InitSingleton()
        Return _singleton
    End Function

    ''' <summary>
    ''' Kept public and parameterless because XmlSerializer builds the object through it when Load
    ''' reads a file.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Function GetExpertMode() As Integer
        Return expertMode
    End Function

    Public Sub SetLastConnection(ByVal connection As ConnectionDetails)
        lastConnection = connection
    End Sub

    Public Function GetLastConnection() As ConnectionDetails
        Return lastConnection
    End Function

    Public Shared Sub Save(ByVal settingsFileName As String)
        Dim serializer As System.Xml.Serialization.XmlSerializer
        Dim writer As System.IO.StreamWriter = Nothing

        ' Makes sure there is an instance to serialize even when GetInstance has never been
        ' called, so a default Settings object is written.
        InitSingleton()

        Try
            serializer = New System.Xml.Serialization.XmlSerializer(GetType(Settings))
            writer = New System.IO.StreamWriter(settingsFileName)
            serializer.Serialize(writer, _singleton)
        Catch ex As Exception
            MsgBox("Settings.Save failed:" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Closing in Finally releases the file handle even when Serialize throws.
            If Not writer Is Nothing Then
                writer.Close()
            End If
        End Try
    End Sub

    Public Shared Function Load(ByVal settingsFileName As String) As Boolean
        Dim serializer As System.Xml.Serialization.XmlSerializer
        Dim reader As System.IO.FileStream = Nothing
        Dim success As Boolean

        InitSingleton()

        serializer = New System.Xml.Serialization.XmlSerializer(GetType(Settings))
        ' Unknown elements and attributes do not stop the load: each one raises a message box and
        ' is then skipped.
        AddHandler serializer.UnknownNode, AddressOf serializer_UnknownNode
        AddHandler serializer.UnknownAttribute, AddressOf serializer_UnknownAttribute

        success = False

        Try

            ' FileMode.Open throws FileNotFoundException when the file is absent, and the Catch
            ' treats that as a silent failure, leaving the current instance in place.
            reader = New System.IO.FileStream(settingsFileName, System.IO.FileMode.Open)
            _singleton = CType(serializer.Deserialize(reader), Settings)
            reader.Close()
            success = True

        Catch ex As Exception
            If TypeOf ex Is System.IO.FileNotFoundException Then
                ' Doesn't exist - do nothing
            Else
                MsgBox("Settings.Load failed:" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            End If
        Finally
            If Not (reader Is Nothing) Then
                reader.Close()
            End If
        End Try

        ' Fix for loading old settings
        If _singleton.lastConnection Is Nothing Then
            ' Ensures that GetLastConnection never returns Nothing, whatever the file contained or
            ' even when the load failed.
            _singleton.lastConnection = New ConnectionDetails
        End If

        Return success
    End Function

    Public Shared Function LoadDefault() As Boolean
        ' Returns the result of Load, so a file that exists but cannot be read gives False after
        ' its message box, and only when neither file exists does nothing appear.
        If System.IO.File.Exists(frmMain.defaultSettingsFileName) Then
            Return Load(frmMain.defaultSettingsFileName)
        ElseIf System.IO.File.Exists(frmMain.defaultSettingsFileNameOld) Then
            Return Load(frmMain.defaultSettingsFileNameOld)
        Else
            Return False
        End If
    End Function

    Private Shared Sub serializer_UnknownNode(ByVal sender As Object, ByVal e As System.Xml.Serialization.XmlNodeEventArgs)
        ' Raised by Deserialize for each element or node it cannot map to a field, and reading
        ' continues once the box is closed.
        MsgBox("Unknown Node:" & e.Name & vbTab & e.Text)
    End Sub

    Private Shared Sub serializer_UnknownAttribute(ByVal sender As Object, ByVal e As System.Xml.Serialization.XmlAttributeEventArgs)
        Dim attr As System.Xml.XmlAttribute = e.Attr
        MsgBox("Unknown attribute " & attr.Name & "='" & attr.Value & "'")
    End Sub

End Class
