' Handles the main form's menu commands and the editor controls for the selected device button,
' its macros, its commands and its special macros. Edits flow from text boxes, combo boxes and
' radio buttons into the current command through UpdateCommandWithParametersQuiet(editCommand), or
' into the current RCButton and RCMacro objects reached through RCDevice.GetInstance. The
' form-level fields displayResponseAs and doApplyButtonMacroIndex are shared state: the first
' picks how byte responses are shown, and the second decides whether a macro-index change also
' rebuilds the command list. Device operations (lock, unlock, read, write, applet upgrade) check
' the connection before acting.
Imports System.Text

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a label with a fixed 30 by 9 pixel size, white 6-point text centred at the top.
    ''' AutoSize is off, so text wider than 30 pixels is clipped rather than growing the label. The
    ''' caller sets its position and parent.
    ''' </summary>
    Private Function GenerateFixedSmallLabel(ByVal text As String) As Label
        Dim label As New Label
        label.ForeColor = Color.White
        label.AutoSize = False
        label.Height = 9
        label.Width = 30
        label.TextAlign = ContentAlignment.TopCenter
        label.Font = New Font(FontFamily.GenericSansSerif, 6, FontStyle.Regular)
        label.Anchor = AnchorStyles.Top
        label.Text = text
        Return label
    End Function

    ''' <summary>
    ''' GetDeviceDetail must return a value before the lock is attempted; a Nothing result gives the
    ''' same error box as a failed LockDevice call.
    ''' </summary>
    Private Sub LockPanelToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LockPanelToolStripMenuItem.Click
        Dim deviceBaseConfig As Globals.DeviceDetail = GetDeviceDetail()
        If deviceBaseConfig Is Nothing Then
            MsgBox("Lock Error", MsgBoxStyle.Critical)
        Else
            If RCDevice.GetInstance.LockDevice() Then
                MsgBox("Device Panel: LOCKED", MsgBoxStyle.Information)
            Else
                MsgBox("Lock Error", MsgBoxStyle.Critical)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as locking. A missing device detail and a False result from UnlockDevice both give
    ''' the same error message.
    ''' </summary>
    Private Sub UnlockPanelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnlockPanelToolStripMenuItem.Click
        Dim deviceBaseConfig As Globals.DeviceDetail = GetDeviceDetail()
        If deviceBaseConfig Is Nothing Then
            MsgBox("Unlock Error", MsgBoxStyle.Critical)
        Else
            If RCDevice.GetInstance.UnlockDevice() Then
                MsgBox("Device Panel: UNLOCKED", MsgBoxStyle.Information)
            Else
                MsgBox("Unlock Error", MsgBoxStyle.Critical)
            End If
        End If
    End Sub

    Private Sub SetMACToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetMACToolStripMenuItem.Click
        ShowAdvancedDeviceDetails()
    End Sub

    ''' <summary>
    ''' Shared by the MAC and factory-settings menu items. The device is reconnected only when the
    ''' dialog closes with OK and reports a change, so cancelling never drops the connection.
    ''' </summary>
    Private Sub ShowAdvancedDeviceDetails()
        If AdvancedDeviceDetailsDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            If AdvancedDeviceDetailsDlg.isChanged Then
                ReconnectDevice()
            End If
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub FactorySettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FactorySettingsToolStripMenuItem.Click
        ShowAdvancedDeviceDetails()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutDlg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Keeps the help button's enabled state the same as the response combo box's.
    ''' </summary>
    Private Sub cmbxSpecificResponse_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbxSpecificResponse.EnabledChanged
        btnHelpSpecificResponse.Enabled = cmbxSpecificResponse.Enabled
    End Sub

    ''' <summary>
    ''' Validates as the user types. Text is trimmed and parsed with MixList2Bytes, and a Nothing
    ''' result means it cannot be parsed. Empty text is allowed and keeps the normal window colour;
    ''' only non-empty text that does not parse turns the box coral.
    ''' </summary>
    Private Sub cmbxSpecificResponse_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbxSpecificResponse.TextChanged
        Dim textValue As String = cmbxSpecificResponse.Text.Trim
        Dim bytesArray As Byte() = Drivers.GetInstance.MixList2Bytes(textValue, False)
        If textValue <> "" And bytesArray Is Nothing Then
            ' invalid mix
            cmbxSpecificResponse.BackColor = Color.LightCoral
        Else
            cmbxSpecificResponse.BackColor = Color.FromName("Window")
        End If
    End Sub

    ''' <summary>
    ''' Commits the response text to the command being edited once the combo box passes validation,
    ''' not on every keystroke.
    ''' </summary>
    Private Sub cmbxSpecificResponse_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbxSpecificResponse.Validated
        UpdateCommandWithParametersQuiet(editCommand)
    End Sub

    Private Sub ClearMacroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearMacroToolStripMenuItem.Click
        ClearMacro()
    End Sub

    ''' <summary>
    ''' A hidden gesture driven by a Static counter that keeps its value between calls.
    ''' Double-clicks in the order left, right, left, right move keyState through 1, 2, 3 and 4. The
    ''' fourth step shows the debug menu and resets the counter. Any out-of-order double-click
    ''' resets the counter to 0. Because every double-click that does not reach 4 sets Visible to
    ''' False, the next double-click after the reveal hides the menu again.
    ''' </summary>
    Private Sub lblDevice_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblDevice.MouseDoubleClick
        Static keyState As Integer = 0
        If e.Button = Windows.Forms.MouseButtons.Left And keyState = 0 Then
            keyState = 1
        ElseIf e.Button = Windows.Forms.MouseButtons.Right And keyState = 1 Then
            keyState = 2
        ElseIf e.Button = Windows.Forms.MouseButtons.Left And keyState = 2 Then
            keyState = 3
        ElseIf e.Button = Windows.Forms.MouseButtons.Right And keyState = 3 Then
            keyState = 4
        Else
            keyState = 0
        End If
        If keyState = 4 Then
            keyState = 0
            DebugToolStripMenuItem1.Visible = True
        Else
            DebugToolStripMenuItem1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Normalises txtDelay in place. Parses the text, converts it to milliseconds according to the
    ''' seconds/milliseconds radio button, clamps it to 0..640000 ms, and writes it back in the same
    ''' unit. Example: seconds mode with "700" gives 700000 ms, which is clamped to 640000 and shown
    ''' as 640. Milliseconds mode with "-5" becomes 0. Text that does not parse becomes "0".
    ''' </summary>
    Private Sub RefreshCommandDelay()
        Dim ok As Boolean = True
        Dim minDelayMs As Double = 0
        Dim maxDelayMs As Double = 640000
        Dim newDelay As Double
        Dim newDelayMs As Double

        ok = Double.TryParse(txtDelay.Text, newDelay)
        If ok Then
            If rbnDelaySeconds.Checked Then
                ' delay in seconds
                newDelayMs = newDelay * 1000
            Else
                ' delay in milliseconds
                newDelayMs = newDelay
            End If
            If newDelayMs >= maxDelayMs Then
                newDelayMs = maxDelayMs
            ElseIf newDelayMs < minDelayMs Then
                newDelayMs = minDelayMs
            End If
            If rbnDelaySeconds.Checked Then
                ' Rounding to three decimals in seconds keeps the value at whole-millisecond
                ' resolution, for example 1.23456 s becomes 1.235.
                txtDelay.Text = Math.Round(newDelayMs / 1000, 3)
            Else
                txtDelay.Text = newDelayMs
            End If
        Else
            txtDelay.Text = minDelayMs
        End If
    End Sub

    ''' <summary>
    ''' Order matters: the text is clamped first, so the command update reads a value already within
    ''' range.
    ''' </summary>
    Private Sub txtDelay_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDelay.Validated
        RefreshCommandDelay()
        UpdateCommandWithParametersQuiet(editCommand)
    End Sub

    Private Sub txtResponseDelay_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResponseDelay.Validated
        Dim ok As Boolean = True
        Dim newValue As Integer

        ok = Int32.TryParse(txtResponseDelay.Text, newValue)
        ' Accepted range is 0 to 255, the one byte the command keeps. Anything else, including
        ' text that does not parse, becomes 1.
        ok = ok And newValue >= 0 And newValue < 256
        If Not ok Then txtResponseDelay.Text = "1"
        ' Runs even after a correction, so the command always receives the value now shown in the
        ' box.
        UpdateCommandWithParametersQuiet(editCommand)
    End Sub

    ''' <summary>
    ''' Re-renders the response bytes in the format chosen by displayResponseAs. The current text is
    ''' parsed back to bytes and then formatted as hex, decimal or mixed string. Text that does not
    ''' parse, and an empty formatted result, leave the box unchanged, so invalid input the user
    ''' typed is never overwritten.
    ''' </summary>
    Private Sub RefreshSpecificResponse()
        Dim specificResponseText As String
        Dim bytesArray As Byte()

        Dim textValue As String = cmbxSpecificResponse.Text.Trim
        bytesArray = Drivers.GetInstance.MixList2Bytes(textValue, False)
        If Not bytesArray Is Nothing Then
            Select Case displayResponseAs
                Case Globals.DisplayResponseAs.HEX
                    specificResponseText = Globals.BytesVectorToHex(bytesArray)
                Case Globals.DisplayResponseAs.DECIMAL
                    specificResponseText = Globals.BytesVectorToDecimal(bytesArray)
                Case Globals.DisplayResponseAs.STRING
                    specificResponseText = Globals.BytesVectorToMix(bytesArray)
                Case Else
                    specificResponseText = ""
            End Select
            If specificResponseText <> "" Then
                cmbxSpecificResponse.Text = specificResponseText
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each format menu item uses the same three steps: set the shared format field, reformat the
    ''' response text with it, then update the check marks.
    ''' </summary>
    Private Sub HexToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HexToolStripMenuItem.Click
        displayResponseAs = Globals.DisplayResponseAs.HEX
        RefreshSpecificResponse()
        RefreshDisplayResponseOptions()
    End Sub

    Private Sub DecimalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DecimalToolStripMenuItem.Click
        displayResponseAs = Globals.DisplayResponseAs.DECIMAL
        RefreshSpecificResponse()
        RefreshDisplayResponseOptions()
    End Sub

    Private Sub StringToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StringToolStripMenuItem.Click
        displayResponseAs = Globals.DisplayResponseAs.STRING
        RefreshSpecificResponse()
        RefreshDisplayResponseOptions()
    End Sub

    ''' <summary>
    ''' Makes the three format items behave like a radio group. Exactly the item matching
    ''' displayResponseAs is checked, and none is checked if the value is outside those three.
    ''' </summary>
    Private Sub RefreshDisplayResponseOptions()
        If displayResponseAs = Globals.DisplayResponseAs.HEX Then HexToolStripMenuItem.Checked = True Else HexToolStripMenuItem.Checked = False
        If displayResponseAs = Globals.DisplayResponseAs.DECIMAL Then DecimalToolStripMenuItem.Checked = True Else DecimalToolStripMenuItem.Checked = False
        If displayResponseAs = Globals.DisplayResponseAs.STRING Then StringToolStripMenuItem.Checked = True Else StringToolStripMenuItem.Checked = False
    End Sub

    ''' <summary>
    ''' Shows the byte-list entry syntax used by the response and command fields: decimal,
    ''' 0x-prefixed hex and quoted strings, separated by commas.
    ''' </summary>
    Public Sub ShowCommandFormatHelp()
        Dim sb As New StringBuilder
        sb.AppendLine("Type in byte values, separated by commas.")
        sb.AppendLine("")
        sb.AppendLine("Legal byte values:")
        sb.AppendLine("- 0...255 (decimal)")
        sb.AppendLine("- 0x00...0xFF (hexadecimal)")
        sb.AppendLine("- Character string enclosed by quotation marks")
        sb.AppendLine("")
        sb.AppendLine("e.g.")
        sb.AppendLine("10, 0x1B, 240, 0")
        sb.AppendLine("""RCV OK"", 0x0D, 0x0A")

        MsgBox(sb.ToString, MsgBoxStyle.Information, "Command Format Help")
    End Sub

    Private Sub btnHelpSpecificResponse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelpSpecificResponse.Click
        ShowCommandFormatHelp()
    End Sub

    ''' <summary>
    ''' Converts a logical button index into its on-screen position using the current
    ''' configuration's device properties.
    ''' </summary>
    Public Function GetButtonVisualIndex(ByVal buttonIndex As Integer) As Integer
        Return currentConfig.deviceProps.GetIndexVisualByLogical(buttonIndex)
    End Function

    Private Sub FormatConverterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormatConverterToolStripMenuItem.Click
        FormatConverterFrm.Show()
    End Sub

    Private Sub SetWorkingDirectoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetWorkingDirectoryToolStripMenuItem.Click
        WorkingDirectoryDlg.lblTitle.Text = "Change working directory"
        WorkingDirectoryDlg.ShowDialog()
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        ' On Unix platforms the address is passed to xdg-open; elsewhere Process.Start opens it
        ' through the shell.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' Mono's shell execute does not hand an address on to the desktop's URL opener; call it.
            System.Diagnostics.Process.Start("xdg-open", "http://www.avcontrols.example/software/default.asp")
        Else
            System.Diagnostics.Process.Start("http://www.avcontrols.example/software/default.asp")
        End If
    End Sub

    Private Sub ImportForeignDriversToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportForeignDriversToolStripMenuItem.Click
        ImportForeignDriversDlg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Rebuilds the toggle-state controls whenever the button mode changes. The mode is stored
    ''' first. All toggle controls are then reset to a hidden baseline, and each mode shows only
    ''' what it needs. Setting rbnToggle1.Checked here can raise rbnToggle_CheckedChanged, which
    ''' updates the macro index before the branches below run. If no button is current, the method
    ''' exits early and tblToggleButtons stays hidden.
    ''' </summary>
    Private Sub cmbxButtonMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbxButtonMode.SelectedIndexChanged
        Dim buttonMode As Globals.ButtonModes = Globals.ButtonModes.UNDEFINED
        Dim selectedItem As Globals.ButtonModeOption = cmbxButtonMode.SelectedItem
        If Not selectedItem Is Nothing Then
            buttonMode = CType(cmbxButtonMode.SelectedItem, Globals.ButtonModeOption).Mode
        End If

        SetButtonMode(buttonMode)

        ' hide/show toggle state options
        tblToggleButtons.Visible = False
        rbnToggle1.Visible = False
        rbnToggle2.Visible = False
        rbnToggle3.Visible = False
        rbnToggle4.Visible = False
        rbnToggle1.Checked = True
        lblToggleStates.Visible = False
        nudToggleStates.Visible = False
        chkAutoToggle.Visible = False
        rbnToggle1.AutoSize = False
        rbnToggle2.AutoSize = False
        rbnToggle3.AutoSize = False
        rbnToggle4.AutoSize = False
        rbnToggle1.Height = 23
        rbnToggle2.Height = 23
        rbnToggle3.Height = 23
        rbnToggle4.Height = 23

        Dim currentButton As RCButton = RCDevice.GetInstance.GetCurrentButton()
        If currentButton Is Nothing Then
            Exit Sub
        End If
        ' The special case is an RC84 device whose current button index is above 12. Such buttons
        ' keep four macros and their current macro index in every non-toggle mode.
        Dim is84ButtonsSpecialCase As Boolean = (currentConfig.deviceProps.Family = Globals.DeviceFamilies.RC84) And (RCDevice.GetInstance.GetCurrentButtonIndex() > 12)

        ' Toggle-states mode allows 2 to 4 states. A stored count outside that range becomes 2,
        ' and VP23RC devices are fixed at 2. The count is corrected before it is assigned to
        ' nudToggleStates.Value, so the value is always within the Minimum and Maximum just set.
        ' NumericUpDown throws for values outside that range.
        If buttonMode = Globals.ButtonModes.MACRO_TOGGLE_STATES Then
            rbnToggle1.Text = "1st"
            rbnToggle2.Text = "2nd"
            rbnToggle3.Text = "3rd"
            rbnToggle4.Text = "4th"
            rbnToggle1.Width = 40
            rbnToggle2.Width = 40
            rbnToggle3.Width = 40
            rbnToggle4.Width = 40
            nudToggleStates.Minimum = 2 ' 2 states minimum in toggle mode
            nudToggleStates.Maximum = 4
            If currentButton.MacrosCount < 2 Or currentButton.MacrosCount > 4 Then currentButton.MacrosCount = 2
            If currentConfig.deviceProps.Family = Globals.DeviceFamilies.VP23RC Then
                currentButton.MacrosCount = 2
                nudToggleStates.Maximum = 2
            End If
            lblToggleStates.Visible = True
            nudToggleStates.Visible = True
            chkAutoToggle.Visible = True
            nudToggleStates.Value = currentButton.MacrosCount
            ' Called directly because assigning an unchanged Value does not raise ValueChanged,
            ' and the radio-button visibility must still be refreshed.
            nudToggleStates_ValueChanged(Nothing, Nothing)
        ElseIf buttonMode = Globals.ButtonModes.MACRO_TOGGLE_PRESS_RELEASE Then
            ' 2 states
            rbnToggle1.Text = "Press"
            rbnToggle1.AutoSize = False
            rbnToggle1.Width = 70
            rbnToggle1.Height = 23
            rbnToggle2.Text = "Release"
            rbnToggle2.AutoSize = False
            rbnToggle2.Width = 70
            rbnToggle2.Height = 23
            rbnToggle1.Visible = True
            rbnToggle2.Visible = True
            currentButton.MacrosCount = 2
        Else
            If is84ButtonsSpecialCase Then
                currentButton.MacrosCount = 4
            Else
                currentButton.MacrosCount = 1
            End If
        End If

        ' The special-case buttons keep whichever macro they were on. All other buttons return to
        ' macro 0 after a mode change.
        If is84ButtonsSpecialCase Then
            Dim macroIndex As Integer = currentButton.GetCurrentMacroIndex
            SetCurrentButtonMacroIndex(macroIndex)
        Else
            SetCurrentButtonMacroIndex(0)
        End If

        tblToggleButtons.Visible = True
    End Sub

    Private Sub AllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllToolStripMenuItem.Click
        ClearAllParameters()
    End Sub

    Private Sub AdvancedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdvancedToolStripMenuItem.Click
        ClearAdvancedParameters()
    End Sub

    ''' <summary>
    ''' Moves focus away from the text box to the context menu and selects Copy, so the text box
    ''' does not keep keyboard focus.
    ''' </summary>
    Private Sub ButtonIDToolStripTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ContextMenuDeviceButton.Focus()
        CopyToolStripMenuItem.Select()
    End Sub

    ''' <summary>
    ''' Same focus redirect as above: focus goes to the format context menu with Hex selected.
    ''' </summary>
    Private Sub DisplayResponseAsToolStripMenuItem_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DisplayResponseAsToolStripMenuItem.GotFocus
        ContextMenuSpecificResponseFormat.Focus()
        HexToolStripMenuItem.Select()
    End Sub

    ''' <summary>
    ''' Uploads an applet file to the device over TFTP. The file name must be MC.DAT in any letter
    ''' case, and its first three characters must read WSD. A file shorter than three characters
    ''' leaves null characters in the buffer, so it fails the prefix test. Any read exception is
    ''' also reported as an invalid file.
    ''' </summary>
    Private Sub UpgradeApplet(ByVal fileName As String)
        If Not IO.Path.GetFileName(fileName).ToUpper = "MC.DAT" Then
            MsgBox("The file must be <MC.DAT>", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' check content: must begin with "WSD"
        Try
            ' fetch first 3 bytes on file
            Dim textReader As New IO.StreamReader(fileName)
            Dim textChar(2) As Char
            textReader.ReadBlock(textChar, 0, 3)
            textReader.Close()
            Dim textString As String = New String(textChar)
            If Not textString.StartsWith("WSD") Then
                MsgBox("Invalid DAT file", MsgBoxStyle.Critical)
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Invalid DAT file", MsgBoxStyle.Critical)
            Exit Sub
        End Try

        ' Only a UDP Ethernet connection can take an upgrade.
        If CommSocket.GetInstance.connection._CommunicationMethod = Globals.CommunicationMethods.Ethernet_UDP Then
            Dim deviceUDP_IP As String = CommSocket.GetInstance.connection._IPAddress
            Dim parsedAddress As Net.IPAddress = Nothing
            ' The stored address must parse as an IP address. Its canonical ToString form, not the
            ' raw stored text, is what goes onto the tftp command line.
            If deviceUDP_IP Is Nothing OrElse Not Net.IPAddress.TryParse(deviceUDP_IP, parsedAddress) Then
                MsgBox("Error!" & vbNewLine & "Cannot upgrade applet:" & vbNewLine & _
                       "Invalid device IP address.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            deviceUDP_IP = parsedAddress.ToString()
            Dim Program As String = "tftp"
            ' The file path is quoted so paths containing spaces reach tftp as one argument.
            Dim CommandLine As String = "-i " & deviceUDP_IP & " put """ & fileName & """"
            Dim tftpProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start(Program, CommandLine)
            ' Process.Start returns once tftp is launched, so the transfer is awaited and its exit
            ' code checked before reporting the result.
            Dim transferOk As Boolean = False
            ' Process.Start can return Nothing; that case is treated as a failed transfer.
            ' WaitForExit blocks the UI thread until tftp finishes.
            If Not tftpProcess Is Nothing Then
                tftpProcess.WaitForExit()
                transferOk = (tftpProcess.ExitCode = 0)
                tftpProcess.Close()
            End If
            If transferOk Then
                MsgBox("Applet successfully loaded.", MsgBoxStyle.Critical)
            Else
                MsgBox("Error!" & vbNewLine & "Cannot upgrade applet:" & vbNewLine & _
                       "The transfer to the device failed.", MsgBoxStyle.Critical)
            End If
        Else
            MsgBox("Error!" & vbNewLine & "Cannot upgrade applet:" & vbNewLine & _
                   "Must have connection with the device via Ethernet.", MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Checks the file name right after selection, so the user sees the name error before
    ''' UpgradeApplet runs its own checks.
    ''' </summary>
    Private Sub ShowUpgradeAppletDialog()
        Dim appletFile As New OpenFileDialog
        appletFile.InitialDirectory = ""
        appletFile.Filter = "Applet Data Files (*.dat)|*.dat"
        If appletFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Not IO.Path.GetFileName(appletFile.FileName).ToUpper = "MC.DAT" Then
                MsgBox("The file must be <MC.DAT>", MsgBoxStyle.Critical)
                Exit Sub
            End If
            UpgradeApplet(appletFile.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Without a UDP connection the click does nothing. DeviceToolStripMenuItem_DropDownOpened also
    ''' disables this item in that case.
    ''' </summary>
    Private Sub UpgradeAppletToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpgradeAppletToolStripMenuItem.Click
        ' upgrade applet
        If CommSocket.GetInstance.connection._CommunicationMethod = Globals.CommunicationMethods.Ethernet_UDP Then
            ShowUpgradeAppletDialog()
        End If
    End Sub

    Private Sub DeviceTypeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeviceTypeToolStripMenuItem.Click
        DeviceTypeDlg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Handles only rbnDelaySeconds, which raises CheckedChanged both when checked and when
    ''' unchecked, so one handler covers both directions. Example: 1500 in milliseconds becomes 1.5
    ''' when switching to seconds, and 1.5 becomes 1500 when switching back. CDbl relies on txtDelay
    ''' already holding a number, which RefreshCommandDelay leaves there after validation.
    ''' </summary>
    Private Sub rbnDelay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnDelaySeconds.CheckedChanged
        If rbnDelaySeconds.Checked Then
            txtDelay.Text = CDbl(txtDelay.Text) / 1000
        Else
            txtDelay.Text = CDbl(txtDelay.Text) * 1000
        End If
        RefreshCommandDelay()
    End Sub

    Private Sub DriversTreeViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DriversTreeViewToolStripMenuItem.Click
        DriversTreeDlg.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        _Test3.Show()
    End Sub

    Private Sub btnChangeDeviceType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeDeviceType.Click
        ' Places the dialog relative to the device-type label, 20 pixels lower, before showing it.
        DeviceTypeDlg.Location = lblDeviceType.PointToScreen(New Point(lblDeviceType.Left, lblDeviceType.Top + 20))
        If DeviceTypeDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' A device type is applied only when the dialog returns OK and actually has a
            ' selection.
            If Not DeviceTypeDlg.GetSelectedDeviceType Is Nothing Then
                SetDeviceType(DeviceTypeDlg.GetSelectedDeviceType)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A left click on the label acts like the change button, but only while that button is
    ''' enabled.
    ''' </summary>
    Private Sub lblDeviceType_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblDeviceType.MouseClick
        If btnChangeDeviceType.Enabled And e.Button = Windows.Forms.MouseButtons.Left Then
            ' left click on the label = click on the button
            btnChangeDeviceType_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Updates the current button's label on every keystroke and redraws the buttons, so the panel
    ''' shows the text as it is typed.
    ''' </summary>
    Private Sub txtButtonLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtButtonLabel.TextChanged
        Dim buttonIndex As Byte = RCDevice.GetInstance.GetCurrentButtonIndex
        Dim newLabel As String = txtButtonLabel.Text
        SetButtonLabel(buttonIndex, newLabel)
        RefreshButtons()
    End Sub

    ''' <summary>
    ''' Writing a configuration requires a connection and an explicit Yes; answering No aborts
    ''' before ApplyConfiguration is called.
    ''' </summary>
    Private Sub AssignConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AssignConfigurationToolStripMenuItem.Click
        If Not IsDeviceConnected() Then
            MsgBox("Device not connected", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If MsgBox("Warning!" & vbNewLine & "You are about to write a new configuration to the device." & vbNewLine & "Are you sure?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub

        ApplyConfiguration()
    End Sub

    ''' <summary>
    ''' Reading replaces the current configuration, so it has the same connection check and Yes/No
    ''' confirmation as writing.
    ''' </summary>
    Private Sub ReadConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadConfigurationToolStripMenuItem.Click
        If Not IsDeviceConnected() Then
            MsgBox("Device not connected", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If MsgBox("Warning!" & vbNewLine & "You are about to read the configuration from the device." & vbNewLine & "This will replace the current configuration." & vbNewLine & "Are you sure?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub

        ReadConfiguration()
    End Sub

    ''' <summary>
    ''' Re-evaluated each time the menu opens, so the items always match the current connection.
    ''' Read and write need a connected device, and the applet upgrade needs UDP Ethernet.
    ''' </summary>
    Private Sub DeviceToolStripMenuItem_DropDownOpened(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeviceToolStripMenuItem.DropDownOpened
        If IsDeviceConnected() Then
            AssignConfigurationToolStripMenuItem.Enabled = True
            ReadConfigurationToolStripMenuItem.Enabled = True
        Else
            AssignConfigurationToolStripMenuItem.Enabled = False
            ReadConfigurationToolStripMenuItem.Enabled = False
        End If
        If CommSocket.GetInstance.connection._CommunicationMethod = Globals.CommunicationMethods.Ethernet_UDP Then
            UpgradeAppletToolStripMenuItem.Enabled = True
        Else
            UpgradeAppletToolStripMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Clears the special-macro selection and deactivates the device button before the dialog
    ''' opens, so nothing is left in edit while mappings change. Ports and the command display are
    ''' refreshed only when the dialog returns OK.
    ''' </summary>
    Private Sub PortMappingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PortMappingsToolStripMenuItem.Click
        treeSpecialMacros.SelectedNode = Nothing
        treeSpecialMacros_AfterSelect(Nothing, Nothing)

        DeactivateDeviceButton()
        If PortMappingDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim oldIndex As Integer = cmbxPorts.SelectedIndex
            RefreshPorts()
            RefreshCommandDisplay()
        End If
    End Sub

    Private Sub SiteManagerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SiteManagerToolStripMenuItem.Click
        SiteManagerDlg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Scrolls by moving the panel left by the scroll value; for example, a NewValue of 120 sets
    ''' Left to -120.
    ''' </summary>
    Private Sub hsbDevice_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbDevice.Scroll
        pnlDevice.Left = 0 - e.NewValue
    End Sub

    ''' <summary>
    ''' Passes the menu item's checked state to the matching ToggleShow routine; the next two
    ''' handlers work the same way.
    ''' </summary>
    Private Sub ShowDelayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowDelayToolStripMenuItem.Click
        ToggleShowDelay(ShowDelayToolStripMenuItem.Checked)
    End Sub

    Private Sub ShowButtonLightingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowButtonLightingToolStripMenuItem.Click
        ToggleShowButtonLighting(ShowButtonLightingToolStripMenuItem.Checked)
    End Sub

    Private Sub ShowResponseQueryingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowResponseQueryingToolStripMenuItem.Click
        ToggleShowResponseQuerying(ShowResponseQueryingToolStripMenuItem.Checked)
    End Sub

#Region "Button lighting"
    ''' <summary>
    ''' Resets only buttons whose Tag is a DeviceButtonGUI to the "don't change" LED colour. Other
    ''' buttons in the panel are skipped. The command is updated afterwards.
    ''' </summary>
    Private Sub btnResetButtonLighting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetButtonLighting.Click
        For Each ctl As Control In pnlButtonLighting.Controls
            If TypeOf (ctl) Is Button Then
                If Not ctl.Tag Is Nothing AndAlso TypeOf (ctl.Tag) Is Globals.DeviceButtonGUI Then
                    ctl.BackColor = Globals.COLOR_LED_STATE_DONT_CHANGE
                End If
            End If
        Next
        UpdateCommandWithParametersQuiet(editCommand)
    End Sub

#End Region

#Region "Toggle of Macros"
    ''' <summary>
    ''' Returns -1 for a negative index. Returns 0, the default value of macroIndex, when GetButton
    ''' finds no button. Otherwise returns the button's current macro index.
    ''' </summary>
    Private Function GetButtonMacroIndex(ByVal buttonIndex As Integer) As Integer
        Dim macroIndex As Integer
        If buttonIndex < 0 Then
            Return -1
        End If
        Dim btn As RCButton = RCDevice.GetInstance.GetButton(buttonIndex)
        If btn Is Nothing Then Return macroIndex
        macroIndex = btn.GetCurrentMacroIndex
        Return macroIndex
    End Function

    ''' <summary>
    ''' Negative indexes and missing buttons are ignored silently.
    ''' </summary>
    Private Sub SetButtonMacroIndex(ByVal buttonIndex As Integer, ByVal macroIndex As Integer)
        If buttonIndex < 0 Then Exit Sub
        Dim btn As RCButton = RCDevice.GetInstance.GetButton(buttonIndex)
        If btn Is Nothing Then Exit Sub
        btn.SetCurrentMacroIndex(macroIndex)
    End Sub

    ''' <summary>
    ''' GetButton takes the current button index minus one. The command list is rebuilt only when
    ''' doApplyButtonMacroIndex is set, so callers can change several indexes without repeated
    ''' refreshes.
    ''' </summary>
    Private Sub SetCurrentButtonMacroIndex(ByVal macroIndex As Integer)
        SetButtonMacroIndex(RCDevice.GetInstance.GetCurrentButtonIndex - 1, macroIndex)
        If doApplyButtonMacroIndex Then ApplyButtonMacroIndex()
    End Sub

    ''' <summary>
    ''' Rebuilds the command list for the active macro and runs the selection handler before
    ''' anything is selected. It then selects the first command when the list is not empty.
    ''' </summary>
    Private Sub ApplyButtonMacroIndex()
        RefreshCommandsList()
        lstCommands_SelectedIndexChanged(Nothing, Nothing)
        If lstCommands.Items.Count > 0 Then lstCommands.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Switching radio buttons raises this event twice, once for the button being unchecked and
    ''' once for the one being checked. All four are reset to the light colour each time, and only
    ''' the checked one is highlighted and changes the macro. Each button's Tag holds its state
    ''' number 1 to 4, so Tag minus 1 gives macro index 0 to 3.
    ''' </summary>
    Private Sub rbnToggle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnToggle4.CheckedChanged, rbnToggle2.CheckedChanged, rbnToggle3.CheckedChanged, rbnToggle1.CheckedChanged
        ' sender can be a Radiobutton, or other control if called from Code
        If sender Is Nothing OrElse Not (TypeOf (sender) Is RadioButton) Then Exit Sub

        ' clear all selected backcolors
        Dim rbn As RadioButton = CType(sender, RadioButton)
        Dim selectedTabColor As Color = Color.FromArgb(224, 224, 255)
        Dim newTabColor As Color = Color.FromArgb(192, 192, 255)
        rbnToggle1.BackColor = selectedTabColor
        rbnToggle2.BackColor = selectedTabColor
        rbnToggle3.BackColor = selectedTabColor
        rbnToggle4.BackColor = selectedTabColor
        If rbn.Checked Then
            ' set backcolor of checked radiobutton
            rbn.BackColor = newTabColor

            ' apply toggle of macros
            ' selected toggle state: rbnToggleX -> macro index: x - 1
            SetCurrentButtonMacroIndex(rbn.Tag - 1)
        End If
    End Sub

    ''' <summary>
    ''' Acts only in toggle-states mode with a current button. The spinner value sets how many
    ''' macros the button has and how many radio buttons are visible. Example: a value of 3 shows
    ''' the first three radio buttons and sets MacrosCount to 3.
    ''' </summary>
    Private Sub nudToggleStates_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudToggleStates.ValueChanged
        ' hide/show toggle states option
        Dim selectedItem As Globals.ButtonModeOption = cmbxButtonMode.SelectedItem
        If selectedItem Is Nothing OrElse Not selectedItem.Mode = Globals.ButtonModes.MACRO_TOGGLE_STATES Then Exit Sub

        Dim currentButton As RCButton = RCDevice.GetInstance.GetCurrentButton()
        If currentButton Is Nothing Then Exit Sub
        Dim alwaysVisible As Boolean = True
        Dim v2, v3, v4 As Boolean
        v2 = False : v3 = False : v4 = False
        Dim toggleStates As Integer = 1 ' at least 1 state selected

        If nudToggleStates.Value >= 2 Then
            v2 = True
            toggleStates = 2
        End If
        If nudToggleStates.Value >= 3 Then
            v3 = True
            toggleStates = 3
        End If
        If nudToggleStates.Value >= 4 Then
            v4 = True
            toggleStates = 4
        End If
        currentButton.MacrosCount = toggleStates
        rbnToggle1.Visible = alwaysVisible
        rbnToggle2.Visible = v2
        rbnToggle3.Visible = v3
        rbnToggle4.Visible = v4
        ' Unchecking then checking rbnToggle1 forces CheckedChanged to fire even if it was already
        ' checked. That selects macro 0 and refreshes the command list for the new state count.
        rbnToggle1.Checked = False
        rbnToggle1.Checked = True
    End Sub

#End Region

    ''' <summary>
    ''' Sends the selected command through the socket singleton, passing Nothing for the connection
    ''' details. Nothing happens when no command is selected.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cmd As Command = CType(lstCommands.SelectedItem, Command)
        If Not cmd Is Nothing Then
            Dim socketInstance As CommSocket = CommSocket.GetInstance()
            Dim con As ConnectionDetails = Nothing
            socketInstance.CommRunCommand(con, cmd)
        End If
    End Sub

#Region "Special macros"
    ''' <summary>
    ''' On a tab change, the special-macro selection is cleared and its after-select handler runs
    ''' with no node. The device button is then deactivated. The node styles are refreshed again
    ''' after deactivation so they reflect the final state.
    ''' </summary>
    Private Sub tabsDevice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabsDevice.SelectedIndexChanged
        treeSpecialMacros.SelectedNode = Nothing
        treeSpecialMacros_AfterSelect(Nothing, Nothing)
        RefreshSpecialMacros()

        DeactivateDeviceButton()

        RefreshSpecialMacros()
    End Sub

    ''' <summary>
    ''' Styles each special-macro node. A node is bold blue when its macro has at least one command
    ''' and regular black otherwise. An inactivity macro with a timeout of 0 always counts as
    ''' default, even if it has commands. Nodes whose Tag holds no macro keep their text and are
    ''' shown in the default style.
    ''' </summary>
    Private Sub RefreshSpecialMacros()
        Dim isDefaultState As Boolean
        For Each treeNode As TreeNode In treeSpecialMacros.Nodes
            Dim specialMacro As RCMacro = treeNode.Tag
            isDefaultState = True
            If Not specialMacro Is Nothing Then
                treeNode.Text = specialMacro.ToString()
                If specialMacro.GetCommands.Count > 0 Then isDefaultState = False
                If specialMacro.Type = Globals.MacroTypes.INACTIVITY And specialMacro.InactivityTimeout = 0 Then
                    isDefaultState = True
                End If
            End If
            If isDefaultState Then
                treeNode.NodeFont = New Font(treeSpecialMacros.Font, FontStyle.Regular)
                treeNode.ForeColor = Color.Black
                treeNode.Text = treeNode.Text
            Else
                treeNode.NodeFont = New Font(treeSpecialMacros.Font, FontStyle.Bold)
                treeNode.ForeColor = Color.Blue
                treeNode.Text = treeNode.Text
            End If
        Next
    End Sub

    ''' <summary>
    ''' The hours, minutes and seconds spinners share this handler. The total is stored in seconds;
    ''' for example, 1 h 2 min 3 s gives 3 + 120 + 3600 = 3723. The tree is then restyled, since a
    ''' zero timeout returns the node to the default style.
    ''' </summary>
    Private Sub nudInactivityTimeout_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudInactivityTimeoutSeconds.ValueChanged, nudInactivityTimeoutHours.ValueChanged, nudInactivityTimeoutMinutes.ValueChanged
        If treeSpecialMacros.SelectedNode Is Nothing Then Exit Sub
        Dim specialMacro As RCMacro = CType(treeSpecialMacros.SelectedNode.Tag, RCMacro)
        If specialMacro Is Nothing Then Exit Sub

        specialMacro.InactivityTimeout = nudInactivityTimeoutSeconds.Value + (nudInactivityTimeoutMinutes.Value * 60) + (nudInactivityTimeoutHours.Value * 3600)

        RefreshSpecialMacros()
    End Sub

#End Region

End Class
