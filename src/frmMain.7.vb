Imports MeldaVia.Globals

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' sends da configuration to da telvilor
    ''' </summary>
    ''' <remarks></remarks>
    Public Function AssignMacrosToButton(ByVal buttonIndex As Integer) As Boolean

        If IsDeviceConnected() = False Then
            Return False
        End If

        ' Buttons are numbered from 1 here, but GetButton takes the zero-based position, so button
        ' 1 is GetButton(0).
        If buttonIndex < 1 Or buttonIndex > 48 Then
            Return False
        End If

        Dim rcBtn As RCButton = RCDevice.GetInstance().GetButton(buttonIndex - 1)
        If rcBtn Is Nothing Then
            Return False
        End If

        Dim btnLabel As String
        Dim btnFixedLabel As String
        btnLabel = rcBtn.GetLabel()
        btnFixedLabel = rcBtn.GetFixedLabel()

        Dim btnName As String
        btnName = String.Empty
        If Not String.IsNullOrEmpty(btnFixedLabel) Then
            btnName = btnFixedLabel
        ElseIf Not String.IsNullOrEmpty(btnName) Then
            btnName = btnName
        End If

        Dim result As Boolean
        result = True

        Dim rcMacros As List(Of RCMacro)
        rcMacros = rcBtn.GetMacros()

        Dim nRCMacro As Integer

        ' get macro count, adjust for RC84 device
        nRCMacro = rcBtn.MacrosCount
        ' RC84 buttons above 12 always carry four macros, whatever MacrosCount says. rcMacros must
        ' then hold at least four entries, or the loops below index past its end.
        If currentConfig.deviceProps.Family = DeviceFamilies.RC84 And buttonIndex > 12 Then
            nRCMacro = 4
        End If

        ' first loop validates commands for all macros
        Dim nMacroIndex As Integer
        ' Every macro is validated before anything is sent, so a bad command anywhere keeps the
        ' whole button from being written. Exit For leaves only the inner loop, so later macros
        ' are still checked and may show their own error boxes.
        For nMacroIndex = 0 To nRCMacro - 1

            ' local device button commands list
            Dim buttonCommands As List(Of Command)
            buttonCommands = rcMacros(nMacroIndex).GetCommands()

            Dim nCmdIndex As Integer
            For nCmdIndex = 0 To buttonCommands.Count - 1
                If ValidateCommand(nCmdIndex, buttonCommands(nCmdIndex)) = False Then
                    result = False
                    Exit For
                End If
            Next nCmdIndex

        Next nMacroIndex

        'logical visual indexes conversion
        Dim visualButtonIndex, visualCommandIndex As Integer

        ' assign commands
        If result = True Then

            ' button header for supported device types
            If currentConfig.deviceProps.Family = DeviceFamilies.RC84 And buttonIndex > 12 Then
                ' The four RC84 macro buttons get their headers only when button 13 is assigned.
                ' Pass i maps macro i to logical button 13 + i. Calls for buttons 14 to 16 send no
                ' header.
                If buttonIndex = 13 Then
                    ' devices with multiple macros
                    For i As Integer = 0 To 3
                        VisualIndexToLogicalIndex(buttonIndex, i, 0, visualButtonIndex, visualCommandIndex)
                        ' And does not short-circuit, so all four headers are still sent after one
                        ' fails. The result ends False if any of them failed.
                        result = result And CommSocket.GetInstance().CommSetButtonHeader(Nothing, visualButtonIndex, rcBtn.GetLabel(), 1, rcBtn.MacrosCount)
                    Next i
                End If
            Else
                VisualIndexToLogicalIndex(buttonIndex, 0, 0, visualButtonIndex, visualCommandIndex)

                ' just one header
                Dim nButtonMode As Byte
                ' A toggle-states button without auto toggle is sent as
                ' MACRO_TOGGLE_STATES_MANUAL. Every other mode goes out unchanged. IIf evaluates
                ' both branches, and its Object result is narrowed to Byte.
                nButtonMode = IIf(rcBtn.GetMode = ButtonModes.MACRO_TOGGLE_STATES And Not rcBtn.AutoToggle, ButtonModes.MACRO_TOGGLE_STATES_MANUAL, rcBtn.GetMode)
                result = CommSocket.GetInstance().CommSetButtonHeader(Nothing, visualButtonIndex, rcBtn.GetLabel(), nButtonMode, rcBtn.MacrosCount)
            End If

            ' loop over all macros
            If (result = True) Then

                For nMacroIndex = 0 To nRCMacro - 1

                    ' local device button commands list
                    Dim buttonCommands As List(Of Command)
                    buttonCommands = rcMacros(nMacroIndex).GetCommands()

                    Dim nCmdIndex As Integer
                    For nCmdIndex = 0 To buttonCommands.Count - 1

                        Dim cmd As Command = buttonCommands(nCmdIndex)

                        ' special handling for RC84
                        Dim hasMultipleMacros As Boolean
                        If currentConfig.deviceProps.Family = DeviceFamilies.RC84 And buttonIndex > 12 Then
                            'assign button macros individually for buttons 13 - 16
                            'logical visual indexes conversion
                            VisualIndexToLogicalIndex(buttonIndex, nMacroIndex, 0, visualButtonIndex, visualCommandIndex)

                            ' For these buttons only the first command of each macro is sent. It
                            ' lands in the slot given by the visual button, not by nCmdIndex.
                            cmd = buttonCommands(0)
                            hasMultipleMacros = False
                        Else
                            'assign button commands in parallel for buttons 1 - 12
                            'logical visual indexes conversion
                            VisualIndexToLogicalIndex(buttonIndex, nMacroIndex, nCmdIndex, visualButtonIndex, visualCommandIndex)
                            hasMultipleMacros = False
                        End If

                        Dim nButtonMode As Byte
                        nButtonMode = IIf(nMacroIndex = 0, rcBtn.GetMode, 1)
                        ' Device command slots are numbered from 1, hence visualCommandIndex + 1.
                        If Not AssignCommandToButton(cmd, visualButtonIndex, nMacroIndex, visualCommandIndex + 1, hasMultipleMacros) Then
                            result = False
                            Exit For
                        End If

                        ' Forces the status strip to repaint between commands while the upload
                        ' runs.
                        StatusStripMain.Refresh()

                    Next nCmdIndex

                Next nMacroIndex

            End If
        End If

        Return result

    End Function

    ''' <summary>
    ''' sends a special macro to da telvilor
    ''' </summary>
    ''' <remarks></remarks>
    Public Function AssignSpecialMacro(ByVal macroIndex As Integer) As Boolean

        If IsDeviceConnected() = False Then
            Return False
        End If

        ' input validation
        If macroIndex >= RCDevice.GetInstance().SpecialMacros.Count Then
            Return False
        End If

        Dim specialMacro As RCMacro
        specialMacro = RCDevice.GetInstance().SpecialMacros(macroIndex)
        If specialMacro Is Nothing Then
            Return False
        End If

        Dim result As Boolean
        result = True

        ' local device macro commands list
        Dim commands As List(Of Command)
        commands = specialMacro.GetCommands()

        ' first validate macro commands
        Dim nCmdIndex As Integer
        For nCmdIndex = 0 To commands.Count - 1
            ' validate macro command
            If Not ValidateCommand(nCmdIndex, commands(nCmdIndex)) Then
                result = False
                Exit For
            End If
        Next nCmdIndex

        Dim macroButtonIndex As Integer
        ' Special macros occupy device button numbers from 41 upward: index 0 is 41, index 3 is
        ' 44.
        macroButtonIndex = 41 + macroIndex

        ' actual commands count
        Dim nCommandsCount As Integer
        ' The header carries 1 when the macro has any command and 0 when it has none, not the
        ' actual number of commands.
        nCommandsCount = IIf(commands.Count = 0, 0, 1)

        If result Then
            ' Unlike button headers, this header also carries the macro's event type, inactivity
            ' timeout, digital event and digital trigger timeout.
            result = CommSocket.GetInstance().CommSetButtonHeader(Nothing, macroButtonIndex, specialMacro.UserDescription, 1, nCommandsCount, _
                                             specialMacro.Type, specialMacro.InactivityTimeout, specialMacro.DigitalEvent, specialMacro.DigitalTriggerTimeout)
        End If

        ' loop over all commands
        If result Then
            commands = specialMacro.GetCommands
            For nCmdIndex = 0 To commands.Count - 1
                Dim cmd As Command
                cmd = commands(nCmdIndex)

                ' Special macros always use macro slot 0, with command slots numbered from 1.
                If Not AssignCommandToButton(cmd, macroButtonIndex, 0, nCmdIndex + 1, False) Then
                    result = False
                    Exit For
                End If

            Next nCmdIndex
        End If

        Return result

    End Function

    ''' <summary>
    ''' convert visual to logical (as in the device command set) indexes
    ''' buttonIndex - if visual index and logical index are different,
    '''                     convert returned value to the logical index accordingly
    ''' macroIndex - the same
    ''' commandIndex - the same
    ''' </summary>
    ''' <param name="visualButtonIndex"></param>
    ''' <param name="visualMacroIndex"></param>
    ''' <param name="visualCommandIndex"></param>
    ''' <param name="logicalButtonIndex"></param>
    ''' <param name="logicalCommandIndex"></param>
    ''' <remarks></remarks>
    Public Sub VisualIndexToLogicalIndex(ByVal visualButtonIndex As Integer, _
                                         ByVal visualMacroIndex As Integer, _
                                         ByVal visualCommandIndex As Integer, _
                                         ByRef logicalButtonIndex As Integer, _
                                         ByRef logicalCommandIndex As Integer)

        If currentConfig.deviceProps.Family = DeviceFamilies.RC84 And visualButtonIndex > 12 Then

            Dim nLastGroupedIndex As Integer
            nLastGroupedIndex = 12

            ' number of visible individual buttons (labels) in the device array
            nLastGroupedIndex = 12

            ' For RC84 buttons above 12 the axes are swapped: the macro picks the logical button
            ' and the visual button picks the command slot. Example: visual button 15 with macro 2
            ' gives logical button 15 (12 + 2 + 1) and command index 2 (15 - 12 - 1). The
            ' visualCommandIndex argument is not used on this path.
            logicalButtonIndex = nLastGroupedIndex + visualMacroIndex + 1
            logicalCommandIndex = visualButtonIndex - nLastGroupedIndex - 1

        ElseIf currentConfig.deviceProps.Family = DeviceFamilies.VP23RC Then

            ' VP20-VP23 buttons have custom non-flat visual indexes
            If visualButtonIndex >= 17 And visualButtonIndex <= 20 Then
                ' move buttons 17-20 logical indexes to ones desired by client
                logicalButtonIndex = visualButtonIndex + 4
            ElseIf visualButtonIndex >= 21 And visualButtonIndex <= 24 Then
                ' move buttons 21-24 logical indexes to ones desired by client
                logicalButtonIndex = visualButtonIndex - 4
            Else
                ' default: visual and logical indexes are equal
                logicalButtonIndex = visualButtonIndex
            End If
            logicalCommandIndex = visualCommandIndex

        Else
            ' default: visual and logical indexes are equal
            logicalButtonIndex = visualButtonIndex
            logicalCommandIndex = visualCommandIndex
        End If

    End Sub

    ''' <summary>
    ''' validates da command and does some processing on it
    ''' </summary>
    ''' <param name="index"></param>
    ''' <param name="cmd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ValidateCommand(ByVal index As Integer, _
                                     ByVal cmd As Command) As Boolean

        ' build da command and calculate its length
        Dim cmdBytes() As Byte = Nothing
        Dim cmdLen As Integer = 0

        ' build da command response and calculate its length
        Dim responseBytes() As Byte = Nothing
        Dim responseLen As Integer = 0

        cmd.GetBytes(cmdBytes)
        responseBytes = cmd.GetResponseBytes()
        If cmd.GetIsIRPort() Then
            ' Responses of IR-port commands are not counted toward the size limit.
            responseBytes = Nothing
        End If

        If Not (cmdBytes Is Nothing) Then cmdLen = cmdBytes.Length
        If Not (responseBytes Is Nothing) Then responseLen = responseBytes.Length

        ' error if bytes exceed the limit
        If (cmdLen + responseLen) > 324 Then

            ' The message shows the command's 1-based position within its macro.
            MsgBox("Error: invalid command (" & index + 1 & ")" & vbCrLf & vbCrLf & "command string + response string > " & 324 & " bytes", MsgBoxStyle.Critical)
            Return False

        End If

        ' validating port
        Dim bPortMapped As Boolean
        bPortMapped = False

        Dim port As String
        port = ""

        Dim portID As Integer
        ' The port is stored as a number and turned into its Ports enum name. That name must match
        ' the portName of an entry in cmbxPorts. So the combo box has to hold the current device's
        ' ports before validation, and every item in it must be a PortMap.
        If Integer.TryParse(cmd.GetPort, portID) Then
            port = System.Enum.GetName(GetType(Ports), portID)
        End If

        ' search for port within device's ports collection
        For i As Integer = 0 To Me.cmbxPorts.Items.Count - 1
            If (DirectCast(cmbxPorts.Items(i), PortMap).portName = port) Then
                bPortMapped = True
                Exit For
            End If
        Next

        If Not bPortMapped Then

            MsgBox("Error: invalid command (" & index + 1 & ")" & vbCrLf & vbCrLf & "illegal port (" & port & ")", MsgBoxStyle.Critical)
            Return False

        End If

        Return True
    End Function

    ''' <summary>
    ''' writes da current configuration to the telvilor
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ApplyConfiguration()

        ' deactivate control buttons, since have no idea whether buttons still around with physical device
        DeactivateDeviceButton()

        'assign macros to buttons
        If ConfigurationTransferDlg.ShowDialog(ConfigurationTransferDlg.TransferActions.ACTION_UPLOAD) = DialogResult.OK Then
        End If

        ' refresh button ports
        RefreshPorts()

    End Sub

    ''' <summary>
    ''' returns ary of all device's button indexes for looping
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetButtonIDs() As Integer()

        ' Starts as an empty array and grows by one element per ID. The result is always 1..n in
        ' order: 13 IDs for RC84, 24 for VP23RC, 8 for every other family.
        Dim result(-1) As Integer

        If (currentConfig.deviceProps.Family = DeviceFamilies.RC84) Then
            For i As Integer = 1 To 13
                ReDim Preserve result(i - 1)
                result(i - 1) = i
            Next
        ElseIf (currentConfig.deviceProps.Family = DeviceFamilies.VP23RC) Then
            For i As Integer = 1 To 24
                ReDim Preserve result(i - 1)
                result(i - 1) = i
            Next
        Else
            For i As Integer = 1 To 8
                ReDim Preserve result(i - 1)
                result(i - 1) = i
            Next
        End If
        Return result

    End Function

    ''' <summary>
    ''' reads da configuration from da telvilor
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReadConfiguration()

        ' deactivate control buttons, since have no idea whether buttons still around with physical device
        DeactivateDeviceButton()

        ' read config
        If ConfigurationTransferDlg.ShowDialog(ConfigurationTransferDlg.TransferActions.ACTION_DOWNLOAD) = DialogResult.OK Then
        End If

        ' refresh disaply
        tblDevice.Refresh()

        ' deactivate control buttons, since have no idea whether buttons still around with physical device
        DeactivateDeviceButton()

        ' refresh buttons ports
        RefreshPorts()

    End Sub

    Private Sub btnAssign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssign.Click

        ' sends da commands to da telvilor
        ApplyConfiguration()

    End Sub

