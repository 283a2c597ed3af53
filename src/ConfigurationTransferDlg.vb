''' <summary>
''' Runs one configuration transfer between the device and the main form's configuration as a modal
''' dialog, logging each step in a colored status box. The caller uses the ShowDialog overload,
''' which stores the action and sets the title before the base ShowDialog raises Load and then
''' Shown. Load clears the log, hides the progress bar, locks Close and takes the configuration from
''' frmMain.currentConfig. The Shown handler then runs the upload or download synchronously and
''' unlocks Close when it returns, whether the transfer succeeded or stopped early. Each step prints
''' a dot-padded label followed by "done" or "ERROR", and a failed step skips the steps after it.
''' </summary>
Public Class ConfigurationTransferDlg

    Public Enum TransferActions
        ACTION_DOWNLOAD = 0
        ACTION_UPLOAD = 1
    End Enum

#Region "Member Variables"
    Private _config As Configuration = New Configuration
    ''' <summary>
    ''' Holds 0 (ACTION_DOWNLOAD) until set, so calling the inherited ShowDialog instead of the
    ''' overload below makes the dialog read from the device.
    ''' </summary>
    Private _ta As TransferActions
#End Region

    ''' <summary>
    ''' Returns OK whatever the transfer outcome was; the log is the only place a failure shows.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Load fires inside the base ShowDialog before Shown, so the log is empty and Close is locked
    ''' before AutoRun starts.
    ''' </summary>
    Private Sub ConfigurationTransferDlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'clear progress log
        rtbStatus.Clear()
        rtbStatus.Text = String.Empty

        ' hide the progress bar
        prb1.Visible = False
        'lock the close button untill the end of read/write process
        btnClose.Enabled = False

        ' Taken at load time, so the transfer uses whatever configuration the main form holds when
        ' the dialog opens.
        _config = frmMain.currentConfig
    End Sub
    ''' <summary>
    ''' Runs on Shown so the window is visible while the transfer works on the UI thread; an action
    ''' outside the two enum values transfers nothing. The lines after the dispatch run even when a
    ''' transfer method exits early.
    ''' </summary>
    Private Sub AutoRun(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If (_ta = TransferActions.ACTION_DOWNLOAD) Then
            Me.DownloadConfiguration()
        ElseIf (_ta = TransferActions.ACTION_UPLOAD) Then
            Me.UploadConfiguration()
        End If

        'hide the progress bar
        prb1.Visible = False
        btnClose.Enabled = True
    End Sub

    ''' <summary>
    ''' The action must be stored before MyBase.ShowDialog, because Load and Shown run inside that
    ''' call and AutoRun reads _ta. An integer outside the enum still falls to the generic title.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal ta As TransferActions) As Windows.Forms.DialogResult
        ' set action
        _ta = ta

        ' set dialog title
        If (_ta = TransferActions.ACTION_DOWNLOAD) Then
            Me.Text = "Read Configuration"
        ElseIf (_ta = TransferActions.ACTION_UPLOAD) Then
            Me.Text = "Write Configuration"
        Else
            Me.Text = "Transfer Configuration"
        End If

        Return MyBase.ShowDialog()
    End Function

    ''' <summary>
    ''' Writes in a fixed order: erase, port maps, macros, serial, then Ethernet. Each failure logs
    ''' ERROR and ends the chain, either through the nested Else branches or through Exit Sub.
    ''' </summary>
    Private Sub UploadConfiguration()
        Dim nBtnCount As Integer
        Dim macroAssignButton As Integer
        ' Labels are padded with dots to this width, e.g. "Initializing " is 13 characters and
        ' gets 19 dots, so the done/ERROR results line up in one column.
        Dim npwidth As Integer = 32

        ' show the progress bar
        prb1.Visible = True

        ' SelectionColor is set before each AppendText so the appended text takes that color.
        rtbStatus.SelectionColor = Color.Black
        rtbStatus.AppendText("* Writing configuration to device *" & vbNewLine & vbNewLine)

        rtbStatus.SelectionColor = Color.Black
        rtbStatus.AppendText("Initializing ".PadRight(npwidth, "."c) & " ")
        ' Erasing comes first; if it fails, nothing else is written to the device.
        If (RCDevice.GetInstance.EraseButtonConfiguration() = False) Then
            rtbStatus.SelectionColor = Color.Red
            rtbStatus.AppendText("ERROR" & vbNewLine)
        Else
            rtbStatus.SelectionColor = Color.Blue
            rtbStatus.AppendText("done" & vbNewLine)

            rtbStatus.SelectionColor = Color.Black
            rtbStatus.AppendText("Writing port definitions ".PadRight(npwidth, "."c) & " ")
            If (RCDevice.GetInstance.WritePortMapsToDevice(_config.portMappings) = False) Then
                rtbStatus.SelectionColor = Color.Red
                rtbStatus.AppendText("ERROR" & vbNewLine)
            Else
                rtbStatus.SelectionColor = Color.Blue
                rtbStatus.AppendText("done" & vbNewLine)

                rtbStatus.SelectionColor = Color.Black
                rtbStatus.AppendText("Writing macros ".PadRight(npwidth, "."c) & " ")

                'Need to upload any macros from the current config to the device
                nBtnCount = frmMain.GetCurrentDeviceProperties().ButtonsCount()
                ' RC84 gets three special macro ids (0, 1, 2), every other family two, matching
                ' the three or two special macros DownloadConfiguration reads.
                Dim sp_button_ids() As Integer = {}
                If _config.deviceProps.Family = Globals.DeviceFamilies.RC84 Then
                    sp_button_ids = New Integer() {0, 1, 2}
                Else
                    sp_button_ids = New Integer() {0, 1}
                End If
                ' Buttons are numbered from 1, so with 8 buttons x runs 0..7 and macroAssignButton
                ' 1..8; a count of 0 skips the loop.
                For x As Integer = 0 To nBtnCount - 1
                    macroAssignButton = x + 1
                    ' Exit Sub here leaves serial and Ethernet settings unwritten; AutoRun still
                    ' unlocks Close afterwards.
                    If frmMain.AssignMacrosToButton(macroAssignButton) = False Then
                        rtbStatus.SelectionColor = Color.Red
                        rtbStatus.AppendText("ERROR" & vbNewLine)
                        Exit Sub
                    End If
                Next

                For Each n As Integer In sp_button_ids
                    If frmMain.AssignSpecialMacro(n) = False Then
                        rtbStatus.SelectionColor = Color.Red
                        rtbStatus.AppendText("ERROR" & vbNewLine)
                        Exit Sub
                    End If
                Next

                rtbStatus.SelectionColor = Color.Blue
                rtbStatus.AppendText("done" & vbNewLine)

                rtbStatus.SelectionColor = Color.Black
                rtbStatus.AppendText("Writing serial settings ".PadRight(npwidth, "."c) & " ")
                If (RCDevice.GetInstance.WriteSerialSettingsToDevice(_config.portMappings) = False) Then
                    rtbStatus.SelectionColor = Color.Red
                    rtbStatus.AppendText("ERROR" & vbNewLine)
                Else
                    rtbStatus.SelectionColor = Color.Blue
                    rtbStatus.AppendText("done" & vbNewLine)

                    ' RC7 skips the Ethernet step and goes straight to the success message.
                    If _config.deviceProps.Family <> Globals.DeviceFamilies.RC7 Then
                        rtbStatus.SelectionColor = Color.Black
                        rtbStatus.AppendText("Writing Ethernet settings ".PadRight(npwidth, "."c) & " ")
                        If (RCDevice.GetInstance.WriteEthernetSettingsToDevice(_config.portMappings) = False) Then
                            rtbStatus.SelectionColor = Color.Red
                            rtbStatus.AppendText("ERROR" & vbNewLine)
                            Exit Sub
                        End If

                        rtbStatus.SelectionColor = Color.Blue
                        rtbStatus.AppendText("done" & vbNewLine)
                    End If
                    ' Reached only when every earlier write in this method returned True.
                    rtbStatus.SelectionColor = Color.Green
                    rtbStatus.AppendText(vbNewLine + "Finished successfully")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads port definitions, button macros, special macros, serial settings and Ethernet settings
    ''' into _config and the device's special macro list. Only an unreadable port map, serial list
    ''' or Ethernet list logs ERROR; the macro reads are not checked, so that step always logs done.
    ''' </summary>
    Private Sub DownloadConfiguration()
        Dim nBtnCount As Integer
        Dim macroAssignButton As Integer
        Dim npwidth As Integer = 32

		' show the progress bar
		prb1.Visible = True

		rtbStatus.SelectionColor = Color.Black
		rtbStatus.AppendText("* Reading configuration from device *" & vbNewLine & vbNewLine)

		rtbStatus.SelectionColor = Color.Black
		rtbStatus.AppendText("Reading port definitions ".PadRight(npwidth, "."c) & " ")
		' The ports listed depend on the family from frmMain.currentConfig; a family not listed
		' leaves usedPorts empty, so no port definitions are read and the step still logs done.
		Dim usedPorts As List(Of Globals.Ports) = New List(Of Globals.Ports)
        If frmMain.currentConfig.deviceProps.Family = Globals.DeviceFamilies.RC8 Then
            usedPorts.Add(Globals.Ports.RS232_1)
            usedPorts.Add(Globals.Ports.RS232_2)
            usedPorts.Add(Globals.Ports.RS485)
            usedPorts.Add(Globals.Ports.IR_1)
            usedPorts.Add(Globals.Ports.IR_2)
            usedPorts.Add(Globals.Ports.RELAY_1)
            usedPorts.Add(Globals.Ports.RELAY_2)
            usedPorts.Add(Globals.Ports.ETH_1)
            usedPorts.Add(Globals.Ports.ETH_2)
            usedPorts.Add(Globals.Ports.ETH_3)
            usedPorts.Add(Globals.Ports.ETH_4)
            usedPorts.Add(Globals.Ports.ETH_5)

        ElseIf frmMain.currentConfig.deviceProps.Family = Globals.DeviceFamilies.RC84 Then
            usedPorts.Add(Globals.Ports.RS232_1)
            usedPorts.Add(Globals.Ports.RS232_2)
            usedPorts.Add(Globals.Ports.RS485)
            usedPorts.Add(Globals.Ports.IR_1)
            usedPorts.Add(Globals.Ports.IR_2)
            usedPorts.Add(Globals.Ports.IR_3)
            usedPorts.Add(Globals.Ports.IR_4)
            usedPorts.Add(Globals.Ports.RELAY_1)
            usedPorts.Add(Globals.Ports.RELAY_2)
            usedPorts.Add(Globals.Ports.ETH_1)
            usedPorts.Add(Globals.Ports.ETH_2)
            usedPorts.Add(Globals.Ports.ETH_3)
            usedPorts.Add(Globals.Ports.ETH_4)
            usedPorts.Add(Globals.Ports.ETH_5)

        ElseIf frmMain.currentConfig.deviceProps.Family = Globals.DeviceFamilies.RC7 Then
            ' RC7 family
            usedPorts.Add(Globals.Ports.RS232_1)
            usedPorts.Add(Globals.Ports.RS232_2)
            usedPorts.Add(Globals.Ports.RS485)
            usedPorts.Add(Globals.Ports.IR_1)
            usedPorts.Add(Globals.Ports.IR_2)
            usedPorts.Add(Globals.Ports.RELAY_1)
            usedPorts.Add(Globals.Ports.RELAY_2)
            usedPorts.Add(Globals.Ports.RELAY_3)
            usedPorts.Add(Globals.Ports.RELAY_4)
        ElseIf (frmMain.currentConfig.deviceProps.Family = Globals.DeviceFamilies.VP23RC) Then
            usedPorts.Add(Globals.Ports.RS232_1)
            usedPorts.Add(Globals.Ports.RS232_2)
            usedPorts.Add(Globals.Ports.IR_1)
            usedPorts.Add(Globals.Ports.IR_2)
            usedPorts.Add(Globals.Ports.IR_3)
            usedPorts.Add(Globals.Ports.RELAY_1)
            usedPorts.Add(Globals.Ports.RELAY_2)
            usedPorts.Add(Globals.Ports.RELAY_3)
            usedPorts.Add(Globals.Ports.RELAY_4)
            usedPorts.Add(Globals.Ports.ETH_1)
            usedPorts.Add(Globals.Ports.ETH_2)
            usedPorts.Add(Globals.Ports.ETH_3)
            usedPorts.Add(Globals.Ports.ETH_4)
            usedPorts.Add(Globals.Ports.ETH_5)
        End If

        ' Each mapping in _config is read only if its port appears in usedPorts; Exit For stops
        ' the inner search at the first match.
        For Each tmp As Globals.PortMap In _config.portMappings
            For Each port As Globals.Ports In usedPorts
                If port = tmp.GetPort Then
                    Dim currPort As Globals.PortMap = RCDevice.GetInstance.ReadPortMapFromDevice(port)
                    ' A port map that cannot be read aborts the whole download, skipping macros
                    ' and settings.
                    If currPort Is Nothing Then
                        rtbStatus.SelectionColor = Color.Red
                        rtbStatus.AppendText("ERROR" & vbNewLine)
                        Exit Sub
                    End If

                    ' The device's values replace the local ones only if at least one of the four
                    ' strings is non-empty; if any is set, all four are copied, so e.g. an empty
                    ' description with vendor "X" blanks the local description.
                    If Not (String.IsNullOrEmpty(currPort.portDescription) And _
                        String.IsNullOrEmpty(currPort.portDefaultDriver.strVendor) And _
                        String.IsNullOrEmpty(currPort.portDefaultDriver.strDevice) And _
                        String.IsNullOrEmpty(currPort.portDefaultDriver.strRevision)) Then

                        tmp.portDescription = currPort.portDescription

                        tmp.portDefaultDriver.strVendor = currPort.portDefaultDriver.strVendor
                        tmp.portDefaultDriver.strDevice = currPort.portDefaultDriver.strDevice
                        tmp.portDefaultDriver.strRevision = currPort.portDefaultDriver.strRevision
                    End If
                    Exit For
                End If
            Next
        Next

        rtbStatus.SelectionColor = Color.Blue
        rtbStatus.AppendText("done" & vbNewLine)

        rtbStatus.SelectionColor = Color.Black
        rtbStatus.AppendText("Reading macros ".PadRight(npwidth, "."c) & " ")

        'Need to read macros for each button next:
        nBtnCount = frmMain.GetCurrentDeviceProperties().ButtonsCount()
        ' Negative ids from GetButtonIDs are skipped; each other id has its macros read through
        ' frmMain.
        Dim buttonIds() As Integer = frmMain.GetButtonIDs()
        For Each btn As Integer In buttonIds
            macroAssignButton = btn
            If macroAssignButton >= 0 Then
                'we do have a button selected on the UI and the macro needs to be assigned to it
                Call frmMain.ReadMacrosFromButton(btn)
            End If
        Next

        ' read auxiliary macros (for non button related operations)
		Dim specialMacroStartID As Integer = 41
		Dim specialMacroStopID As Integer = 42
        ' RC84 reads special macros 41 to 43, other families 41 to 42, the same three or two
        ' special macros UploadConfiguration writes.
        If frmMain.currentConfig.deviceProps.Family = Globals.DeviceFamilies.RC84 Then
            specialMacroStopID = 43
        End If

        ' A macro that reads as Nothing is skipped silently. Otherwise it is copied into the first
        ' entry of SpecialMacros with the same Type, and dropped if none matches.
        For mid As Integer = specialMacroStartID To specialMacroStopID
            Dim newmacro As RCMacro = RCDevice.GetInstance.ReadSpecialMacroFromButton(mid)
            If Not newmacro Is Nothing Then
                For Each m As RCMacro In RCDevice.GetInstance.SpecialMacros
                    If m.Type = newmacro.Type Then
                        m.CopyFromOther(newmacro)
                        Exit For
                    End If
                Next
            End If
        Next

        rtbStatus.SelectionColor = Color.Blue
        rtbStatus.AppendText("done" & vbNewLine)

        rtbStatus.SelectionColor = Color.Black
        rtbStatus.AppendText("Reading serial settings ".PadRight(npwidth, "."c) & " ")
        ' Nothing here logs ERROR and also skips the Ethernet step below.
        Dim serPorts As List(Of Globals.PortMap) = RCDevice.GetInstance.ReadSerialSettingsFromDevice()
        If serPorts Is Nothing Then
            rtbStatus.SelectionColor = Color.Red
            rtbStatus.AppendText("ERROR" & vbNewLine)
        Else
            ' init readed data to config though
            For Each tmp As Globals.PortMap In serPorts
                ' Matching is by portName, so every local mapping with that name is given a
                ' SerialParams built from the device's values.
                For Each tmp2 As Globals.PortMap In _config.portMappings
                    If (tmp2.portName = tmp.portName) Then
                        ' copy current serial port params
                        tmp2.portSerialParameters = New Globals.SerialParams(tmp.portSerialParameters)
                    End If
                Next
            Next

            rtbStatus.SelectionColor = Color.Blue
            rtbStatus.AppendText("done" & vbNewLine)

            rtbStatus.SelectionColor = Color.Black
            rtbStatus.AppendText("Reading Ethernet settings ".PadRight(npwidth, "."c) & " ")
            ' Unlike the upload, Ethernet settings are read for every family, RC7 included.
            Dim ethPorts As List(Of Globals.PortMap) = RCDevice.GetInstance.ReadEthernetSettingsFromDevice()
            If ethPorts Is Nothing Then
                rtbStatus.SelectionColor = Color.Red
                rtbStatus.AppendText("ERROR" & vbNewLine)
            Else
                ' init readed data to config though
                For Each tmp As Globals.PortMap In ethPorts
                    ' Same name matching as the serial step, applied to the Ethernet parameters.
                    For Each tmp2 As Globals.PortMap In _config.portMappings
                        If (tmp2.portName = tmp.portName) Then
                            ' copy current ethernet params
                            tmp2.portEthernetParameters = New Globals.EthernetPort(tmp.portEthernetParameters)
                        End If
                    Next
                Next

                rtbStatus.SelectionColor = Color.Blue
                rtbStatus.AppendText("done" & vbNewLine)
                ' Shown only when both the serial and the Ethernet reads returned a list; earlier
                ' steps can have skipped ports or macros without an error.
                rtbStatus.SelectionColor = Color.Green
                rtbStatus.AppendText(vbNewLine + "Finished successfully")
            End If
        End If
    End Sub

End Class
