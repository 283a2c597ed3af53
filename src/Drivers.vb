Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

Public Class Drivers

    Private Shared _mu As New System.Threading.Mutex
    Private Shared _singleton As Drivers

    Private Shared TmpDriver As DriverFile
    ''' <summary>
    ''' Stays 0 until a DRV-FILE-FORMAT line is read. IR-SIGNAL parsing changes form at 3.
    ''' </summary>
    Private fileFormat As Byte = 0

    Public Shared OVERWRITE_MODE_NA As Integer = 0
    Public Shared OVERWRITE_MODE_ALL As Integer = 1
    Public Shared OVERWRITE_MODE_NONE As Integer = 2

    ''' <summary>
    ''' Holds the name for SameVendor2; AddVendor sets it just before each Find.
    ''' </summary>
    Private TestName As String

    Private overwriteMode As Integer = OVERWRITE_MODE_NA

    Private currentDriverFileName As String = ""


    '-------------------------------------------------------------------------------
    ' Class drivers data filds
    '-------------------------------------------------------------------------------
    Public Vendors As New List(Of Vendor)

    '-------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------
    Public Shared Function GetInstance() As Drivers

        ' The mutex lets only one caller create the instance when several threads call at once.
        ' LoadDefault runs after _singleton is set and, when a library file loads, replaces it
        ' with the deserialized instance, so the returned object may not be the one created here.
        _mu.WaitOne()
        Try
            If _singleton Is Nothing Then
                _singleton = New Drivers
                ' If no library file exists or loading fails, the empty instance stays.
                LoadDefault()
            End If
        Finally
            _mu.ReleaseMutex()
        End Try
        Return _singleton

    End Function

    '-------------------------------------------------------------------------------
    ' The processing mode when whan an existing driver is replaced when adding a 
    ' new driver - OVERWRITE_MODE_NA / OVERWRITE_MODE_ALL / OVERWRITE_MODE_NONE 
    '-------------------------------------------------------------------------------
    Public Sub SetOverwriteMode(ByVal mode As Integer)
        overwriteMode = mode
    End Sub

    Public Function GetOverwriteMode() As Integer
        Return overwriteMode
    End Function

    Public Sub SetCurrentDriverFileName(ByVal fileName As String)
        currentDriverFileName = fileName
    End Sub

    Public Function GetCurrentDriverFileName()
        Return currentDriverFileName
    End Function

    Public Function BrowseFolders() As Boolean
        'Prompts user for a directory. Returns false if dialog cancelled, else true.
        Dim dirBrowserForm As FolderBrowserDialog = New FolderBrowserDialog
        dirBrowserForm.Description = "Select a folder containing drivers (*.DRV)"
        dirBrowserForm.ShowNewFolderButton = False
        dirBrowserForm.SelectedPath = IO.Directory.GetCurrentDirectory()
        Dim fullPathSource As String
        If (dirBrowserForm.ShowDialog() = DialogResult.Cancel) Then
            fullPathSource = Nothing
            Return False
        End If

        fullPathSource = dirBrowserForm.SelectedPath

        ' Reset before each batch so that a mode chosen during an earlier batch does not apply
        ' here.
        SetOverwriteMode(OVERWRITE_MODE_NA)
        Me.AddDriverFromDir(fullPathSource)

        Return True

    End Function

    Public Function BrowseFiles() As Boolean
        'Prompts user for driver files. Returns false if dialog cancelled, else true.
        Dim OpenFileDialog1 As OpenFileDialog = New OpenFileDialog

        OpenFileDialog1.InitialDirectory = Environment.CurrentDirectory
        OpenFileDialog1.DefaultExt = "drv"
        OpenFileDialog1.Filter = "Driver Files (*.drv)|*.drv"
        OpenFileDialog1.FilterIndex = 0
        OpenFileDialog1.Multiselect = True

        Dim fullPathSource As String
        If (OpenFileDialog1.ShowDialog() = DialogResult.Cancel) Then
            fullPathSource = Nothing
            Return False
        End If

        SetOverwriteMode(OVERWRITE_MODE_NA)
        For index = 0 To OpenFileDialog1.FileNames.Length - 1
            fullPathSource = OpenFileDialog1.FileNames(index)
            Me.AddDriverFromFile(fullPathSource)
        Next index

        Return True

    End Function
    '-------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------
    Private Sub New()
    End Sub

    '-------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------
    Private Sub AddDriverFromDir(ByVal dirName As String)
        ' Searching for driver files
        For Each fileName As String In My.Computer.FileSystem.GetFiles( _
            dirName, _
            FileIO.SearchOption.SearchAllSubDirectories, _
            "*.drv")
            ' All subfolders are searched. An invalid file is logged and skipped without stopping
            ' the rest.
            AddDriverFromFile(fileName)
        Next
    End Sub

    '-------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------
    Private Sub AddDriverFromFile(ByVal fileName As String)
        ' Parsing the file
        TmpDriver = New DriverFile
        TmpDriver.Commands = New List(Of Command)
        Dim s As MemoryStream = New MemoryStream
        ' The file is first read with the driver key and flag False. If that fails, it is read
        ' again into a fresh stream with an empty key and flag True, so nothing the failed attempt
        ' wrote is carried over.
        If Not (Encryption.LoadFile(fileName, "KRAMERRCDRV", s, False)) Then
            s = New MemoryStream
            If Not Encryption.LoadFile(fileName, "", s, True) Then
                System.Console.WriteLine("File " & fileName & " is invalid")
                Exit Sub
            End If
        End If
        ' On failure the partly filled TmpDriver is not added. The next file creates a new one.
        If Not ParseStream(s) Then
            System.Console.WriteLine("File " & fileName & " is invalid")
            Exit Sub
        End If
        ' ParseStream has already closed s through its StreamReader, so this close has no further
        ' effect.
        s.Close()
        ' If the parsing ended successully - saving the file name, then adding TmpDriver to the list
        If (TmpDriver.Device <> "") And (TmpDriver.Revision <> "") Then
            ' Set before AddDriver so that the current file name refers to this file while it is
            ' added.
            SetCurrentDriverFileName(fileName)
            AddDriver()
        Else
            System.Console.WriteLine("File " & fileName & " is invalid (device / revision)")
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------
    Public Function GetDriverFileName( _
                                        ByVal drvVendor As Vendor, _
                                        ByVal drvDevice As Device, _
                                        ByVal drvRevision As Revision) As String
        Dim fileName As String = ""

        If drvVendor Is Nothing Or _
            drvDevice Is Nothing Or _
            drvRevision Is Nothing Then
            Return ""
        End If

        ' Example: vendor Vend, device Dev and revision Rev 1/2 give Vend_Dev_Rev 1%2f2.
        fileName = drvVendor.Name + "_" + drvDevice.Name + "_" + drvRevision.Name
        fileName = ReplaceIllegalFileNameCharacters(fileName)

        Return fileName
    End Function

    '-------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------
    Public Function ValidateDrivers( _
                                    ByRef dupVendors As List(Of String), _
                                    ByRef dupDevices As List(Of String), _
                                    ByRef dupRevisions As List(Of String), _
                                    ByRef dupCommands As List(Of String)) As Boolean
        Dim AllOK As Boolean = True

        ' And, not AndAlso, so every level is checked and every duplicate collected even after the
        ' first failure.
        AllOK = AllOK And Me.ValidateVendors(Me.Vendors, dupVendors)

        For drvVendorIndex = 0 To Me.Vendors.Count - 1
            Dim drvVendor As Vendor = Me.Vendors(drvVendorIndex)

            Dim drvDevices As List(Of Device) = drvVendor.GetDevices
            ' Devices are compared only within one vendor, revisions within one device and
            ' commands within one revision. Equal names under different parents are not
            ' duplicates.
            AllOK = AllOK And Me.ValidateDevices(drvDevices, dupDevices)

            For drvDeviceIndex As Integer = 0 To drvDevices.Count - 1
                Dim drvDevice As Globals.Device = drvDevices(drvDeviceIndex)
                Dim drvRevisions As List(Of Revision) = drvDevice.GetRevisions
                AllOK = AllOK And Me.ValidateRevisions(drvRevisions, dupRevisions)

                For drvRevisionIndex As Integer = 0 To drvRevisions.Count - 1
                    Dim drvRevision As Globals.Revision = drvRevisions(drvRevisionIndex)
                    Dim cmds As List(Of Command) = drvRevision.GetCommands
                    AllOK = AllOK And Me.ValidateCommands(cmds, dupCommands)
                Next drvRevisionIndex

            Next drvDeviceIndex

        Next drvVendorIndex

        Return AllOK

    End Function

    '-------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------
    Private Function ValidateVendors(ByVal pList As List(Of Vendor), _
                                    ByRef dups As List(Of String)) As Boolean
        Dim mylist As List(Of Vendor) = pList
        If dups Is Nothing Then
            dups = New List(Of String)
        End If
        ' Every pair is compared, so a name that appears three times is added three times (pairs
        ' 0-1, 0-2, 1-2). Names compare case-sensitively here, while AddDriver merges vendors
        ' ignoring case.
        For index = 0 To mylist.Count - 1
            For index2 = index + 1 To mylist.Count - 1
                If mylist(index).GetName = mylist(index2).GetName Then
                    dups.Add(mylist(index).GetName)
                End If
            Next index2
        Next index
        ' dups is shared across the calls from ValidateDrivers. Once any duplicate has been
        ' collected, this check and every later one return False.
        If dups.Count > 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    '-------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------
    Private Function ValidateDevices(ByVal pList As List(Of Device), _
                                    ByRef dups As List(Of String)) As Boolean
        Dim mylist As List(Of Device) = pList
        If dups Is Nothing Then
            dups = New List(Of String)
        End If
        For index = 0 To mylist.Count - 1
            For index2 = index + 1 To mylist.Count - 1
                If mylist(index).GetName = mylist(index2).GetName Then
                    dups.Add(mylist(index).GetName)
                End If
            Next index2
        Next index
        If dups.Count > 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    '-------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------
    Private Function ValidateRevisions(ByVal pList As List(Of Revision), _
                                        ByRef dups As List(Of String)) As Boolean
        Dim mylist As List(Of Revision) = pList
        If dups Is Nothing Then
            dups = New List(Of String)
        End If
        For index = 0 To mylist.Count - 1
            For index2 = index + 1 To mylist.Count - 1
                If mylist(index).GetName = mylist(index2).GetName Then
                    dups.Add(mylist(index).GetName)
                End If
            Next index2
        Next index
        If dups.Count > 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    '-------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------
    Private Function ValidateCommands(ByVal pList As List(Of Command), ByRef dups As List(Of String)) As Boolean
        Dim mylist As List(Of Command) = pList
        If dups Is Nothing Then
            dups = New List(Of String)
        End If
        For index = 0 To mylist.Count - 1
            For index2 = index + 1 To mylist.Count - 1
                If mylist(index).GetName = mylist(index2).GetName Then
                    dups.Add(mylist(index).GetName)
                End If
            Next index2
        Next index
        If dups.Count > 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    '-------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------
    Public Function ReplaceIllegalFileNameCharacters( _
                               ByVal fileName As String) As String

        Dim ictChars As Char() = System.IO.Path.GetInvalidFileNameChars
        Dim ictChar As Char
        For Each ictChar In ictChars
            ' Each invalid character becomes % and its lowercase hex code without padding: / (code
            ' 47) becomes %2f and a tab (code 9) becomes %9.
            fileName = fileName.Replace(ictChar, "%" & Asc(ictChar).ToString("x"))
        Next
        Return fileName
    End Function

    '-------------------------------------------------------------------------------
    ' Write a driver file containing driver header , device and a revision with
    ' their associated commands
    ' 
    ' Parameters:
    '       fileName - driver file name
    '       drvVendor - driver vendor
    '       drvDevice - dirver device 
    '       drvRevision - driver revision
    '       d - driver file information. If supplied - write all fileds to the driver file
    '           if d is nothing - don't write information of file format, revision and serial
    '           parameters
    '-------------------------------------------------------------------------------
    Public Function WriteDriverFile(ByVal fileName As String, _
                                    ByVal drvVendor As Vendor, _
                                    ByVal drvDevice As Device, _
                                    ByVal drvRevision As Revision) As Boolean
        Dim d As Driver = Nothing
        Return WriteDriverFile(fileName, drvVendor, drvDevice, drvRevision, d)
    End Function

    '-------------------------------------------------------------------------------
    Public Function WriteDriverFile(ByVal fileName As String, _
                                    ByVal drvVendor As Vendor, _
                                    ByVal drvDevice As Device, _
                                    ByVal drvRevision As Revision, _
                                    ByVal d As Driver) As Boolean

        Dim Vendor As String
        Dim Device As String
        Dim Revision As String
        Dim CurLine As String
        Dim data As [Byte]() = Nothing


        Dim Cmds As List(Of Command)

        ' A missing vendor, device or revision returns False before anything is written.
        If (drvVendor Is Nothing) Or _
            (drvDevice Is Nothing Or _
            drvRevision Is Nothing) Then
            Return False
        End If

        ' Adding file format, pay attension that if the driver file will be format '4'.
        ' is can't be codec by using the Telvilor TechTool utility.
        Dim fileFormatStr As String = "4"

        Vendor = drvVendor.GetName
        Device = drvDevice.GetName
        Revision = drvRevision.GetName

        Cmds = drvRevision.GetCommands
        Dim Result As Boolean = False

        ' Create a temporary buffer in which will contain the driver file
        Dim ms As MemoryStream = New MemoryStream()

        Dim sw As StreamWriter = New StreamWriter(ms)
        ' Write all driver information to the temporary buffer
        If Not Result Then
            sw.WriteLine("DRV-FILE-FORMAT=" & fileFormatStr)
            sw.WriteLine("DEV-MFG=" & Vendor)
            sw.WriteLine("DEV-TYPE=" & Device)
            sw.WriteLine("DRV-REV=" & Revision)

            ' Write the parameters only is driver files is supplied
            If d IsNot Nothing Then
                sw.WriteLine("DRV-REV-DATE=" & d.DriverDate.ToString("yyyy-MM-dd"))
                Dim pt As Char
                Select Case d.Serial_Parity
                    Case SerialParities.None
                        pt = "N"
                    Case SerialParities.Odd
                        pt = "O"
                    Case SerialParities.Even
                        pt = "E"
                    Case Else
                        pt = ""
                End Select
                sw.WriteLine("SERIAL-PARAMS=" & CInt(d.Serial_BaudRate) & "," & CInt(d.Serial_DataBits) & "," & pt & "," & CInt(d.Serial_StopBits))
            End If
        End If

        For cmdIndex = 0 To Cmds.Count - 1
            ' Write all commands to the tempsorary buffer
            CurLine = GetCommandDriverLine(Cmds(cmdIndex))
            sw.WriteLine(CurLine)
        Next

        'Create the driver file and write buffer data to the file
        sw.Flush()
        ' sw was flushed just before, so ms holds every line when SaveFile reads it.
        If (Encryption.SaveFile(fileName, "KRAMERRCDRV", ms) = False) Then
            sw.Close()
            Return False
        End If
        Return True
    End Function

    '-------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------
    Public Function WriteAllDrivers(ByVal dirName As String) As Boolean
        Dim fileName As String
        Dim drvDevices As List(Of Device)
        Dim drvRevisions As List(Of Revision)
        Dim NumDrvDevices As Integer
        Dim NumDrvRevisions As Integer
        Dim allWritten As Boolean = True

        For drvVendorIndex = 0 To Me.Vendors.Count - 1
            drvDevices = Me.Vendors(drvVendorIndex).GetDevices
            ' A vendor with no device list ends the vendor loop, so later vendors are not written.
            ' A device with no revision list likewise ends the device loop for that vendor.
            If drvDevices Is Nothing Then
                Exit For
            End If
            For drvDeviceIndex = 0 To drvDevices.Count - 1
                drvRevisions = drvDevices(drvDeviceIndex).GetRevisions
                If drvRevisions Is Nothing Then
                    Exit For
                End If
                For drvRevisionIndex = 0 To drvRevisions.Count - 1

                    ' Each revision goes to dirName\Vendor_Device_Revision.drv, with invalid file
                    ' name characters replaced.
                    fileName = dirName + "\" + Me.GetDriverFileName( _
                        Me.Vendors(drvVendorIndex), _
                        drvDevices(drvDeviceIndex), _
                        drvRevisions(drvRevisionIndex)) + _
                        ".drv"
                    If Not (Me.WriteDriverFile(fileName, _
                                                Me.Vendors(drvVendorIndex), _
                                                drvDevices(drvDeviceIndex), _
                                                drvRevisions(drvRevisionIndex))) Then
                        allWritten = False
                    End If

                Next drvRevisionIndex

            Next drvDeviceIndex

        Next drvVendorIndex

        ' Returns False when any individual write failed.
        Return allWritten
    End Function

    '-------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------
    Private Function GetCommandDriverLine(ByVal cmd As Command) As String
        Dim idx As Integer
        Dim CurLine As String = ""
        Dim CurVal As String = ""
        Dim Data As Byte() = Nothing

        If cmd Is Nothing Then
            Return ""
        End If

        ' The line has the form TYPE="description";bytes; with each byte as 0x and two hex digits.
        ' Example: IR command Power with bytes 1, 171 gives IR-SIGNAL="Power";0x01,0xAB;. With no
        ' bytes the line ends in ;; and the command is dropped when the line is read back, because
        ' MixList2Bytes returns Nothing for empty data.
        Dim CmdType As String = If(cmd.IsIR, "IR-SIGNAL", "MIX-CMD")
        ' Create command line identification
        CurLine = CmdType & "=" & Chr(34) & cmd.Description & Chr(34) & ";"
        ' extract command values list from cmdBuff
        cmd.GetBytes(Data)

        If Data IsNot Nothing Then
            ' Add command data to the command command representing line
            For idx = 0 To Data.Length - 1
                ' Pads to two digits, so 10 becomes 0A and is written 0x0A.
                CurVal = Data(idx).ToString("X")
                If CurVal.Length = 1 Then
                    CurVal = "0" & CurVal
                End If
                CurVal = "0x" & CurVal
                CurLine = CurLine & CurVal & ","
            Next
            ' Remove the last ","
            If Data.Length > 0 Then
                CurLine = CurLine.Substring(0, CurLine.Length - 1)
            End If
        End If

        ' End of command line identification
        CurLine = CurLine & ";"

        Return CurLine
    End Function

    '-------------------------------------------------------------------------------
    ' Save config to file in XML format
    '-------------------------------------------------------------------------------
    Public Shared Sub Save(ByVal fileName As String)
        ' Serializes the shared _singleton, not the instance the call is made through.
        Dim mySerializer As XmlSerializer = New XmlSerializer(GetType(Drivers))
        Dim myWriter As MemoryStream = New MemoryStream()
        Dim writer As StreamWriter = New StreamWriter(myWriter)
        ' Create a FileStream object to write data to, serialize the object.
        mySerializer.Serialize(writer, _singleton)
        ' Create a File object with a new file and save the encrypted file

        If Not Encryption.SaveFile(fileName, "KRAMERRCDRD", myWriter) Then
            MsgBox("Error creating file")
        End If
        ' Closing the file
        writer.Close()

    End Sub

    '-------------------------------------------------------------------------------
    ' Load config from file in XML format
    '-------------------------------------------------------------------------------
    Public Shared Function Load(ByVal fileName As String) As Boolean

        Dim mySerializer As XmlSerializer = New XmlSerializer(GetType(Drivers))
        ' Each unknown node or attribute shows its own message box during deserialization.
        AddHandler mySerializer.UnknownNode, AddressOf serializer_UnknownNode
        AddHandler mySerializer.UnknownAttribute, AddressOf serializer_UnknownAttribute

        If (fileName Is Nothing) Then ' Fixes a problem with the check box
            Return False
        End If
        ' the temp object of Drivers is used because xml.deserialize can fail in the middle.
        Try
            Dim myFileStream As MemoryStream = New MemoryStream
            ' Same two-step fallback as for driver files. Library files use their own key string,
            ' distinct from the one for driver files.
            If Not Encryption.LoadFile(fileName, "KRAMERRCDRD", myFileStream, False) Then
                myFileStream = New MemoryStream
                If Not Encryption.LoadFile(fileName, "", myFileStream, True) Then
                    Throw New System.Exception("Invalid DRIVERS file")
                End If
            End If
            ' get configuration from the stored XML file
            _singleton = mySerializer.Deserialize(myFileStream)
            ' Close the file stream
            myFileStream.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    '-------------------------------------------------------------------------------
    ' Load config from default XML file and define references
    '-------------------------------------------------------------------------------
    Public Shared Function LoadDefault() As Boolean
        ' The older file name is tried only when the current one does not exist, not when loading
        ' it fails.
        If (IO.File.Exists(frmMain.defaultDriversFileName)) Then
            Return Drivers.Load(frmMain.defaultDriversFileName)
        ElseIf (IO.File.Exists(frmMain.defaultDriversFileNameOld)) Then
            Return Drivers.Load(frmMain.defaultDriversFileNameOld)
        End If
        Return False
    End Function

    '-------------------------------------------------------------------------------
    ' treat unknown fields
    '-------------------------------------------------------------------------------
    Private Shared Sub serializer_UnknownNode(ByVal sender As Object, ByVal e As XmlNodeEventArgs)
        MsgBox("Unknown Node:" & e.Name & vbTab & e.Text)
    End Sub

    '-------------------------------------------------------------------------------
    ' treat unknown attributes
    '-------------------------------------------------------------------------------
    Private Shared Sub serializer_UnknownAttribute(ByVal sender As Object, ByVal e As XmlAttributeEventArgs)
        Dim attr As XmlAttribute = e.Attr
        MsgBox("Unknown attribute " & attr.Name & "='" & attr.Value & "'")
    End Sub

    ' Compare to TmpDriver.vendor
    ' when a new file is added, TmpDriver.device is the directory name and globals.Device.name is derived from name in file
    Private Shared Function SameVendor(ByVal vnd As Vendor) As Boolean

        If (TmpDriver.Vendor.ToLower = vnd.GetName.ToLower) Then
            Return True
        Else
            Return False
        End If
    End Function

    '-------------------------------------------------------------------------------
    ' Add detected driver
    '-------------------------------------------------------------------------------
    Public Sub AddDriver()

        If TmpDriver.Vendor = "" Then
            TmpDriver.Vendor = "Others"
        End If

        ' SameVendor reads the new vendor name from TmpDriver, because the Find predicate receives
        ' only the vendor. The match ignores case, so a different spelling joins the existing
        ' vendor.
        Dim CurVendor As Vendor = Vendors.Find(AddressOf SameVendor)
        If IsNothing(CurVendor) Then
            ' Create a new Vendor
            Vendors.Add(New Vendor(TmpDriver))
        Else
            CurVendor.AddDevice(TmpDriver)
        End If
    End Sub

    Private Function ParseStream(ByVal s As Stream) As Boolean
        Try
            ' Create an instance of StreamReader to read from the stream.
            fileFormat = 0
            Using sr As StreamReader = New StreamReader(s)
                Dim line As String

                ' Read and display the lines from the stream.
                line = sr.ReadLine()
                While line IsNot Nothing
                    If Not ParseLine(line) Then
                        System.Console.WriteLine("Unknown line """ & line & """ in stream ")
                    End If
                    line = sr.ReadLine()
                End While
                sr.Close()
            End Using
        Catch Ex As Exception
            ' Let the user know what went wrong.
            System.Console.WriteLine("The stream could not be parsed")
            System.Console.WriteLine(Ex.Message)
            Return False
        End Try
        Return True
    End Function

    Private Function ParseFile(ByVal f As String) As Boolean
        Try
            ' Create an instance of StreamReader to read from a file.
            fileFormat = 0
            Using sr As StreamReader = New StreamReader(f)
                Dim line As String

                ' Read and display the lines from the file until the end of the file is reached.
                line = sr.ReadLine()
                While line IsNot Nothing
                    If Not ParseLine(line) Then
                        System.Console.WriteLine("Unknown line """ & line & """ in file " & f)
                    End If
                    line = sr.ReadLine()
                End While
                sr.Close()
            End Using

        Catch Ex As Exception
            ' Let the user know what went wrong.
            System.Console.WriteLine("The file " & f & " could not be read:")
            System.Console.WriteLine(Ex.Message)
            Return False
        End Try
        Return True
    End Function

    Private Function ParseLine(ByVal Line As String) As Boolean

        ' The line is split at the first = only, so values may contain =. A line with no = gives a
        ' single element, and for a known key the read of CurParams(1) throws, which rejects the
        ' whole file in ParseStream. An empty line is accepted and ignored. An unknown key returns
        ' False and is only logged.
        Dim CurParams() As String = Line.Split(New Char() {"="c}, 2)
        Dim data As Byte()
        Dim cmdTmp() As String
        Select Case CurParams(0)
            Case "DRV-MFG-NAME", "DEV-MFG"
                TmpDriver.Vendor = CurParams(1)
            Case "DRV-DEV-TYPE", "DEV-TYPE"
                TmpDriver.Device = CurParams(1)
            Case "DRV-REV", "DEV-REV"
                TmpDriver.Revision = CurParams(1)
            Case "DRV-SER-PARAMS", "SERIAL-PARAMS"
                TmpDriver.SerParams = GetSerialParams(CurParams(1))
                ' For binary command
            Case "DRV-SERCODE", "DRV-IRCODE"
                ' The name is the text before the first double quote, and the data is everything
                ' after it. The command is IR when that name is exactly IRCODE or the key is
                ' DRV-IRCODE. A value without a double quote throws on cmdTmp(1) and rejects the
                ' file.
                cmdTmp = CurParams(1).Split(New Char() {""""c}, 2)
                ' OLD ALD OLDS foramt the flag in cmdTmp band and CurPars(0)
                If (cmdTmp(0) = "IRCODE") Or (CurParams(0) = "DRV-IRCODE") Then
                    TmpDriver.Commands.Add(New Command(cmdTmp(0), IntList2Bytes(cmdTmp(1)), True))
                Else
                    TmpDriver.Commands.Add(New Command(cmdTmp(0), IntList2Bytes(cmdTmp(1))))
                End If

                ' New binary command using one line format
            Case "IR-SIGNAL"  ' 'IR code with dec values: file-format 1
                ' fileFormat comes from an earlier DRV-FILE-FORMAT line, so that line must come
                ' before IR-SIGNAL lines to take effect. From format 3 up, the line uses the
                ' quoted name;data; form written by GetCommandDriverLine. Below 3, or with no
                ' format line, the name ends at the first comma and IntList2Bytes reads the data.
                If (fileFormat >= 3) Then
                    cmdTmp = SplitDelimitedLine(CurParams(1), ";", """")
                    cmdTmp(0) = StripQuotMarks(cmdTmp(0))
                    data = MixList2Bytes(cmdTmp(1))
                    ' When the data cannot be converted the command is dropped, but the line still
                    ' counts as parsed and the file is kept.
                    If Not (data Is Nothing) Then
                        TmpDriver.Commands.Add(New Command(cmdTmp(0), data, True))
                    End If
                Else
                    ' The name ends at the first comma, so a name that contains a comma is cut
                    ' there. A value with no comma throws on cmdTmp(1) and rejects the file.
                    cmdTmp = CurParams(1).Split(New Char() {","c}, 2, StringSplitOptions.RemoveEmptyEntries)
                    cmdTmp(0) = StripQuotMarks(cmdTmp(0))
                    data = IntList2Bytes(cmdTmp(1))
                    If Not (data Is Nothing) Then
                        TmpDriver.Commands.Add(New Command(cmdTmp(0), data, True))
                    End If
                End If
            Case "BYTES-CMD" ' 'Binary Commands as numeric dec values, separated by spaces
                cmdTmp = CurParams(1).Split(New Char() {","c}, 2, StringSplitOptions.RemoveEmptyEntries)
                cmdTmp(0) = StripQuotMarks(cmdTmp(0))
                data = IntList2Bytes(cmdTmp(1))
                If Not (data Is Nothing) Then
                    TmpDriver.Commands.Add(New Command(cmdTmp(0), data))
                End If
            Case "HEX-CMD" ' 'Binary Commands as numeric values, separated by spaces, ie '91 01 9F 5C'
                cmdTmp = CurParams(1).Split(New Char() {","c}, 2, StringSplitOptions.RemoveEmptyEntries)
                cmdTmp(0) = StripQuotMarks(cmdTmp(0))
                data = HexList2Bytes(cmdTmp(1))
                If Not (data Is Nothing) Then
                    TmpDriver.Commands.Add(New Command(cmdTmp(0), data))
                End If
            Case "STR-CMD" ' 'Ascii command'
                cmdTmp = CurParams(1).Split(New Char() {","c}, 2, StringSplitOptions.RemoveEmptyEntries)
                cmdTmp(0) = StripQuotMarks(cmdTmp(0))
                ' The raw text after the first comma is encoded untrimmed. Encoding.ASCII turns
                ' characters outside ASCII into ?.
                data = System.Text.Encoding.ASCII.GetBytes(cmdTmp(1))
                If Not (data Is Nothing) Then
                    TmpDriver.Commands.Add(New Command(cmdTmp(0), data))
                End If
            Case "MIX-CMD" 'Mix commmand'
                cmdTmp = SplitDelimitedLine(CurParams(1), ";", """")
                cmdTmp(0) = StripQuotMarks(cmdTmp(0))
                data = MixList2Bytes(cmdTmp(1))
                If Not (data Is Nothing) Then
                    TmpDriver.Commands.Add(New Command(cmdTmp(0), data))
                End If
            Case "DRV-FILE-FORMAT"
                ' A value that is not a number from 0 to 255 leaves format 0, which selects the
                ' older IR-SIGNAL form.
                If Not (Byte.TryParse(CurParams(1), fileFormat)) Then
                    fileFormat = 0
                End If
            Case "DRV-REV-DATE"
                TmpDriver.RevisionDate = ParseDate(CurParams(1))
            Case ""
            Case Else
                Return False
        End Select
        Return True
    End Function

    Function ParseDate(ByVal s As String) As DateTime
        ' The string format must be: YYYY-MM-DD
        Dim y As String() = s.Split(New Char() {"-"c}, 3)
        If (y Is Nothing) OrElse (y.Length <> 3) Then
            Return Nothing
        Else
            ' CInt throws for non-numeric parts and the DateTime constructor throws for an
            ' impossible month or day. The caller's handler then rejects the file. Fewer than
            ' three parts returns the default DateTime instead.
            Dim d As DateTime = New DateTime(CInt(y(0)), CInt(y(1)), CInt(y(2)))
            Return d
        End If
    End Function
    ''' <summary>
    ''' Numbers are split on commas when any are present, otherwise on single spaces. A token with a
    ''' lowercase 0x prefix is hex; every other token is decimal through Val. Example: "10,
    ''' 0x1F,255" gives 10, 31, 255, and "1  2" gives 1, 0, 2 because an empty token reads as 0. A
    ''' value above 255 throws in the Byte conversion, and an empty BList throws on BList(0).
    ''' </summary>
    Function IntList2Bytes(ByVal BList As String) As [Byte]()
        Dim Bytes As Generic.List(Of [Byte]) = New Generic.List(Of [Byte])
        Dim aryStr() As String
        Dim str As String

        If BList(0) = "," Then
            BList = Right(BList, BList.Length - 1)
        End If

        'If the string was surounded by quotts remove it, note that there may be space before the first quotes
        BList = StripQuotMarks(BList)

        If BList.Contains(",") Then
            'If BList was seperated with ',' use this to split the string
            aryStr = BList.Split(","c)
        Else
            aryStr = BList.Split(" "c)
        End If

        For Each str In aryStr
            str = str.Trim()
            If str.StartsWith("0x") Then
                str = "&H" & Right(str, str.Length - 2)
            End If
            Bytes.Add(Val(str))
        Next

        Return Bytes.ToArray()
    End Function

    'Split a string using delimiter and string qualifier, ie : 
    'SplitDelimitedLine("The ""delimited, quoted"", String", ",","""
    'Should return :
    'The
    'delimited, quoted
    'string
    Private Function SplitDelimitedLine(ByVal CurrentLine As String, ByVal Delimiter As String, ByVal Qualifier As String) As String()
        Dim Chr As Char
        Dim br As Integer
        Dim Parsed As Boolean
        Dim inQuotes As Boolean
        Dim i As Integer
        Dim ParsedStr As String

        Dim SplitStrings As List(Of String) = New List(Of String)
        Parsed = True
        br = 0
        ParsedStr = ""

        ' Only the first character of Qualifier and of Delimiter is used. Qualifiers are kept in
        ' the output and toggle quoting, so a delimiter between them does not split. Empty values
        ' between delimiters are kept, but a trailing empty value is dropped. Example with ";":
        ' "Power";0x01,0xAB; gives "Power" with its quotes, then 0x01,0xAB.
        For i = 1 To Len(CurrentLine)
            Chr = CChar(Mid(CurrentLine, i, 1))

            Select Case Chr
                Case CChar(Qualifier)
                    If inQuotes Then
                        inQuotes = False
                    Else
                        inQuotes = True
                    End If
                    ParsedStr = ParsedStr & Chr

                Case CChar(Delimiter)
                    If Not inQuotes Then
                        SplitStrings.Add(ParsedStr)
                        ParsedStr = ""
                        br = br + 1
                    Else
                        ParsedStr = ParsedStr & Chr
                    End If

                Case Else
                    ParsedStr = ParsedStr + Chr
            End Select
        Next

        If ParsedStr.Length > 0 Then
            SplitStrings.Add(ParsedStr)
        End If

        Return SplitStrings.ToArray
    End Function

    'Split a line into a seperator while ignoring seperators inside a string ("Like that;one" is seen as a single string. It also unescapes string qualifiers
    'Parameters:
    '   line: string represeenting a collection of values separeted by delimiters
    '   delimiters: char array of possible delimiter values
    '   stringQualifiers: char array of possible starting and ending string qualifiers
    'Notes:
    '   -Only the first string qualifier encountered is considered
    '   -Unclosed string qualifiers string are not honored. ie "A"BC"DEF" is splitted as "A", "BC" and "DEF".
    'Example:
    '       Dim resValues() As String = SplitDelimitedLine2("""A,B,C"",D,123", ", ", """'")
    '       For each value in resValues
    '           System.Console.WriteLine(value);
    '       Next
    'Expected output:
    '   A,B,C
    '   D
    '   123
    Private Function SplitDelimitedLine2(ByVal line As String, ByVal delimiters As Char(), ByVal stringQualifiers As Char()) As String()
        '----------------------------------------------------------------------
        'Check if we got something to search for
        '----------------------------------------------------------------------
        If delimiters Is Nothing Then
            delimiters = {}
        End If
        If stringQualifiers Is Nothing Then
            stringQualifiers = {}
        End If

        '----------------------------------------------------------------------
        'Get all values
        '----------------------------------------------------------------------
        Dim resValues As New List(Of String)
        Dim inString As Boolean = False
        Dim curValue As String = String.Empty
        Dim searchEndOffset As Integer = -1

        ' Each character in delimiters counts as a delimiter on its own, so ", " splits on both
        ' comma and space. A qualifier starts a quoted run that lasts to the index from
        ' FindEnclosingQuoteIndex. Within the run the qualifiers stay in the value and delimiters
        ' do not split. Example: "A,B",0x01 2 gives "A,B" with its quotes, 0x01 and 2. Adjacent
        ' delimiters give empty values, and a trailing empty value is not added.
        For offset As Integer = 0 To line.Length - 1
            Dim c As Char = line(offset)

            '----------------------------------------------------------------------
            'See by delimiters
            '----------------------------------------------------------------------
            Dim isDelimiter As Boolean = False
            For Each delim As Char In delimiters
                If c = delim Then
                    isDelimiter = True
                    Exit For
                End If
            Next

            '----------------------------------------------------------------------
            'See by quotes
            '----------------------------------------------------------------------
            Dim isStringMarker As Boolean = False
            For Each marker As Char In stringQualifiers
                If c = marker Then
                    isStringMarker = True
                    Exit For
                End If
            Next

            '----------------------------------------------------------------------
            'Process string (still)
            '----------------------------------------------------------------------
            inString = (searchEndOffset >= 0 And offset <= searchEndOffset)
            If inString Then
                curValue += c
            Else
                '----------------------------------------------------------------------
                'Process delimiter
                '----------------------------------------------------------------------
                If isDelimiter Then
                    resValues.Add(curValue)
                    curValue = String.Empty
                Else
                    '----------------------------------------------------------------------
                    'Process starting string marker
                    '----------------------------------------------------------------------
                    If isStringMarker Then
                        searchEndOffset = FindEnclosingQuoteIndex(line, offset + 1, c)
                        curValue += c
                    Else
                        '----------------------------------------------------------------------
                        'Process normal character
                        '----------------------------------------------------------------------
                        curValue += c
                    End If
                End If
            End If
        Next

        '----------------------------------------------------------------------
        'Save last value
        '----------------------------------------------------------------------
        If curValue.Length > 0 Then
            resValues.Add(curValue)
        End If

        '----------------------------------------------------------------------
        'Done
        '----------------------------------------------------------------------
        Return resValues.ToArray
    End Function

    'Checks if a string is a valid string
    Public Function IsValidString(ByVal str As String) As Boolean
        'Note : "A"BC"DEF" is seen as a invalid string (a more strict parsing would find the end could just be flagged as invalid)
        'It could also otherwise be intrepreted as "A","BC","DEF" too
        Dim ncs As Integer = 0

        ' A string is valid when it has at least two characters, opens with a double or single
        ' quote and closes with the same quote. Every inner quote of that kind must also be part
        ' of a doubled pair. Example: "a""b" is valid and "a"b" is not.
        If str.Length <= 1 Then
            Return False
        End If

        If Not str(0) = """" And Not str(0) = "'" Then
            Return False
        End If

        Dim c As String = str(0)

        If Not str(str.Length - 1) = c Then
            Return False
        End If

        For i = 1 To str.Length - 2 'No need to look at first or last char
            If str(i) = c Then
                ncs = ncs + 1
                Dim ip As Boolean = False
                Dim il As Boolean = False

                'Check if it's not an escape sequece (""" but """") by looking at the precedant and next characters, 
                If (str(i - 1) = c) And i > 1 Then
                    ip = True
                End If
                If (str(i + 1) = c) And i < (str.Length - 2) Then
                    il = True
                End If

                If Not ip And Not il Then
                    'The preceding and next char aren't string marks, this isnt an escape.
                    Return False
                End If
            End If
        Next

        If ncs Mod 2 = 1 Then
            'The number of quotes isnt even, the string has no end marker
            Return False
        End If

        Return True
    End Function

    'Finds the index of a quote which encloses a string which doesnt start its end on startIndex
    'ie FindEnclosingQuoteIndex("A""B""C",1, """") returns -1
    '   Note: if there is no quotes, we expect this indicates an error, so this returns -1
    'ie FindEnclosingQuoteIndex("A""B""C",2,""") returns 3 (thats the start of the enclosed "")
    'ie FindEnclosingQuoteIndex("A""B""C",3,""") returns -1 (because no open quote is left)
    'ie FindEnclosingQuoteIndex("A""BC",0,""") returns -1 (because quote isnt closed)
    Public Function FindEnclosingQuoteIndex(ByVal str As String, ByVal startIndex As Integer, ByVal quote As Char) As Integer
        ' Returns the index of the quote that closes a string whose opening quote is just before
        ' startIndex, skipping each doubled quote as an escaped quote. Example: in "a""b",1 the
        ' quotes are at 0, 2, 3 and 5, and startIndex 1 skips the pair at 2 and 3 and returns 5. A
        ' quote with no later partner is itself returned. -1 comes back only when no quote exists
        ' at or after startIndex.
        Dim res As Integer = -1 'Set to found index when found
        Dim offSearchOpen As Integer = startIndex - 1
        Dim offSearchClose As Integer = -1
        Dim stop_loop As Boolean = False

        Do Until stop_loop
            offSearchOpen = str.IndexOf(quote, offSearchOpen + 1) 'Find the next starting quote
            If (offSearchOpen >= 0) Then
                offSearchClose = str.IndexOf(quote, offSearchOpen + 1) 'Find the corresponding ending quote
            End If
            If offSearchOpen < 0 Then
                'We didnt find any open, so its an error
                res = -1
                stop_loop = True
            ElseIf (offSearchClose < 0) Or (offSearchOpen < offSearchClose - 1) Then
                'We didnt find any close, but we found a start, so its what we where looking for or we found the correct range
                res = offSearchOpen
                stop_loop = True
            ElseIf offSearchOpen = offSearchClose - 1 Then
                'The open and close where on same 2 consecutive positions. We are in an enclosed sectio, keep going
                offSearchOpen = offSearchClose
            End If
        Loop

        Return res
    End Function

    'Converts all the spaces ' ' outside string qualifier in a list of a command parts, separated by commas 
    'example 1: ConvertSpacesToCommas("KCC1, KCM1  ,KC R1,  ""Set baud to 9600"",BSG-TX BaudRate 9600 ;) 
    'should return  "KCC1,KCM1  ,KC,R1,  ""Set baud to 9600"",BSG-TX,BaudRate,9600,;"
    'example 2: ConvertSpacesToCommas("Input   1") 
    'should return  "Input,,,,1"
    Public Function ConvertSpacesToCommas(ByVal str As String) As String
        'The idea it to convert all spaces to commas, unless theres an open quote 'or """ or . 
        'Dont try to parse incoherent string...

        Dim bres As String = ""
        Dim inq_open As Boolean = False
        Dim inq_closed As Boolean = True
        Dim endOffset As Integer = -1
        For i As Integer = 0 To str.Length - 1
            inq_open = Not (endOffset = -1 Or i > endOffset)
            ' A space outside quotes adds a comma only when the character before it was not a
            ' space, so a run of spaces becomes one comma: "Input   1" gives "Input,1". A comma
            ' followed by a space still gives two commas, so "A, B" becomes "A,,B".
            If Not inq_open And str(i) = " " Then
                If inq_closed Then
                    bres = bres & ","
                End If
                inq_closed = False
            ElseIf Not inq_open And (str(i) = """" Or str(i) = "'") Then
                ' Characters up to the matching closing quote are copied as they are, spaces
                ' included. When FindEnclosingQuoteIndex gives -1, the rest of the line is treated
                ' as outside quotes.
                endOffset = FindEnclosingQuoteIndex(str, i + 1, str(i))
                bres = bres & str(i)
                inq_closed = True
            Else
                bres = bres & str(i)
                inq_closed = True
            End If
        Next

        Return bres
    End Function

    ''' <summary>
    ''' Converts a mixed list of quoted ASCII text and numbers into bytes, for example "AB",0x0D 10
    ''' gives 65, 66, 13, 10. Any unmatched quote, unparseable number or value outside 0 to 255
    ''' returns Nothing, never a partial result.
    ''' </summary>
    Public Function MixList2Bytes(ByVal BList As String, Optional ByVal numbersAreHex As Boolean = False) As Byte()
        Dim Bytes As Generic.List(Of [Byte]) = New Generic.List(Of [Byte])
        Dim aryStr() As String
        Dim str As String
        Dim strExtracted As String
        Dim reformatedParams() As String
        Dim reformated As String

        ' In VB Nothing compares equal to "", so both return here before BList(0) is read.
        If BList = "" Then
            Return Nothing
        End If

        If BList(0) = "," Then
            BList = Right(BList, BList.Length - 1)
        End If

        If numbersAreHex Then
            Dim offset As Integer = BList.IndexOf("""", 0)
            Dim newStr As Boolean = False

            ' In hex mode, a space is inserted after a closing quote that is directly followed by
            ' data, so "A"41 becomes "A" 41 and the digit pairing below does not run into the
            ' string.
            Do While (offset >= 0 And offset < BList.Length - 1)
                offset = BList.IndexOf("""", offset + 1)
                If offset < 0 Or offset >= BList.Length - 1 Then
                    Exit Do
                End If
                newStr = Not newStr
                If newStr Then
                    If Not (BList(offset + 1) = " " Or BList(offset + 1) = """") Then
                        BList = BList.Substring(0, offset + 1) & " " & BList.Substring(offset + 1, BList.Length - offset - 1)
                        offset = offset + 1
                    End If
                End If
            Loop
        End If

        'If numbers must be parsed as hex, add a space after each 2 character
        If numbersAreHex Then
            Dim instring As Boolean = False
            Dim off As Integer = 0
            Dim ishex As Boolean = True
            Do While (off < BList.Length)
                ' In hex mode, a space is inserted outside quotes after every second hex digit, so
                ' "0D0A" becomes "0D 0A". The digit count is not reset at spaces or commas. Any
                ' other character outside quotes, such as x, H or $, makes the result Nothing, so
                ' the prefixes accepted further down apply only when numbersAreHex is False.
                If (BList(off) = """") Then
                    instring = Not instring
                ElseIf Not instring Then
                    If ((BList(off) >= "0" And BList(off) <= "9") Or (BList(off).ToString.ToUpper >= "A" And BList(off).ToString.ToUpper <= "F")) Then
                        'If its an hex char
                        ishex = Not ishex
                        If ishex And (off < BList.Length - 1) Then
                            BList = BList.Substring(0, off + 1) & " " & BList.Substring(off + 1, BList.Length - off - 1)
                            off = off + 1
                        End If
                    ElseIf ((BList(off) <> " ") And (BList(off) <> ",")) Then
                        'Error, not an hex char and not a space or comma
                        Return Nothing
                    End If
                End If
                off += 1
            Loop
        End If

        strExtracted = String.Empty
        If numbersAreHex Then
            BList = LTrim(RTrim(BList))
            ' A string made only of hex digits, with even length and no quotes or spaces, is split
            ' into two-digit tokens before splitting.
            If BList.Length Mod 2 = 0 AndAlso
               Not BList.Contains("""") AndAlso
               Not BList.Contains(" ") Then
                'Does the string contains hex only (and no commas)?
                Dim invalidHex As Boolean = False
                For offset As Integer = 0 To BList.Length - 1
                    If Not ((BList(offset) >= "0" And BList(offset) <= "9") _
                        Or (BList(offset).ToString.ToUpper >= "A" And BList(offset).ToString.ToUpper <= "F")) Then
                        invalidHex = True
                    End If
                Next
                If Not invalidHex Then
                    'The suposed hex string is otherwise good, add spaces for the lib based converter (as this code is older)
                    For offset As Integer = 0 To BList.Length - 1
                        strExtracted = strExtracted & BList(offset)
                        If (offset Mod 2 = 1 And offset < BList.Length - 1) Then
                            strExtracted = strExtracted & " "
                        End If
                    Next
                End If
            End If
        End If

        'Splits elements, but ignores those in allowed in strings and commas
        If String.IsNullOrEmpty(strExtracted) Then
            ' Comma and space are both delimiters here. Quoted text stays whole with its quotes.
            ' Empty tokens from repeated delimiters are skipped in the loop below.
            reformatedParams = SplitDelimitedLine2(BList, ", ", """'")
        Else
            reformatedParams = SplitDelimitedLine2(strExtracted, ", ", """'")
        End If

        For Each reformated In reformatedParams
            str = reformated.Trim

            If (str.Length = 0) Then
                'Ignore empty strings (ie shouldve been empty space separeted strings)
                Continue For
            End If

            ' Text may be quoted with double or single quotes. A doubled quote inside stands for
            ' one quote, so 'It''s' gives the bytes of It's.
            If (str(0) = """") Or (str(0) = "'") Then
                'The param is ASCII coded
                Dim strChr As String = str(0)
                If IsValidString(str) Then
                    str = Mid(str, 2, str.Length - 2) 'Strip first and last char
                    str = str.Replace(strChr + strChr, strChr)
                    Bytes.AddRange(Text.Encoding.ASCII.GetBytes(str))
                Else
                    'The matching closing quote wasnt found
                    Return Nothing
                End If
            Else
                'Param is a number
                If str.ToUpper.StartsWith("0X") Then
                    ' The hex forms 0x1F, H1F, 1FH and $1F all become &H01F, which is 31. In hex
                    ' mode a token of one or two characters is read as hex, so 0D is 13. Anything
                    ' else is read as decimal.
                    str = "&H0" & Right(str, str.Length - 2)
                ElseIf str.ToUpper.StartsWith("H") Then
                    str = "&H0" & Right(str, str.Length - 1)
                ElseIf str.ToUpper.EndsWith("H") Then
                    str = "&H0" & Left(str, str.Length - 1)
                ElseIf str.StartsWith("$") Then
                    str = "&H0" & Right(str, str.Length - 1)
                ElseIf numbersAreHex AndAlso str.Length <= 2 Then
                    str = "&H0" & str
                End If

                Dim nb As Double
                Try
                    nb = CDbl(str)
                Catch ex As Exception
                    Return Nothing
                End Try

                ' A value outside 0 to 255 rejects the whole list. A fractional value inside the
                ' range passes and is rounded by the Byte conversion on the next add.
                If nb < 0 Or nb > 255 Then
                    Return Nothing
                End If

                Bytes.Add(nb)

            End If
        Next
        Return Bytes.ToArray()
    End Function

    Function HexList2Bytes(ByVal BList As String) As [Byte]()
        Dim Bytes As Generic.List(Of [Byte]) = New Generic.List(Of [Byte])
        Dim aryStr() As String
        Dim str As String

        If BList(0) = "," Then
            BList = Right(BList, BList.Length - 1)
        End If

        'If the string was surounded by quotts remove it, note that there may be space before the first quotes
        BList = StripQuotMarks(BList)

        If BList.Contains(",") Then
            'If BList was seperated with ',' use this to split the string
            aryStr = BList.Split(","c)
        Else
            aryStr = BList.Split(" "c)
        End If

        ' Every token is read as hex, with or without a 0x prefix: "91 01 9F 5C" gives 145, 1,
        ' 159, 92. Splitting and empty input behave as in IntList2Bytes.
        For Each str In aryStr
            str = str.Trim()
            If str.StartsWith("0x") Then
                str = "&H" & Right(str, str.Length - 2)
            Else
                str = "&H" & str
            End If
            Bytes.Add(Val(str))
        Next

        Return Bytes.ToArray()
    End Function

    Function StripQuotMarks(ByVal Str As String) As String
        Str = Str.Trim()

        If (Str.Length = 0) Then
            Return ""
        End If

        ' After trimming, at most one double quote is removed from each end, each end on its own.
        ' Single quotes are kept. A lone quote gives an empty string.
        If Str(0) = """"c Then ' Removes Quotes marks
            Str = Right(Str, Str.Length - 1)
        End If

        If (Str.Length = 0) Then
            Return ""
        End If

        If Str(Str.Length - 1) = """"c Then ' Removes Quotes marks
            Str = Left(Str, Str.Length - 1)
        End If
        Return Str
    End Function

    Public Shared Function BytesVectorToMix(ByVal bytesVector As [Byte](), _
                                            ByVal forceASCII As Boolean, _
                                            ByVal prefix As [String], _
                                            ByVal suffix As [String], _
                                            ByVal delimiter As [String]) As [String]
        Dim result As [String] = ""
        Dim bufStr As [String] = ""
        Dim strOpen As Boolean = False
        Dim idx As Integer

        ' Nothing in gives Nothing out, and an empty array gives an empty string.
        If Not (bytesVector Is Nothing) Then
            For idx = 0 To bytesVector.Length - 1
                bufStr = ""
                ' Printable ASCII from space to tilde is grouped into quoted text runs, and other
                ' bytes become prefix, two hex digits and suffix. Without forceASCII the double
                ' quote byte is written as a number, so text runs hold no quote to escape.
                ' Example: 72, 105, 13, 10 with prefix 0x and delimiter , gives "Hi",0x0D,0x0A.
                If forceASCII Or (bytesVector(idx) >= Asc(" "c) And bytesVector(idx) <= Asc("~"c) And bytesVector(idx) <> CInt(Asc(""""c))) Then
                    ' Write the data as ASCII
                    bufStr = Chr(bytesVector(idx))
                    ' Check if a string is open
                    If Not (strOpen) Then
                        ' If no, start a string
                        bufStr = """" & bufStr
                    End If
                    strOpen = True
                Else
                    bufStr = bytesVector(idx).ToString("X")
                    If bufStr.Length = 1 Then
                        bufStr = "0" & bufStr
                    End If
                    bufStr = prefix & bufStr
                    If strOpen Then
                        ' If yes, close open string and add the delimitator
                        bufStr = """" & delimiter & bufStr
                    End If
                    bufStr = bufStr & suffix
                    ' Add delimitator between numbers
                    If idx < bytesVector.Length - 1 Then
                        bufStr = bufStr & delimiter
                    End If
                    strOpen = False
                End If
                result = result & bufStr
            Next
            ' Check if a string is open
            If (strOpen) Then
                ' If yes, close it
                result = result & """"
            End If
            Return result
        End If
        Return Nothing
    End Function

    '-------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------
    Public Shared Function BytesVectorToHex(ByVal bytesVector As [Byte](), _
                                                ByVal prefix As [String], _
                                                ByVal suffix As [String], _
                                                ByVal delimiter As [String]) As [String]
        Dim result As [String] = ""
        Dim isNum As Boolean
        Dim bufStr As String
        Dim idx As Integer

        If Not (bytesVector Is Nothing) Then
            For idx = 0 To bytesVector.Length - 1
                ' Each byte becomes two uppercase hex digits: 1, 171 with prefix 0x and delimiter
                ' , gives 0x01,0xAB.
                bufStr = bytesVector(idx).ToString("X")
                If bufStr.Length = 1 Then
                    bufStr = "0" & bufStr
                End If
                result = result & prefix & bufStr & suffix
                If idx < bytesVector.Length - 1 Then
                    result = result & delimiter
                End If
            Next
            Return result
        End If
        Return Nothing
    End Function

    Public Shared Function BytesVectorToDecimal(ByVal bytesVector As [Byte](), _
                                                ByVal prefix As [String], _
                                                ByVal suffix As [String], _
                                                ByVal delimiter As [String]) As [String]
        Dim result As [String] = ""
        Dim isNum As Boolean
        Dim bufStr As String
        Dim idx As Integer

        If Not (bytesVector Is Nothing) Then
            For idx = 0 To bytesVector.Length - 1
                ' Decimal without padding: 1, 171 with a space delimiter gives 1 171.
                bufStr = bytesVector(idx).ToString()
                result = result & prefix & bufStr & suffix
                If idx < bytesVector.Length - 1 Then
                    result = result & delimiter
                End If
            Next
            Return result
        End If
        Return Nothing
    End Function


    '-------------------------------------------------------------------------------
    ' Convert parameters string to serial parameters object
    '-------------------------------------------------------------------------------
    Public Function GetSerialParams(ByVal ParamsStr As String) As SerialParams
        Dim Res As SerialParams = New SerialParams
        ' Expects baud, data bits, parity and stop bits separated by commas, e.g. 9600,8,N,1.
        ' Fewer fields throw, as do data or stop bits above 255. A parity letter other than N, E
        ' or O leaves Parity at its default.
        Dim Paramlist() As String = ParamsStr.Split(","c)
        Res.BaudRate = Val(Paramlist(0))
        Res.DataBits = CByte(Val(Paramlist(1)))
        Select Case Paramlist(2)
            Case "N", "n"
                Res.Parity = SerialParities.None
            Case "E", "e"
                Res.Parity = SerialParities.Even
            Case "O", "o"
                Res.Parity = SerialParities.Odd
        End Select
        Res.StopBits = CByte(Val(Paramlist(3)))
        Return Res
    End Function

    Public Function GetVendors() As List(Of Vendor)
        ' Sorts the shared list itself, so every holder of it sees the new order.
        Vendors.Sort()
        Return Vendors
    End Function

    Public Function GetCommandBytes(ByVal vendorName As String, _
                                    ByVal deviceName As String, _
                                    ByVal revisionName As String, _
                                    ByVal commandName As String) As [Byte]()
        Dim res As [Byte]() = Nothing

        Dim data As [Byte]()

        Dim vendor As Vendor = Nothing
        Dim device As Device = Nothing
        Dim revision As Revision = Nothing
        Dim cmd As Command = Nothing

        If (vendorName = "") Then
            Return Nothing
        End If

        ' Check that the vendor exists
        For index = 0 To Vendors.Count - 1
            If Vendors(index).GetName = vendorName Then
                vendor = Vendors(index)
            End If
        Next

        ' Check that the device exists in the vendor
        If (vendor Is Nothing) Or (deviceName = "") Then
            Return Nothing
        End If
        For index = 0 To vendor.GetDevices.Count - 1
            If vendor.GetDevices(index).GetName = deviceName Then
                device = vendor.GetDevices(index)
            End If
        Next

        ' Check that the revision exists in the device
        If (device Is Nothing) Or (revisionName = "") Then
            Return Nothing
        End If

        For index = 0 To device.GetRevisions.Count - 1
            If device.GetRevisions(index).GetName = revisionName Then
                revision = device.GetRevisions(index)
            End If
        Next

        ' Check that the command exists in the revision
        If (revision Is Nothing) Or (commandName = "") Then
            Return Nothing
        End If

        For index = 0 To revision.GetCommands.Count - 1
            If revision.GetCommands(index).GetName = commandName Then
                cmd = revision.GetCommands(index)
            End If
        Next
        If (cmd Is Nothing) Then
            Return Nothing
        End If

        ' Get command bytes
        cmd.GetBytes(res)
        Return res

    End Function

    Public Function FindCommands(ByRef bytes As [Byte]()) As List(Of Command)
        Dim result As List(Of Command) = New List(Of Command)

        If Not (Me.Vendors Is Nothing) Then
            For index = 0 To Me.Vendors.Count - 1
                result.AddRange(Me.FindCommands(bytes, Me.Vendors(index)))
            Next
        End If

        Return result

    End Function

    Public Function FindCommands(ByRef bytes As [Byte](), ByRef pVendor As Vendor) As List(Of Command)
        Dim result As List(Of Command) = New List(Of Command)
        Dim devices2 As List(Of Device)
        If Not (pVendor Is Nothing) Then
            devices2 = pVendor.GetDevices()

            For index = 0 To devices2.Count - 1
                result.AddRange(Me.FindCommands(bytes, devices2(index)))
            Next
        End If

        ' The loop runs only over results, which stay empty when pVendor is Nothing, so GetName is
        ' not reached then.
        For index = 0 To result.Count - 1
            result(index).SetVendor(pVendor.GetName)
        Next

        Return result
    End Function

    Public Function FindCommands(ByRef bytes As [Byte](), ByRef pDevice As Device) As List(Of Command)
        Dim result As List(Of Command) = New List(Of Command)
        Dim revisions2 As List(Of Revision)
        If Not (pDevice Is Nothing) Then
            revisions2 = pDevice.GetRevisions()

            For index = 0 To revisions2.Count - 1
                result.AddRange(Me.FindCommands(bytes, revisions2(index)))
            Next
        End If

        For index = 0 To result.Count - 1
            result(index).SetDevice(pDevice.GetName)
        Next

        Return result
    End Function
    Public Function FindCommands(ByRef bytes As [Byte](), ByRef pRevision As Revision) As List(Of Command)
        Dim result As List(Of Command) = New List(Of Command)
        Dim cmds2 As List(Of Command)
        Dim bytesChecked As [Byte]() = Nothing

        If Not (pRevision Is Nothing) Then
            cmds2 = pRevision.GetCommands
            For index = 0 To cmds2.Count - 1
                ' bytesChecked is reused for each command and refilled by GetBytes.
                cmds2(index).GetBytes(bytesChecked)
                If Globals.CompareByteVectors(bytesChecked, bytes) Then
                    result.Add(cmds2(index))
                End If
            Next
        End If

        ' This overload labels matches with command and revision. The device and vendor overloads
        ' add their names after the inner search returns.
        For index = 0 To result.Count - 1
            result(index).SetCommand(result(index).GetName)
            result(index).SetRevision(pRevision.GetName)
        Next

        Return result
    End Function

    Public Function SameVendor2(ByVal other As Globals.Vendor) As Boolean
        If (TestName.ToLower = other.GetName.ToLower) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub AddVendor(ByVal Data As DriverFile)
        If Data.Vendor Is Nothing Then
            Exit Sub
        End If
        ' Same merge as AddDriver, with the name passed through TestName for SameVendor2. A
        ' Nothing vendor is ignored rather than becoming Others, and an empty vendor is added as
        ' it is.
        Me.TestName = Data.Vendor
        Dim CurVendor As Vendor = Vendors.Find(AddressOf SameVendor2)
        If IsNothing(CurVendor) Then
            ' Create a new Vendor
            Vendors.Add(New Vendor(Data))
        Else
            CurVendor.AddDevice(Data)
        End If
    End Sub

End Class