#Region " Device GUI Management Code "

    ''' <summary>
    ''' refresh any required device GUI elements
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshButtons()

        Dim currentButtonIndex As Integer
        currentButtonIndex = RCDevice.GetInstance().GetCurrentButtonIndex()

        Dim currentMacroIndex As Integer
        ' Group 1's macro index selects which of the four RC84 banks is shown. Buttons 9 to 12
        ' select banks 0 to 3.
        currentMacroIndex = RCDevice.GetInstance().GetGroupMacroIndex(1)

        Dim btn As Button = Nothing

        Dim rcBtn As RCButton = Nothing

        ' set button color for current button
        For nIndex As Integer = 1 To deviceButtons.Count
            btn = DirectCast(deviceButtons(nIndex), Button)
            Dim nButtonIndex As Integer = -1

            If (Not btn.Tag Is Nothing) AndAlso (TypeOf (btn.Tag) Is DeviceButtonGUI) Then
                nButtonIndex = DirectCast(btn.Tag, DeviceButtonGUI).Index
            End If

            rcBtn = RCDevice.GetInstance().GetButton(nButtonIndex - 1)

            If nButtonIndex = currentButtonIndex Then
                btn.BackColor = Color.FromArgb(96, 240, 96)
            ElseIf (currentConfig.deviceProps.Family = DeviceFamilies.RC84) And (nButtonIndex >= 9) And (nButtonIndex <= 12) And (currentMacroIndex = nButtonIndex - 9) Then
                btn.BackColor = Color.FromArgb(96, 96, 240)
            Else
                btn.BackColor = Color.FromName("ButtonFace")
            End If

            If Not rcBtn Is Nothing Then
                Dim lbl As New LabelForButton
                If btn.Controls.Count > 0 Then
                    lbl = DirectCast(btn.Controls(0), LabelForButton)
                End If

                Dim btnName As String
                ' Any button that has a device button here must carry a DeviceButtonGUI tag, or
                ' this cast throws.
                btnName = DirectCast(btn.Tag, DeviceButtonGUI).Caption

                Dim btnIndex As String
                ' The fallback caption is the button's 1-based position in deviceButtons, not its
                ' tag index.
                btnIndex = nIndex

                ' Caption precedence: the GUI caption first, then the stored label, then the
                ' position number.
                If String.IsNullOrEmpty(btnName) Then
                    btnName = IIf(String.IsNullOrEmpty(rcBtn.GetLabel), btnIndex, rcBtn.GetLabel())
                End If

                lbl.Text = btnName

                Dim hasActiveCommands As Boolean
                If (currentConfig.deviceProps.Family = DeviceFamilies.RC84) And (nButtonIndex >= 13) Then
                    ' RC84 buttons from 13 on report commands only for the bank currently shown,
                    ' not across all their macros.
                    hasActiveCommands = (rcBtn.GetMacro(currentMacroIndex).GetCommands.Count > 0)
                Else
                    hasActiveCommands = rcBtn.HasActiveCommands
                End If

                ' Style precedence: selected, then disabled, then empty, then having commands.
                If (nButtonIndex = currentButtonIndex) Then
                    lbl.ForeColor = Color.FromArgb(192, 0, 192)
                    btn.FlatAppearance.BorderColor = Color.FromArgb(96, 192, 96)
                    btn.FlatAppearance.BorderSize = 3
                ElseIf (rcBtn.GetMode = ButtonModes.DISABLED) Then
                    lbl.ForeColor = Color.FromArgb(128, 128, 128)
                    btn.FlatAppearance.BorderColor = Color.FromArgb(32, 32, 32)
                    btn.FlatAppearance.BorderSize = 3
                ElseIf Not hasActiveCommands Then
                    lbl.ForeColor = Color.Black
                    btn.FlatAppearance.BorderColor = Color.FromArgb(128, 128, 128)
                    btn.FlatAppearance.BorderSize = 2
                Else
                    lbl.ForeColor = Color.FromArgb(0, 0, 192)
                    btn.FlatAppearance.BorderColor = Color.FromArgb(112, 112, 255)
                    btn.FlatAppearance.BorderSize = 3
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' called at button selection to refresh the button mode is related to
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshButtonMode()

        Dim currentButtonIndex As Integer
        currentButtonIndex = RCDevice.GetInstance().GetCurrentButtonIndex()

        ' get current button
        Dim currentButton As RCButton
        currentButton = RCDevice.GetInstance().GetCurrentButton()

        ' validate button selected
        If currentButton Is Nothing Then
            Exit Sub
        End If

        ' get macro index for current button
        Dim nMacroIndex As Integer
        nMacroIndex = currentButton.GetCurrentMacroIndex()

        ' update the UI
        cmbxButtonMode.Items.Clear()
        ' The modes offered depend on family and button. RC84 buttons 9-12 get on-release or
        ' disabled, and RC84 buttons above 12 get on-release only. VP23RC buttons above 8 get
        ' on-release or disabled. Everything else gets the full set.
        If (currentConfig.deviceProps.Family = DeviceFamilies.RC84) And (currentButtonIndex > 8) Then
            cmbxButtonMode.Items.Add(New ButtonModeOption(ButtonModes.MACRO_ON_RELEASE))
            If currentButtonIndex <= 12 Then
                cmbxButtonMode.Items.Add(New ButtonModeOption(ButtonModes.DISABLED))
            End If
        ElseIf (currentConfig.deviceProps.Family = DeviceFamilies.VP23RC) And (currentButtonIndex > 8) Then
            cmbxButtonMode.Items.Add(New ButtonModeOption(ButtonModes.MACRO_ON_RELEASE))
            cmbxButtonMode.Items.Add(New ButtonModeOption(ButtonModes.DISABLED))
        Else
            cmbxButtonMode.Items.Add(New ButtonModeOption(ButtonModes.MACRO_ON_RELEASE))
            cmbxButtonMode.Items.Add(New ButtonModeOption(ButtonModes.MACRO_ON_HOLD))
            cmbxButtonMode.Items.Add(New ButtonModeOption(ButtonModes.MACRO_HOLD_AND_WAIT))
            cmbxButtonMode.Items.Add(New ButtonModeOption(ButtonModes.MACRO_TOGGLE_STATES))
            cmbxButtonMode.Items.Add(New ButtonModeOption(ButtonModes.MACRO_TOGGLE_PRESS_RELEASE))
            cmbxButtonMode.Items.Add(New ButtonModeOption(ButtonModes.DISABLED))
        End If
        cmbxButtonMode.Enabled = True

        Dim mode As ButtonModes
        mode = currentButton.GetMode()

        ' Stays -1 when the stored mode is not in the list, which triggers the fallback below.
        cmbxButtonMode.SelectedIndex = -1

        Dim o As ButtonModeOption
        For Each o In cmbxButtonMode.Items
            If (o.Mode = mode) Then
                cmbxButtonMode.SelectedIndex = cmbxButtonMode.Items.IndexOf(o)
                Exit For
            End If
        Next

        ' seems mode is no longer supported for current device
        If cmbxButtonMode.SelectedIndex = -1 Then

            ' autocorrect device mode for decent default
            currentButton.SetMode(ButtonModes.MACRO_ON_RELEASE)

            ' The fallback is written to the button itself, so a stored mode not offered here is
            ' lost as soon as the button is shown.
            mode = currentButton.GetMode()

            Dim item As ButtonModeOption
            For Each item In cmbxButtonMode.Items
                If (item.Mode = mode) Then
                    cmbxButtonMode.SelectedIndex = cmbxButtonMode.Items.IndexOf(item)
                    Exit For
                End If
            Next

            ' execute manually
            cmbxButtonMode_SelectedIndexChanged(Nothing, Nothing)
        End If

        ' refresh auto toggle checkbox
        chkAutoToggle.Checked = currentButton.AutoToggle

        Dim rbnToggle As RadioButton
        rbnToggle = Nothing
        ' Macro indexes 0-3 map to rbnToggle1-4, and any other index selects no radio button. A
        ' hidden radio button is left unchecked, and the macro index is then not re-stored.
        If nMacroIndex = 0 Then
            rbnToggle = rbnToggle1
        ElseIf nMacroIndex = 1 Then
            rbnToggle = rbnToggle2
        ElseIf nMacroIndex = 2 Then
            rbnToggle = rbnToggle3
        ElseIf nMacroIndex = 3 Then
            rbnToggle = rbnToggle4
        End If

        If (Not rbnToggle Is Nothing) AndAlso rbnToggle.Visible Then
            rbnToggle.Checked = True
            currentButton.SetCurrentMacroIndex(nMacroIndex)
        End If

    End Sub

    ''' <summary>
    ''' toggle single button - query dialectic current state
    ''' </summary>
    ''' <param name="index"></param>
    ''' <remarks></remarks>
    Private Sub ActivateDeviceButton(ByVal index As Integer)

        'set current button index
        RCDevice.GetInstance().SetCurrentButton(index)

        ' refresh buttons GUI
        RefreshButtons()

        ' attempt to activate mode controls
        pnlMacroPane.Enabled = True
        pnlButtonProps.Enabled = True
        pnlButtonProps.Visible = True

        ' refresh button mode, which will in turn refresh the macro display
        RefreshButtonMode()

        ' refresh the current button label
        RefreshButtonLabel()

    End Sub

    ''' <summary>
    ''' updates the button label GUI
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshButtonLabel()

        ' get current button
        Dim currentButton As RCButton
        currentButton = RCDevice.GetInstance().GetCurrentButton()

        If currentButton Is Nothing Then
            lblButtonName.Text = String.Empty
            lblMacro.Text = "Macro"
            txtButtonLabel.Enabled = False
            txtButtonLabel.Clear()
        Else

            Dim index As Integer
            index = currentButton.VisualIndex

            Dim btnLabel As String
            btnLabel = currentButton.GetLabel

            Dim btnFixedLabel As String
            btnFixedLabel = currentButton.GetFixedLabel

            Dim btn As System.Windows.Forms.Button
            For Each btn In deviceButtons
                ' The GUI caption of the matching button overrides the stored fixed label.
                ' Matching compares VisualIndex with the tag's Index, and every item in
                ' deviceButtons must be a Button with a DeviceButtonGUI tag.
                If DirectCast(btn.Tag, DeviceButtonGUI).Index = index Then
                    btnFixedLabel = DirectCast(btn.Tag, DeviceButtonGUI).Caption
                    Exit For
                End If
            Next

            ' device button has no embedded label
            If String.IsNullOrEmpty(btnFixedLabel) Then

                lblButtonName.Text = btnLabel
                lblMacro.Text = "Button Macro"
                txtButtonLabel.Enabled = True
                txtButtonLabel.Text = btnLabel

            Else

                lblButtonName.Text = btnFixedLabel
                lblMacro.Text = "Button Macro"
                txtButtonLabel.Enabled = False
                txtButtonLabel.Clear()

            End If

        End If

    End Sub

    ''' <summary>
    ''' select special macro as current
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ActivateDeviceSpecialMacro()

        ' get current macro
        Dim macro As RCMacro

        If treeSpecialMacros.SelectedNode Is Nothing Then Exit Sub

        macro = CType(treeSpecialMacros.SelectedNode.Tag, RCMacro)
        If macro Is Nothing Then
            Exit Sub
        End If

        ' show macro editor pane
        pnlMacroPane.Enabled = True

        ' present the special macro name 
        lblMacro.Text = "Event Macro - " & macro.Name

        ' refresh list of commands to show current macro
        RefreshCommandsList()

    End Sub

    ''' <summary>
    ''' deselect current device button
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DeactivateDeviceButton()

        ' set current button index
        RCDevice.GetInstance().SetCurrentButton(0)

        ' refresh buttons GUI
        RefreshButtons()

        ' clear and disassociate commands with current activated button
        lstCommands.Items.Clear()
        ' The handler is called directly with Nothing for both sender and event args, so it must
        ' accept them.
        lstCommands_SelectedIndexChanged(Nothing, Nothing)

        ClearAllParameters()

        ' attempt to disable mode controls
        pnlMacroPane.Enabled = False
        pnlButtonProps.Enabled = False
        pnlButtonProps.Visible = False

        ' update label info
        lblMacro.Text = "Macro"
        lblButtonName.Text = ""
        txtButtonLabel.Clear()

        ' deselect mode combobox
        cmbxButtonMode.SelectedIndex = -1

    End Sub

    ''' <summary>
    ''' toggle between active and inactive current device button
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ToggleButton(ByRef buttonRef As Object)

        ' A Button without a tag is ignored. Index is an Integer, so the call below resolves to
        ' the other overload.
        If TypeOf (buttonRef) Is Button AndAlso DirectCast(buttonRef, Button).Tag IsNot Nothing Then
            Dim aDeviceButtonGUI As DeviceButtonGUI
            aDeviceButtonGUI = DirectCast(DirectCast(buttonRef, Button).Tag, DeviceButtonGUI)

            ToggleButton(aDeviceButtonGUI.Index)

        End If

    End Sub

    ''' <summary>
    ''' toggles button at index
    ''' </summary>
    ''' <param name="buttonIndex"></param>
    ''' <remarks></remarks>
    Private Sub ToggleButton(ByVal buttonIndex As Integer)

        Dim buttonID As Integer
        buttonID = buttonIndex
        ' Clicking the selected button again deselects it. Any other button becomes selected, with
        ' its first command selected and focused.
        If buttonID = RCDevice.GetInstance().GetCurrentButtonIndex() Then

            DeactivateDeviceButton()
            pnlDevice.Focus()

        Else

            ActivateDeviceButton(buttonID)

            If lstCommands.Items.Count > 0 Then
                lstCommands.SelectedIndex = 0
                lstCommands.Focus()
            End If

        End If

    End Sub

    ''' <summary>
    ''' handles button click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub HandleButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)

        ' error - not a button, exit
        If Not (TypeOf (sender) Is Button) Then
            Exit Sub
        End If

        ' get clicked button's index
        Dim buttonID As Integer
        ' The tag is cast before any check, so every clicked Button must carry a DeviceButtonGUI
        ' tag.
        buttonID = DirectCast(DirectCast(sender, Button).Tag, DeviceButtonGUI).Index

        ' select the macro based on a button click - explicit behavior ok on the RC84
        If (currentConfig.deviceProps.Family = DeviceFamilies.RC84 And buttonID >= 9 And buttonID <= 12) Then
            ' Clicking RC84 buttons 9-12 switches group 1 to bank 0-3 before toggling. For
            ' example, button 10 makes bank 1 current on every button of the group.
            RCDevice.GetInstance().SetGroupMacroIndex(1, buttonID - 9) ' temp solution to show macros as bank switching
            SetButtonsMacroIndex(1, buttonID - 9)
        End If

        ' select (toggle) button
        ToggleButton(sender)
    End Sub

    Private Sub HandleButtonEnter(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Compares the exact type name, so a control derived from Button is ignored.
        If (sender.GetType.Name <> "Button") Then
            Exit Sub
        End If

        ' skip active button
        Dim index As Integer
        index = GetButtonIndexByControl(sender)

        If index = RCDevice.GetInstance().GetCurrentButtonIndex() Then
            Exit Sub
        End If

        ' get button for entered control
        Dim btn As System.Windows.Forms.Button
        btn = DirectCast(sender, Button)

        ' set color
        btn.BackColor = Color.FromArgb(184, 232, 184)

    End Sub

    Private Sub HandleButtonLeave(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Same exact-name check as on enter, so derived buttons keep their color.
        If (sender.GetType.Name <> "Button") Then
            Exit Sub
        End If

        ' skip active button
        Dim index As Integer
        index = GetButtonIndexByControl(sender)

        If index = RCDevice.GetInstance().GetCurrentButtonIndex() Then
            Exit Sub
        End If

        ' get button for left control
        Dim btn As System.Windows.Forms.Button
        btn = DirectCast(sender, Button)

        ' set color
        btn.BackColor = Color.FromName("ButtonFace")

    End Sub

    ''' <summary>
    ''' set the current macro index to all buttons of the given group
    ''' </summary>
    ''' <param name="groupID">group identifier</param>
    ''' <remarks></remarks>
    Private Sub SetButtonsMacroIndex(ByVal groupID As Integer, ByVal macroIndex As Integer)

        ' enum all group device buttons
        Dim buttons() As RCButton
        buttons = RCDevice.GetInstance().GetButtonsByGroupID(groupID)

        Dim nButtonIndex As Integer
        nButtonIndex = 0

        Dim rcBtn As RCButton

        ' set macro index
        While nButtonIndex < buttons.Length
            rcBtn = buttons(nButtonIndex)
            rcBtn.SetCurrentMacroIndex(macroIndex)

            nButtonIndex += 1
        End While

        ' refresh button GUI
        RefreshButtons()

    End Sub

    Private Sub HandleLabelClick(ByVal sender As Object, ByVal e As System.EventArgs)

        ' error - not a label, exit
        If Not (sender.GetType.Name = "Label") Then
            Exit Sub
        End If
        ' Only an exact MouseEventArgs passes; derived event argument types are rejected.
        If Not (e.GetType().ToString() = "System.Windows.Forms.MouseEventArgs") Then
            Exit Sub
        End If

        ' only handle left click
        Dim mea As MouseEventArgs
        mea = DirectCast(e, MouseEventArgs)
        If Not (mea.Button = Windows.Forms.MouseButtons.Left) Then
            Exit Sub
        End If

        ' update button name caption
        Dim index As Byte
        ' The label's Tag must convert to a Byte (0-255), or this line throws.
        index = CType(sender, Label).Tag

        ' display name change dialog
        InputDeviceButtonNameDlg.txtButtonName.Text = DirectCast(sender, Label).Text
        InputDeviceButtonNameDlg.txtButtonName.SelectAll()

        ' Places the rename dialog 20 pixels below the mouse pointer.
        InputDeviceButtonNameDlg.Top = Control.MousePosition.Y + 20
        InputDeviceButtonNameDlg.Left = Control.MousePosition.X

        Dim newLabel As String

        If InputDeviceButtonNameDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            newLabel = InputDeviceButtonNameDlg.txtButtonName.Text

            ' set the label for the current button
            SetButtonLabel(index, newLabel)
        End If
    End Sub

    Private Sub HandleLabelEnter(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not (sender.GetType.Name = "Label") Then
            Exit Sub
        End If

        Dim lbl As System.Windows.Forms.Label
        lbl = DirectCast(sender, Windows.Forms.Label)

        ' set color
        lbl.BackColor = Color.FromArgb(144, 192, 144)

    End Sub

    Private Sub HandleLabelLeave(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not (sender.GetType.Name = "Label") Then
            Exit Sub
        End If

        Dim lbl As System.Windows.Forms.Label
        lbl = DirectCast(sender, Windows.Forms.Label)

        ' set color
        lbl.BackColor = Color.FromArgb(144, 144, 144)

    End Sub

    ''' <summary>
    ''' returns the active RComm macro
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetActiveMacro() As RCMacro

        ' get current device button as the macro
        If tabsDevice.SelectedTab.Name = tabDeviceFrontPanel.Name Then

            ' RC device
            ' get current button
            Dim btn As RCButton
            btn = RCDevice.GetInstance().GetCurrentButton()

            If btn Is Nothing Then
                Return Nothing
            End If

            Return btn.GetCurrentMacro()

        ElseIf tabsDevice.SelectedTab.Name = tabDeviceSpecialMacros.Name Then

            ' SpecialMacros
            ' get current macro from selected node
            If treeSpecialMacros.SelectedNode Is Nothing Then Return Nothing

            ' The node tag is converted implicitly, so it must be an RCMacro or Nothing.
            Dim macro As RCMacro = treeSpecialMacros.SelectedNode.Tag

            If macro Is Nothing Then
                Return Nothing
            End If

            Return macro

        Else
            ' Any tab other than the front panel and the special macros tab yields no active
            ' macro.
            Return Nothing

        End If

    End Function

#End Region

End Class
