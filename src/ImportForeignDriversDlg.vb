''' <summary>
''' A dialog that imports driver text files into the shared ForeignDrivers list, shows that list,
''' empties it, and exports every listed driver in one of two file formats. Importing and purging
''' both end in RefreshForeignDrivers, so the list box is rebuilt from
''' ForeignDrivers.GetForeignDriversList after each change. The ".drv" export turns each driver into
''' one file per comma-separated device name. Serial data becomes bytes through
''' Drivers.GetInstance.MixList2Bytes, and IR data becomes bytes through IRDataToBytes and
''' TimeStringToNumber. The ".drv2" export writes one sectioned "key = value" text file per driver,
''' using the shared header and key strings.
''' </summary>
Public Class ImportForeignDriversDlg

    ''' <summary>
    ''' Section headers and key names that btnExportList2_Click writes into ".drv2" files.
    ''' </summary>
    Private Shared _groupDriverHeader As String = "[Driver Details]"
    Private Shared _groupSerialSettings As String = "[Serial Settings]"
    Private Shared _groupIrSettings As String = "[IR Settings]"
    Private Shared _groupSerialCommands As String = "[Serial Commands]"
    Private Shared _tokenDriverHeaderFileFormat As String = "File Format"
    Private Shared _tokenDriverHeaderManufacturer As String = "Manufacturer"
    Private Shared _tokenDriverHeaderModel As String = "Model"
    Private Shared _tokenDriverHeaderRevision As String = "Revision"
    Private Shared _tokenDriverHeaderDeviceType As String = "Device Type"
    Private Shared _tokenSerialBaudRate As String = "Baud Rate"
    Private Shared _tokenSerialDataBits As String = "Data Bits"
    Private Shared _tokenSerialParity As String = "Parity"
    Private Shared _tokenSerialStopBits As String = "Stop Bits"
    Private Shared _tokenSerialFlowControl As String = "Flow Control"

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Several files can be chosen; each is imported in turn, and the list box is rebuilt once
    ''' after all of them.
    ''' </summary>
    Private Sub btnImportForeignDrivers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportForeignDrivers.Click
        Dim FileDlg As New OpenFileDialog()
        FileDlg.Multiselect = True
        FileDlg.Filter = "Telvilor Text Driver (*.txt)|*.txt|All files (*.*)|*.*"
        FileDlg.FilterIndex = 0
        If FileDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            For Each FileName As String In FileDlg.FileNames
                ForeignDrivers.ImportForeignDriverFromFile(FileName)
            Next FileName
            RefreshForeignDrivers()
        End If
    End Sub

    Private Sub btnRefreshList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshList.Click
        RefreshForeignDrivers()
    End Sub

    ''' <summary>
    ''' Items are the objects from the shared list, so the list box shows each one's ToString text.
    ''' </summary>
    Private Sub RefreshForeignDrivers()
        lstForeignDrivers.Items.Clear()
        lstForeignDrivers.Items.AddRange(ForeignDrivers.GetForeignDriversList.ToArray())
    End Sub

    Private Sub btnPurgeList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPurgeList.Click
        ' Clears the list that GetForeignDriversList returns, then rebuilds the list box so it
        ' shows that list's new content.
        ForeignDrivers.GetForeignDriversList.Clear()
        RefreshForeignDrivers()
    End Sub

    ''' <summary>
    ''' The last character is a unit and the rest is a number: "u" keeps the number and "m"
    ''' multiplies it by 1000, so "2.4m" gives 2400 and "560u" gives 560. Null, empty, an unknown
    ''' unit, or text that does not parse (for example "u" alone, whose number part is empty) all
    ''' give 0.
    ''' </summary>
    Private Function TimeStringToNumber(ByVal s As String) As Double
        If String.IsNullOrEmpty(s) Then
            Return 0
        End If

        Try
            Dim len As Double = Double.Parse(s.Substring(0, s.Length - 1))
            Dim units As String = s.Substring(s.Length - 1, 1)

            Dim time As Double
            If units = "u" Then
                time = len
            ElseIf units = "m" Then
                time = len * 1000
            Else
                time = 0
            End If

            Return time
        Catch ex As Exception
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Splits the command data on commas and skips empty entries. A token starting with "%" is a
    ''' bit string: each '0' adds the driver's IR_Time0H and IR_Time0L divided by 39, each '1' adds
    ''' IR_Time1H and IR_Time1L the same way, and every other character, including the "%", is
    ''' ignored. Any other token loses its first character, and the rest is read as a duration by
    ''' TimeStringToNumber.
    ''' </summary>
    Private Function IRDataToBytes(ByVal fd As ForeignDrivers.ForeignDriver, ByVal fdc As ForeignDrivers.ForeignDriverCommand) As Byte()
        Dim l As New List(Of Byte)
        ' Every duration is divided by this value before being stored as one byte.
        Dim sig As Integer = 39
        Dim tokens As String() = fdc.Data.Split(New Char() {","c}, System.StringSplitOptions.RemoveEmptyEntries)
        For Each s As String In tokens
            If s.StartsWith("%") Then
                For Each c As Char In s
                    Select Case c
                        Case "0"c
                            l.Add(fd.IR_Time0H / sig)
                            l.Add(fd.IR_Time0L / sig)
                        Case "1"c
                            l.Add(fd.IR_Time1H / sig)
                            l.Add(fd.IR_Time1L / sig)
                    End Select
                Next c
            Else
                ' Worked case: "X2.4m" becomes "2.4m", which is 2400; 2400 / 39 = 61.54, and
                ' assigning that to an Integer rounds it to 62. Results above 255 (durations over
                ' 9945) are capped at 255. Bit-string values get no such cap, so a quotient above
                ' 255 fails the Byte conversion with an OverflowException.
                Dim d As Integer = TimeStringToNumber(s.Substring(1)) / sig
                If d > 255 Then
                    d = 255
                End If
                l.Add(d)
            End If
        Next s
        Return l.ToArray
    End Function
    ''' <summary>
    ''' Cancelling the folder dialog exports nothing. Otherwise every listed driver is written to
    ''' the chosen folder, one file per device name in its comma-separated Device field.
    ''' </summary>
    Private Sub btnExportList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportList.Click
        Dim dlg As New FolderBrowserDialog
        dlg.Description = "Select a destination folder"
        dlg.ShowNewFolderButton = True
        dlg.SelectedPath = IO.Directory.GetCurrentDirectory
        Dim p As String
        If dlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            p = Nothing
        Else
            p = dlg.SelectedPath
            For Each foreignDriver As ForeignDrivers.ForeignDriver In ForeignDrivers.GetForeignDriversList
                Dim dl As String() = foreignDriver.Device.Split(New Char() {","c}, System.StringSplitOptions.RemoveEmptyEntries)
                For Each d As String In dl
                    d = LTrim(RTrim(d))
                    ' Only the device part of the file name has "\" and "/" replaced, so "PJ-2/B"
                    ' cannot add a subfolder to the path; vendor and revision are used as they
                    ' are.
                    Dim dn As String = d.Replace("\", "_").Replace("/", "_")
                    Dim fn As String = p & "\" & foreignDriver.Vendor & "_" & dn & "_" & foreignDriver.Revision & ".drv"
                    Dim ven = New Globals.Vendor
                    Dim dev = New Globals.Device
                    Dim rev = New Globals.Revision
                    ven.Name = foreignDriver.Vendor
                    dev.Name = d
                    rev.Name = foreignDriver.Revision
                    rev.CreationDate = foreignDriver.CreationDate
                    Dim commands As New List(Of Command)
                    Dim byteArray As Byte()
                    ' Each command is described as "Group : Name". MixList2Bytes is passed True
                    ' only for drivers whose Source is "Telvilor Text Driver".
                    For Each cmd As ForeignDrivers.ForeignDriverCommand In foreignDriver.SerialCommands
                        Dim c = New Command
                        c.Description = cmd.Group & " : " & cmd.Name
                        c.IsIR = False
                        If foreignDriver.Source = "Telvilor Text Driver" Then
                            byteArray = Drivers.GetInstance.MixList2Bytes(cmd.Data, True)
                        Else
                            byteArray = Drivers.GetInstance.MixList2Bytes(cmd.Data, False)
                        End If
                        c.Bytes = byteArray
                        ' Commands whose names start with "_", "^", "'_" or "'^" are still
                        ' converted, but they are not added to the exported revision.
                        If (Not cmd.Name.StartsWith("_")) And (Not cmd.Name.StartsWith("^")) And (Not cmd.Name.StartsWith("'_")) And (Not cmd.Name.StartsWith("'^")) Then
                            commands.Add(c)
                        End If
                    Next cmd

                    ' IR commands are filtered by the same name-prefix rule; their bytes come from
                    ' this driver's IR timings through IRDataToBytes.
                    For Each cmd As ForeignDrivers.ForeignDriverCommand In foreignDriver.IRCommands
                        Dim c = New Command
                        c.Description = cmd.Group & " : " & cmd.Name
                        c.IsIR = True
                        byteArray = Nothing
                        byteArray = IRDataToBytes(foreignDriver, cmd)
                        c.Bytes = byteArray
                        If (Not cmd.Name.StartsWith("_")) And (Not cmd.Name.StartsWith("^")) And (Not cmd.Name.StartsWith("'_")) And (Not cmd.Name.StartsWith("'^")) Then
                            commands.Add(c)
                        End If
                    Next cmd

                    rev.Commands = commands

                    Dim drv = New Driver
                    Select Case foreignDriver.Serial_Parity.ToUpper
                        Case "N"
                            drv.Serial_Parity = Globals.SerialParities.None
                        Case "O"
                            drv.Serial_Parity = Globals.SerialParities.Odd
                        Case "E"
                            drv.Serial_Parity = Globals.SerialParities.Even
                    End Select
                    drv.Serial_BaudRate = foreignDriver.Serial_BaudRate
                    drv.Serial_DataBits = foreignDriver.Serial_DataBits
                    ' This second mapping sets the final parity: "N", "O" or "E" in any letter
                    ' case map to None, Odd or Even, and any other value becomes None.
                    Select Case foreignDriver.Serial_Parity.ToUpper
                        Case "N"
                            drv.Serial_Parity = Globals.SerialParities.None
                        Case "O"
                            drv.Serial_Parity = Globals.SerialParities.Odd
                        Case "E"
                            drv.Serial_Parity = Globals.SerialParities.Even
                        Case Else
                            drv.Serial_Parity = Globals.SerialParities.None
                    End Select
                    drv.Serial_StopBits = foreignDriver.Serial_StopBits
                    drv.DriverDate = foreignDriver.CreationDate
                    ' One file is written for each trimmed device name, so a driver with three
                    ' device names gives three files that share the same commands and serial
                    ' settings.
                    Drivers.GetInstance.WriteDriverFile(fn, ven, dev, rev, drv)

                Next d
            Next foreignDriver
        End If
    End Sub

    ''' <summary>
    ''' Writes one ".drv2" text file per driver, named from the whole Device string, which is not
    ''' split or cleaned. The file holds a header section (File Format fixed at 0, Device Type fixed
    ''' at Projector), a serial settings section, and then the serial commands.
    ''' </summary>
    Private Sub btnExportList2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportList2.Click
        Dim dlg As New FolderBrowserDialog
        dlg.Description = "Select a destination folder"
        dlg.ShowNewFolderButton = True
        dlg.SelectedPath = IO.Directory.GetCurrentDirectory
        Dim p As String
        If dlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            p = Nothing
        Else
            p = dlg.SelectedPath
            For Each foreignDriver As ForeignDrivers.ForeignDriver In ForeignDrivers.GetForeignDriversList
                ' An exception for one driver is caught and ignored, so the loop moves on to the
                ' next driver and no message is shown.
                Try
                    Using f As New IO.StreamWriter(p & "\" & foreignDriver.Vendor & "_" & foreignDriver.Device & "_" & foreignDriver.Revision & ".drv2")
                        f.WriteLine(_groupDriverHeader)
                        f.WriteLine(_tokenDriverHeaderFileFormat & " = 0")
                        f.WriteLine(_tokenDriverHeaderManufacturer & " = " & foreignDriver.Vendor)
                        f.WriteLine(_tokenDriverHeaderModel & " = " & foreignDriver.Device)
                        f.WriteLine(_tokenDriverHeaderRevision & " = " & foreignDriver.Revision)
                        f.WriteLine(_tokenDriverHeaderDeviceType & " = " & "Projector")
                        f.WriteLine()
                        Dim parityString As String
                        ' Parity is written as a word and follows the same rules as the ".drv"
                        ' export, with anything unrecognised written as "None".
                        Select Case foreignDriver.Serial_Parity.ToUpper
                            Case "N"
                                parityString = "None"
                            Case "O"
                                parityString = "Odd"
                            Case "E"
                                parityString = "Even"
                            Case Else
                                parityString = "None"
                        End Select
                        f.WriteLine(_groupSerialSettings)
                        f.WriteLine(_tokenSerialBaudRate & " = " & foreignDriver.Serial_BaudRate)
                        f.WriteLine(_tokenSerialDataBits & " = " & foreignDriver.Serial_DataBits)
                        f.WriteLine(_tokenSerialParity & " = " & parityString)
                        f.WriteLine(_tokenSerialStopBits & " = " & foreignDriver.Serial_StopBits)
                        f.WriteLine()
                        f.WriteLine(_groupSerialCommands)

                        ' Every serial command is written as its raw "Name = Data", including the
                        ' "_" and "^" names that the ".drv" export leaves out; IR commands are not
                        ' written.
                        For i As Integer = 0 To foreignDriver.SerialCommands.Count - 1
                            f.WriteLine(foreignDriver.SerialCommands(i).Name & " = " & foreignDriver.SerialCommands(i).Data)
                        Next i
                        f.WriteLine()
                        f.Close()
                    End Using

                Catch ex As Exception

                End Try

            Next foreignDriver
        End If

    End Sub

End Class
