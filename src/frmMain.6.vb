' Runs the main form's command editor. It offers a chain of combo boxes (port, vendor, device,
' revision, command), each filtered to entries that have commands fitting the selected port's
' type, and copies the editor fields into a Command. RefreshPorts fills the port list and selects
' the first entry. Each lower refresh tries to keep the previous choice by its text, and its
' selection raises the handler that refreshes the next level. When a level is empty, the next
' refresh is called directly, so every level below is cleared and disabled. The handlers copy the
' editor into editCommand after each change. Other methods parse typed byte strings, read macros
' from a connected device, and send one command's assign or erase data to it.
Imports System.Text

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies every editor field into cmd. It returns False only when ValidateParameters fails, in
    ''' which case cmd is left unchanged. After that it always returns True, and the warning text it
    ''' collects does not change the result.
    ''' </summary>
    Private Function UpdateCommandWithParameters(ByRef cmd As Command) As Boolean
        If Not ValidateParameters(False) Then
            Return False
        End If

        ' Two 32-byte buffers (indexes 0 to 31) that GetLedsData fills and that are then passed to
        ' SetLeds.
        Dim forbiddenLedsOn(31) As Byte
        Dim forbiddenLedsBlink(31) As Byte

        Dim cmdResponse() As Byte = Nothing

        ' There are three response modes. With a specific response, the expected bytes come from
        ' the combo text and a mismatch exits. With a plain wait, no response at all exits.
        ' Without waiting, no branch is set and the delay is 1. Byte.Parse limits the response
        ' delay to 0 to 255, and any other text throws.
        If chkWaitForResponse.Checked Then
            If chkSpecificResponse.Checked Then
                cmdResponse = Drivers.GetInstance().MixList2Bytes(cmbxSpecificResponse.Text.Trim(), False)
                cmd.SetResponse(BranchCases.Response_Mismatch, BranchAction.Exit, cmdResponse, Byte.Parse(txtResponseDelay.Text))
            Else
                cmd.SetResponse(BranchCases.No_Response, BranchAction.Exit, Nothing, Byte.Parse(txtResponseDelay.Text))
            End If
        Else
            cmd.SetResponse(BranchCases.None, BranchAction.None, Nothing, 1)
        End If

        'Command bytes
        Dim pureCmd As Command = CType(cmbxCommands.SelectedItem, Command)
        ' With no command selected, the byte data is set to Nothing. Otherwise the driver
        ' command's bytes are copied, so a stale byte list from an earlier selection is never
        ' kept.
        If pureCmd Is Nothing Then cmd.SetBytes(Nothing)
        If Not pureCmd Is Nothing Then
            Dim pureCmdBytes() As Byte = Nothing
            pureCmd.GetBytes(pureCmdBytes)
            cmd.SetBytes(pureCmdBytes)
        End If

        'Description
        cmd.SetName(txtCommandDescription.Text)

        '.Vendor / Device / Revision / Command
        cmd.SetVendor(cmbxVendors.Text)
        cmd.SetDevice(cmbxDevices.Text)
        cmd.SetRevision(cmbxRevisions.Text)
        cmd.SetCommand(cmbxCommands.Text)

        '.Delay
        Dim convertedDelay As Double
        Dim intDelay As Integer

        convertedDelay = CDbl(txtDelay.Text)
        ' A typed delay that is not a number becomes 0. A delay in seconds is multiplied by 100
        ' with default (to-even) rounding, for example 0.125 gives 12.5, which rounds to 12.
        ' Otherwise the value is divided by 10 and rounded away from zero, for example 25 gives
        ' 2.5, which rounds to 3.
        If Not Double.TryParse(txtDelay.Text, convertedDelay) Then
            convertedDelay = 0
        Else
            If rbnDelaySeconds.Checked Then
                convertedDelay = Math.Round(convertedDelay * 100)
            Else
                convertedDelay = Math.Round(convertedDelay / 10, MidpointRounding.AwayFromZero)
            End If
        End If

        ' The delay is turned back into text and parsed as Integer. A value beyond Integer range
        ' ends up as a delay of 0.
        If Not Integer.TryParse(CStr(convertedDelay), intDelay) Then
            intDelay = 0
        End If
        cmd.SetDelay(intDelay)

        'LEDs state
        GetLedsData(forbiddenLedsOn, forbiddenLedsBlink)
        cmd.SetLeds(forbiddenLedsOn, forbiddenLedsBlink)

        'Port
        Dim selectedPort As PortMap
        selectedPort = CType(cmbxPorts.SelectedItem, PortMap)
        ' Only the port's name is stored on the command. The port enum used below is read back
        ' from cmd, so the checks use the stored value and not the combo box.
        cmd.SetPort(selectedPort.portName)

        Dim driverCmd As Command
        driverCmd = CType(cmbxCommands.SelectedItem, Command)

        ' IsIR is taken from the selected driver command, so an edited command keeps the
        ' transmission type of its source. With no selection it is False.
        If Not driverCmd Is Nothing Then
            cmd.IsIR = driverCmd.IsIR
        Else
            cmd.IsIR = False
        End If

        'RELAY POINTS
        Dim port As Ports
        port = CType(cmd.GetPort(), Ports)
        ' Relay ports use open and close commands rather than driver commands, so the vendor,
        ' device and revision text set above is cleared for them.
        If port.ToString().StartsWith("RELAY") Then
            cmd.SetVendor("")
            cmd.SetDevice("")
            cmd.SetRevision("")
        End If

        'Syntax warnings
        Dim strWarnings As StringBuilder
        strWarnings = New StringBuilder()

        ' The second test is True when the name equals "", so both a missing and an empty
        ' description produce this warning.
        If cmd.GetName Is Nothing OrElse Not cmd.GetName() <> "" Then
            strWarnings.AppendLine("* The command has no description")
        End If

        If port.ToString = "None" Then
            strWarnings.AppendLine("* The command has no port")
        Else
            ' The warnings depend on how the port kind and the command kind compare. An IR port
            ' with a non-IR command warns, a non-IR port with an IR command warns, and an IR
            ' command on an IR port does not. A missing driver command warns on any port except
            ' "None".
            If Not driverCmd Is Nothing Then
                If port.ToString().StartsWith("IR") Then
                    'The selected command is not an IR command
                    If Not driverCmd.IsIR Then
                        strWarnings.AppendLine("* A none-IR command was assigned to an IR port")
                    End If
                Else
                    If driverCmd.IsIR Then
                        strWarnings.AppendLine("* An IR command was assigned to a none-IR port")
                    End If
                End If
            Else
                strWarnings.AppendLine("* No driver command was assigned to port " & selectedPort.portDescription)
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Turns typed text into bytes. A quoted string gives its ASCII bytes, for example "AB" in
    ''' quotes gives 65, 66. Any other text gives a list of decimal or hex tokens. It returns
    ''' Nothing for empty text, for a lone quote character, and for any token that fails to parse.
    ''' </summary>
    Public Function ParseByteString(ByVal byteStr As String) As Byte()
        byteStr = Trim(byteStr)
        Dim hexVals() As String
        Dim retVal() As Byte
        retVal = Nothing

        If byteStr <> "" Then
            'Checking for ASCII string in the form "..."
            If byteStr(0) = """" Then
                ' Both the opening and the closing quote are needed. Mid keeps the characters
                ' between them. Text that starts with a quote but does not end with one falls
                ' through, and Nothing is returned.
                If byteStr.Length > 1 And byteStr(byteStr.Length - 1) = """" Then
                    byteStr = Mid(byteStr, 2, byteStr.Length - 2)
                    retVal = System.Text.Encoding.ASCII.GetBytes(byteStr)
                End If
            Else
                'Checking if separated by commas or spaces
                If byteStr.Contains(",") Then
                    hexVals = byteStr.Split(CChar(","))
                Else
                    hexVals = byteStr.Split(" "c)
                End If
                'Converting every byte into a decimal value
                ReDim retVal(hexVals.Length - 1)
                For i = 0 To hexVals.Length - 1
                    Try
                        ' The two-character prefix is removed before the hex parse, so both "0x1F"
                        ' and "&H1F" give 31. Unprefixed tokens are read as decimal, and a value
                        ' above 255 overflows and ends the whole parse with Nothing.
                        If hexVals(i).StartsWith("0x") Or hexVals(i).StartsWith("&H") Then
                            retVal(i) = CByte(System.Byte.Parse( _
                                 Microsoft.VisualBasic.Right(hexVals(i), hexVals(i).Length - 2), _
                                 Globalization.NumberStyles.HexNumber))
                        Else
                            retVal(i) = CByte(System.Byte.Parse(hexVals(i)))
                        End If
                    Catch
                        Return Nothing
                    End Try
                Next
            End If
        Else
            retVal = Nothing
        End If
        Return retVal
    End Function


    ''' <summary>
    ''' Top of the chain. It keeps only vendors that have commands of the selected port's kind,
    ''' where IR is one kind and RS232, RS485 and Ethernet together are the other.
    ''' </summary>
    Private Sub RefreshVendors()
        Dim strSelectedVendor As String
        strSelectedVendor = cmbxVendors.Text
        cmbxVendors.Items.Clear()

        ' With no driver catalog, or no vendor for the selected port (below), the cascade still
        ' runs, so devices, revisions and commands are emptied and disabled.
        If Drivers.GetInstance().GetVendors() Is Nothing Then
            RefreshDevices()
            Return
        End If

        Dim selectedPort As PortMap
        selectedPort = CType(cmbxPorts.SelectedItem, PortMap)
        If Not selectedPort Is Nothing Then
            For Each Vendor As Vendor In Drivers.GetInstance().GetVendors()
                If Vendor.HasCommandsOfType(selectedPort.IsIRPort(), selectedPort.IsRS232Port() Or selectedPort.IsRS485Port() Or selectedPort.IsEthernetPort()) Then
                    cmbxVendors.Items.Add(Vendor)
                End If
            Next
        End If

        ' Clear left the selection at -1, so setting an index here raises SelectedIndexChanged,
        ' and that handler refreshes the devices. If the previous vendor's text is no longer
        ' listed, FindStringExact gives -1 and Math.Max falls back to the first entry.
        If cmbxVendors.Items.Count > 0 Then
            Dim idx As Integer
            idx = cmbxVendors.FindStringExact(strSelectedVendor)
            idx = Math.Max(0, idx)
            cmbxVendors.SelectedIndex = idx
        Else
            RefreshDevices()
        End If
    End Sub


    ''' <summary>
    ''' The filter works as in RefreshVendors, applied to the selected vendor's devices. Selecting
    ''' an entry raises the handler that refreshes the revisions, and an empty list refreshes them
    ''' directly so they are cleared and disabled.
    ''' </summary>
    Private Sub RefreshDevices()
        Dim strSelectedDevice As String
        strSelectedDevice = cmbxDevices.Text
        cmbxDevices.Items.Clear()

        If cmbxVendors.SelectedIndex = -1 Then
            cmbxDevices.Enabled = False
            RefreshRevisions()
            Return
        End If

        Dim selectedPort As PortMap
        selectedPort = CType(cmbxPorts.SelectedItem, PortMap)
        If Not selectedPort Is Nothing Then
            For Each Device As Object In cmbxVendors.SelectedItem.GetDevices()
                If Device.HasCommandsOfType(selectedPort.IsIRPort(), selectedPort.IsRS232Port() Or selectedPort.IsRS485Port() Or selectedPort.IsEthernetPort()) Then
                    cmbxDevices.Items.Add(Device)
                End If
            Next
        End If

        If cmbxDevices.Items.Count > 0 Then
            Dim idx As Integer
            idx = cmbxDevices.FindStringExact(strSelectedDevice)
            idx = Math.Max(0, idx)
            cmbxDevices.Enabled = True
            cmbxDevices.SelectedIndex = idx
        Else
            cmbxDevices.Enabled = False
            RefreshRevisions()
        End If
    End Sub


    Private Sub RefreshRevisions()
        Dim strSelectedRev As String
        strSelectedRev = cmbxRevisions.Text
        cmbxRevisions.Items.Clear()

        If cmbxDevices.SelectedIndex = -1 Then
            cmbxRevisions.Enabled = False
            RefreshCommands()
            Return
        End If

        Dim vendor As Object
        vendor = cmbxDevices.SelectedItem()

        Dim selVenDevPair As VendorDevicePair
        Dim Device As Device
        ' A device entry may be a VendorDevicePair wrapping the device, so the device is unwrapped
        ' before its revisions are listed.
        If vendor.GetType.Equals(GetType(VendorDevicePair)) Then
            selVenDevPair = CType(vendor, VendorDevicePair)
            Device = selVenDevPair._device

        Else
            Device = cmbxDevices.SelectedItem()
        End If

        Dim selectedPort As PortMap
        selectedPort = CType(cmbxPorts.SelectedItem, PortMap)

        If Not selectedPort Is Nothing Then
            For Each revision As Revision In Device.GetRevisions
                If revision.HasCommandsOfType(selectedPort.IsIRPort(), selectedPort.IsRS232Port() Or selectedPort.IsRS485Port() Or selectedPort.IsEthernetPort()) Then
                    cmbxRevisions.Items.Add(revision)
                End If
            Next
        End If

        If cmbxRevisions.Items.Count > 0 Then
            Dim idx As Integer
            idx = cmbxRevisions.FindStringExact(strSelectedRev)
            ' If the previous revision's text is not found, the last entry is chosen rather than
            ' the first, for example index 2 out of three revisions.
            If idx = -1 Then
                idx = cmbxRevisions.Items.Count - 1
            End If
            cmbxRevisions.Enabled = True
            cmbxRevisions.SelectedIndex = idx
            ' Setting a port default driver needs a full vendor, device and revision choice, so
            ' the button is enabled only when a revision exists.
            btnUpdatePortDefaultDriver.Enabled = True
        Else
            cmbxRevisions.Enabled = False
            RefreshCommands()
            btnUpdatePortDefaultDriver.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' The commands listed depend on the port. An empty port lists none, a relay port gets open and
    ''' close commands, an inner port gets generated commands, and any other port gets the selected
    ''' revision's driver commands of its kind.
    ''' </summary>
    Private Sub RefreshCommands()
        Dim strSelectedCmd As String
        strSelectedCmd = cmbxCommands.Text
        cmbxCommands.Items.Clear()
        Dim selPortMap As PortMap
        selPortMap = CType(cmbxPorts.SelectedItem, PortMap)

        If selPortMap IsNot Nothing AndAlso selPortMap.IsEmptyPort Then
            'Ignore empty ports
        ElseIf selPortMap IsNot Nothing AndAlso selPortMap.IsRelayPort Then
            AddOpenCloseCommands()
        ElseIf selPortMap IsNot Nothing AndAlso selPortMap.IsInnerPort Then
            If currentConfig.deviceProps.Family = DeviceFamilies.RC84 Then
                ' On the RC84 family the inner port also offers four bank-select commands. Bank i
                ' has the bytes 0, 2, 0, i, so bank 3 is 00 02 00 03.
                For i As Integer = 1 To 4
                    Dim cmdSelect As New Command
                    cmdSelect.Description = "Select Bank #" & CStr(i)
                    cmdSelect.Bytes = New Byte() {&H0, &H2, &H0, CByte(i)}
                    cmdSelect.isDriverCommand = True
                    cmbxCommands.Items.Add(cmdSelect)
                Next
            End If
            Dim iButtonCtrl As Integer
            ' deviceButtons is read from position 1, and the button number comes from the
            ' control's DeviceButtonGUI tag. Only buttons in toggle-states mode get entries: one
            ' per macro, with the bytes 0, 1, button-1, macro-1. For example, tag index 3 with two
            ' macros gives 00 01 02 00 and 00 01 02 01.
            For iButtonCtrl = 1 To deviceButtons.Count
                Dim buttonCtrl As Button = CType(deviceButtons.Item(iButtonCtrl), Button)
                Dim visualButtonId As Integer
                visualButtonId = -1

                If buttonCtrl.Tag IsNot Nothing AndAlso TypeOf (buttonCtrl.Tag) Is DeviceButtonGUI Then
                    visualButtonId = CType(buttonCtrl.Tag, DeviceButtonGUI).Index
                End If

                Dim rcButton As RCButton
                rcButton = RCDevice.GetInstance.GetButton(CByte(visualButtonId - 1))

                If rcButton IsNot Nothing AndAlso rcButton.GetMode = ButtonModes.MACRO_TOGGLE_STATES Then
                    For iMacro As Integer = 1 To rcButton.MacrosCount
                        Dim cmdToggle As New Command
                        Dim strLabel As String = rcButton.GetLabel
                        If strLabel <> "" Then
                            strLabel = """" & strLabel.Replace(vbCrLf, "") & """"
                        End If
                        ' The description uses the control's position in the collection, while the
                        ' bytes use the tag index. Line breaks are removed from a label and the
                        ' label is quoted so the entry stays on one line.
                        cmdToggle.Description = "Toggle " & CStr(iButtonCtrl) & "." & CStr(iMacro) & " " & strLabel
                        cmdToggle.Bytes = New Byte() {&H0, &H1, CByte(visualButtonId - 1), CByte(iMacro - 1)}
                        cmdToggle.isDriverCommand = True
                        cmbxCommands.Items.Add(cmdToggle)
                    Next
                End If
            Next
        Else
            If cmbxRevisions.SelectedIndex = -1 Then
                cmbxCommands.Enabled = False
                RefreshCommandBytes()
                Return
            End If

            Dim bIR As Boolean
            Dim bRS232_485_ENET As Boolean
            ' The two flags pick which driver commands are listed. With no port both flags are
            ' False, so nothing is added.
            If selPortMap Is Nothing Then
                bIR = False
                bRS232_485_ENET = False
            ElseIf selPortMap.IsIRPort Then
                bIR = True
                bRS232_485_ENET = False
            Else
                bIR = False
                bRS232_485_ENET = True
            End If

            For Each command As Command In cmbxRevisions.SelectedItem().GetCommands
                command.isDriverCommand = True
                ' In VB, And binds tighter than Or, so this reads as (IR and IR port) or (non-IR
                ' and serial/Ethernet port).
                If command.IsIR And bIR Or Not command.IsIR And bRS232_485_ENET Then
                    cmbxCommands.Items.Add(command)
                End If
            Next

            ' The label turns coral when any of vendor, device or revision differs from the port's
            ' default driver, and green only when all three match.
            If selPortMap.portDefaultDriver.strVendor <> cmbxVendors.Text OrElse _
               selPortMap.portDefaultDriver.strDevice <> cmbxDevices.Text OrElse _
               selPortMap.portDefaultDriver.strRevision <> cmbxRevisions.Text Then
                lblPortDefaultDriver.BackColor = System.Drawing.Color.LightCoral
            Else
                lblPortDefaultDriver.BackColor = System.Drawing.Color.LightGreen
            End If

        End If

        ' When the list is empty there is no selection event, so the byte view must be refreshed
        ' directly, or it would keep showing the previous command's bytes.
        If cmbxCommands.Items.Count > 0 Then
            cmbxCommands.Enabled = True
            Dim idx As Integer
            idx = cmbxCommands.FindStringExact(strSelectedCmd)
            idx = Math.Max(0, idx)
            cmbxCommands.SelectedIndex = idx
        Else
            cmbxCommands.Enabled = False
            RefreshCommandBytes()
        End If

    End Sub

    Private Sub RefreshCommandBytes()
        RefreshCommandBytes(False)
    End Sub

    ''' <summary>
    ''' Shows the current command's bytes as hex, with their count in the label, for example four
    ''' bytes give "Command bytes (4)". IR commands show a placeholder instead. When clear is True,
    ''' the view is empty and the count is 0.
    ''' </summary>
    Private Sub RefreshCommandBytes(ByVal clear As Boolean)
        rchCommandBytes.Clear()
        Dim selPortMap As PortMap
        selPortMap = CType(cmbxPorts.SelectedItem, PortMap)

        Dim cmd As Command
        cmd = GetCurrentCommand()

        If cmd IsNot Nothing AndAlso cmd.IsIR Then
            rchCommandBytes.Text = " <IR Command Data>"
            lblCommandBytes.Text = "Command bytes"
        Else
            Dim bytes() As Byte = Nothing
            Dim iSize As Integer = 0

            bytes = GetCurrentCommandBytes()

            If clear Then
                bytes = Nothing
            End If

            If bytes IsNot Nothing Then
                Dim strBytes As String = BytesVectorToHex(bytes)
                rchCommandBytes.Text = strBytes
                iSize = bytes.Length
            End If

            lblCommandBytes.Text = "Command bytes (" & CStr(iSize) & ")"
        End If
    End Sub

    ''' <summary>
    ''' Each port map is copied before it is shown, so the description and default driver set here
    ''' change only the listed copy and not currentConfig.portMappings.
    ''' </summary>
    Public Sub RefreshPorts()
        cmbxPorts.Items.Clear()

        Dim bIsVP23RC As Boolean = False

        If currentConfig.deviceProps.Type = DeviceTypes.VP23RC Then
            bIsVP23RC = True
        End If

        For Each portName As String In GetPortNamesSorted()
            Dim iPort As Integer
            Dim portMap As PortMap
            iPort = currentConfig.GetPortMapIndex(portName)
            If iPort = -1 Then
                portMap = Nothing
            Else
                portMap = currentConfig.portMappings(iPort)
            End If

            If portMap IsNot Nothing Then
                Dim newPortMap As New PortMap(portMap)
                ' For this device type, the RS485 port is shown as the internal unit, with a fixed
                ' default driver. The revision starts as "A" and is replaced by GetLatestRevision
                ' when a matching vendor and device are found in the catalog.
                If portMap.portName = "RS485" And bIsVP23RC Then
                    newPortMap.portDescription = "VP-23RC (internal)"
                    Dim defaultDriver As New DriverTreeNode
                    defaultDriver.strVendor = "Telvilor"
                    defaultDriver.strDevice = "VP-23RC"
                    defaultDriver.strRevision = "A"
                    For Each vendor As Vendor In Drivers.GetInstance().GetVendors()
                        If vendor.Name = defaultDriver.strVendor Then
                            For Each Device As Device In vendor.GetDevices
                                If Device.Name = defaultDriver.strDevice Then
                                    Dim rev As Revision
                                    rev = Device.GetLatestRevision()
                                    If rev IsNot Nothing Then
                                        defaultDriver.strRevision = rev.Name
                                    End If
                                    Exit For
                                End If
                            Next
                            Exit For
                        End If
                    Next
                    newPortMap.portDefaultDriver = defaultDriver
                Else
                    newPortMap.portDescription = portMap.portDescription
                End If
                ' Ports that IsDevicePortValid rejects are skipped. Selecting index 0 starts the
                ' vendor, device, revision and command refresh for the first port.
                If IsDevicePortValid(currentConfig.deviceProps, portMap) Then cmbxPorts.Items.Add(newPortMap)
            End If
        Next

        If cmbxPorts.Items.Count > 0 Then
            cmbxPorts.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Each handler first refreshes the level below, then copies the editor into editCommand.
    ''' Because a refresh selects an entry and so raises the next handler, this update runs at each
    ''' level, deepest level first.
    ''' </summary>
    Private Sub cmbxVendors_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbxVendors.SelectedIndexChanged
        RefreshDevices()
        UpdateCommandWithParametersQuiet(editCommand)
    End Sub

    Private Sub cmbxDevices_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbxDevices.SelectedIndexChanged
        RefreshRevisions()
        UpdateCommandWithParametersQuiet(editCommand)
    End Sub

    Private Sub cmbxRevisions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbxRevisions.SelectedIndexChanged
        RefreshCommands()
        UpdateCommandWithParametersQuiet(editCommand)
    End Sub

    Private Sub cmbxCmds_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbxCommands.SelectedIndexChanged
        RefreshCommandBytes()
        UpdateCommandWithParametersQuiet(editCommand)
    End Sub

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        If MsgBox("Warning!" & vbNewLine & "You are about to replace all the macro information in the selected button." & vbNewLine & "Are you sure?", _
       MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbNo Then
            Return
        End If

        Dim rcButton As RCButton
        Dim buttonIndex As Integer

        rcButton = RCDevice.GetInstance.GetCurrentButton()
        buttonIndex = RCDevice.GetInstance.GetCurrentButtonIndex()

        ' Reads macros for the current button index, then redraws the command list and mode from
        ' the updated button.
        ReadMacrosFromButton(buttonIndex)

        RefreshCommandsList()

        RefreshButtonMode()
    End Sub 'btnRead_Click

    ''' <summary>
    ''' Reads one macro of a button and stores it in the button's current macro, then applies the
    ''' mode and label from the button header. buttonIndex is 1-based: GetButton takes
    ''' buttonIndex-1, and the device read uses the logical index mapped from the visual one. It
    ''' does nothing when the device is not connected or has no detail.
    ''' </summary>
    Public Sub ReadMacroFromButton(ByVal buttonIndex As Integer, ByVal macroIndex As Integer)
        Dim devProp As DeviceDetail = GetDeviceDetail()

        If Not IsDeviceConnected() Or devProp Is Nothing Then Return

        Dim rcButton As RCButton
        rcButton = RCDevice.GetInstance.GetButton(CByte(buttonIndex - 1))

        If rcButton Is Nothing Then
            Return
        End If

        Dim strButtonText As String
        Dim strFixedLabel As String
        strButtonText = rcButton.GetLabel()
        strFixedLabel = rcButton.GetFixedLabel()
        Dim strLabel As String
        If Not String.IsNullOrEmpty(strFixedLabel) Then
            strLabel = strFixedLabel
        ElseIf Not String.IsNullOrEmpty(strButtonText) Then
            strLabel = strButtonText
        Else
            strLabel = CStr(buttonIndex)
        End If

        Dim logCount As Integer
        logCount = currentConfig.deviceProps.GetIndexLogicalByVisual(buttonIndex)
        Dim commands As List(Of Command)
        commands = RCDevice.GetInstance.ReadMacroFromButton(logCount, macroIndex)

        ' The commands are applied only if the header read succeeds. Otherwise the in-memory
        ' button is left as it was and an error is shown.
        Dim rcButtonConfig As RCButton = RCDevice.GetInstance.ReadButtonHeader(logCount)
        If rcButtonConfig IsNot Nothing Then
            rcButton.GetCurrentMacro.SetCommands(commands)
            SetButtonMode(buttonIndex, rcButtonConfig.GetMode)
            SetButtonLabel(buttonIndex, rcButtonConfig.GetLabel)
            RefreshButtons()
        Else
            MsgBox("Error reading from button!", MsgBoxStyle.Critical)
        End If
    End Sub

    Public Sub ReadMacrosFromButton(ByVal buttonIndex As Integer)
        Dim devProp As DeviceDetail = GetDeviceDetail()

        If Not IsDeviceConnected() Or devProp Is Nothing Then Return

        Dim rcButton As RCButton
        rcButton = RCDevice.GetInstance.GetButton(CByte(buttonIndex - 1))

        If rcButton Is Nothing Then
            Return
        End If

        Dim strButtonText As String
        Dim strFixedLabel As String
        strButtonText = rcButton.GetLabel()
        strFixedLabel = rcButton.GetFixedLabel()
        Dim strLabel As String
        If Not String.IsNullOrEmpty(strFixedLabel) Then
            strLabel = strFixedLabel
        ElseIf Not String.IsNullOrEmpty(strButtonText) Then
            strLabel = strButtonText
        Else
            strLabel = CStr(buttonIndex)
        End If


        Dim logCount As Integer
        logCount = currentConfig.deviceProps.GetIndexLogicalByVisual(buttonIndex)
        Dim commands As List(Of Command)
        ' On the RC84 family, visual button 13 is read as a block. Each macro read returns 15
        ' entries, and entry y becomes the only command of macro x on button 13+y. For example,
        ' x=1 and y=2 fill macro 1 of button 15.
        If currentConfig.deviceProps.Family = DeviceFamilies.RC84 And buttonIndex = 13 Then

            commands = RCDevice.GetInstance.ReadMacroFromButton(logCount, 0)

            Dim rcButtonConfig As RCButton = RCDevice.GetInstance.ReadButtonHeader(logCount)
            If rcButtonConfig IsNot Nothing Then
                rcButton.MacrosCount = rcButtonConfig.MacrosCount
                SetButtonMode(buttonIndex, rcButtonConfig.GetMode)
                SetButtonLabel(buttonIndex, rcButtonConfig.GetLabel)

                ' Reads no more macros than both the header and the local button hold. For
                ' example, a header with 5 macros and a button with 3 reads macros 0 to 2.
                For x As Integer = 0 To Math.Min(rcButtonConfig.MacrosCount - 1, rcButton.GetMacros.Count - 1)
                    commands = RCDevice.GetInstance.ReadMacroFromButton(logCount, x)
                    For y As Integer = 0 To 14
                        Dim cmdList As New List(Of Command)
                        If Not commands(y) Is Nothing Then
                            cmdList.Add(commands(y))
                        End If
                        ' An entry that is Nothing gives an empty command list, so that button's
                        ' macro is cleared rather than keeping old commands.
                        rcButton = RCDevice.GetInstance.GetButton(CByte(buttonIndex - 1 + y))
                        rcButton.GetMacros()(x).SetCommands(cmdList)
                    Next
                Next

                RefreshButtons()
            Else
                MsgBox("Error reading from button!", MsgBoxStyle.Critical)
            End If
        Else

            commands = RCDevice.GetInstance.ReadMacroFromButton(logCount, 0)

            Dim rcButtonConfig As RCButton = RCDevice.GetInstance.ReadButtonHeader(logCount)
            If rcButtonConfig IsNot Nothing Then
                rcButton.GetMacros()(0).SetCommands(commands)
                rcButton.MacrosCount = rcButtonConfig.MacrosCount

                ' The device reports manual toggling as its own mode. It is shown as toggle-states
                ' with AutoToggle False, and every other mode sets AutoToggle True.
                If rcButtonConfig.GetMode = ButtonModes.MACRO_TOGGLE_STATES_MANUAL Then
                    SetButtonMode(buttonIndex, ButtonModes.MACRO_TOGGLE_STATES)
                    rcButton.AutoToggle = False
                Else
                    SetButtonMode(buttonIndex, rcButtonConfig.GetMode)
                    rcButton.AutoToggle = True
                End If
                SetButtonLabel(buttonIndex, rcButtonConfig.GetLabel)
                ' Macro 0 was already read before the header. The loop starts at 1 and is limited
                ' like the block read, by the smaller of the header's and the button's macro
                ' counts.
                For i As Integer = 1 To Math.Min(rcButtonConfig.MacrosCount - 1, rcButton.GetMacros.Count - 1)
                    commands = RCDevice.GetInstance.ReadMacroFromButton(logCount, i)
                    rcButton.GetMacros()(i).SetCommands(commands)
                Next
                RefreshButtons()
            Else
                MsgBox("Error reading from button!", MsgBoxStyle.Critical)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sends one command's assign or erase data to the connected device and returns True only if
    ''' the reply starts with "OK BTN". The indexes are converted with CByte before the Try, so each
    ''' must be 0 to 255.
    ''' </summary>
    Private Function AssignCommandToButton(ByVal cmd As Command, ByVal buttonIndex As Integer, ByVal macroIndex As Integer, ByVal commandIndex As Integer, ByVal isErase As Boolean) As Boolean
        If Not IsDeviceConnected() Then
            Return False
        End If

        Dim logButtonIndex As Integer
        logButtonIndex = buttonIndex

        Dim cmdBytes() As Byte
        cmdBytes = Nothing
        Dim namedResponse() As Byte
        namedResponse = Nothing
        ' Erase data takes only the button and command index. Assign data also takes the macro
        ' index.
        If isErase Then
            cmdBytes = cmd.GetCommDataErase(CByte(logButtonIndex), CByte(commandIndex))
        Else
            cmdBytes = cmd.GetCommDataAssign(CByte(logButtonIndex), _
             CByte(macroIndex), CByte(commandIndex))
        End If

        Try
            Dim ret As Integer = CommSocket.GetInstance().CommunicateWithConnectedDevice(cmdBytes, namedResponse)
            ' A positive result means a reply arrived in namedResponse, which is decoded as ASCII
            ' text. Any other reply is shown to the user and gives False.
            If ret > 0 Then
                Dim strResponse As String
                strResponse = System.Text.Encoding.ASCII.GetString(namedResponse)
                If strResponse.StartsWith("OK BTN") Then
                    StatusStripMain.Refresh()
                Else
                    'Other response from device
                    MsgBox(strResponse)
                    Return False
                End If
            Else
                'No response
                Return False
            End If
        Catch e As ApplicationException
            Console.WriteLine(e.Message)
            Return False
        End Try


        Return True
    End Function

End Class
