' Event handlers for frmMain that edit the special macro selected in treeSpecialMacros, read and
' write the whole configuration to and from the device, and set a port's default driver. Each tree
' node's Tag holds an RCMacro. Selecting a node shows the parameter panel for that macro's type
' and fills its controls. The parameter controls' change handlers then write values back into the
' same macro and call RefreshSpecialMacros. Button colours follow their Enabled state, and
' CustomGUIRectangle supplies plain coloured blocks.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub cmbDigitalInEvent_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDigitalInEvent.SelectedIndexChanged
        If (treeSpecialMacros.SelectedNode Is Nothing) Then
            Return
        End If

        Dim macro As RCMacro = CType(treeSpecialMacros.SelectedNode.Tag, RCMacro)
        If macro Is Nothing Then Return

        ' AfterSelect sets index -1 when the stored event is 255, and this early return keeps that
        ' change from overwriting DigitalEvent.
        If cmbDigitalInEvent.SelectedIndex = -1 Then Return

        ' The combo index is cast straight to the enum, so the combo's item order must match the
        ' DigitalEvents values.
        macro.DigitalEvent = CType(cmbDigitalInEvent.SelectedIndex, Globals.DigitalEvents)

        RefreshSpecialMacros()

    End Sub

    Private Sub nudDigitalInMinTimeout_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudDigitalInMinTimeout.ValueChanged
        If (treeSpecialMacros.SelectedNode Is Nothing) Then
            Return
        End If

        Dim macro As RCMacro = CType(treeSpecialMacros.SelectedNode.Tag, RCMacro)
        If macro Is Nothing Then Return

        ' Convert.ToInt32 rounds the Decimal value, so with zero decimal places the spinner value
        ' is stored as it is shown.
        macro.DigitalTriggerTimeout = Convert.ToInt32(nudDigitalInMinTimeout.Value)

        RefreshSpecialMacros()
    End Sub

    Private Sub txtCustomMacroDescription_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustomMacroDescription.TextChanged
        If (treeSpecialMacros.SelectedNode Is Nothing) Then
            Return
        End If

        Dim macro As RCMacro = CType(treeSpecialMacros.SelectedNode.Tag, RCMacro)
        If macro Is Nothing Then Return

        ' The macro is updated on every keystroke, not only when the box loses focus.
        macro.UserDescription = txtCustomMacroDescription.Text()

        RefreshSpecialMacros()
    End Sub

    Private Sub treeSpecialMacros_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeSpecialMacros.AfterSelect
        ' Everything is reset first, so an empty or untagged selection leaves no stale panel
        ' visible.
        lblSpecialMacroDescription.Text = "Select a macro from the list."
        pnlInactivityTimeout.Visible = False
        pnlDigitalIn.Visible = False
        pnlCustomMacro.Visible = False

        If treeSpecialMacros.SelectedNode Is Nothing Then
            DeactivateDeviceButton()
            Return
        End If

        Dim macro As RCMacro = CType(treeSpecialMacros.SelectedNode.Tag, RCMacro)
        ' A node without an RCMacro tag returns here with the label and panels already reset, but
        ' without calling DeactivateDeviceButton.
        If macro Is Nothing Then Return

        lblSpecialMacroDescription.Text = macro.Description

        tblSpecialMacrosParameters.Visible = False

        If macro.Type = Globals.MacroTypes.INACTIVITY Then
            pnlInactivityTimeout.Visible = True
            ' A stored 65535 is shown as 0. For example, 3725 seconds gives 1 hour, 2 minutes and
            ' 5 seconds, and the hours shown are capped at 17.
            Dim seconds As Integer = macro.InactivityTimeout
            If seconds = 65535 Then seconds = 0
            nudInactivityTimeoutHours.Value = Math.Min(17, Math.Floor(seconds / 3600))
            nudInactivityTimeoutMinutes.Value = Math.Floor((seconds Mod 3600) / 60)
            nudInactivityTimeoutSeconds.Value = (seconds Mod 60)
        ElseIf macro.Type = Globals.MacroTypes.DIGITAL_IN Then
            pnlDigitalIn.Visible = True
            ' Assigning these controls can raise their change handlers above, which write the
            ' control values back into this same macro.
            cmbDigitalInEvent.SelectedIndex = IIf(macro.DigitalEvent = 255, -1, macro.DigitalEvent)
            nudDigitalInMinTimeout.Value = IIf(macro.DigitalTriggerTimeout = 65535, 0, macro.DigitalTriggerTimeout)
        ElseIf macro.Type = Globals.MacroTypes.CUSTOM Then
            pnlCustomMacro.Visible = True
            txtCustomMacroDescription.Text = macro.UserDescription
        End If

        ' The table is hidden while the controls are filled and shown again only afterwards, for
        ' every macro type.
        tblSpecialMacrosParameters.Visible = True
        ActivateDeviceSpecialMacro()
    End Sub

    Private Sub treeSpecialMacros_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles treeSpecialMacros.MouseDown
        ' Only left clicks change the selection. A right click leaves the current node selected.
        If Not (e.Button = Windows.Forms.MouseButtons.Left) Then Return

        Dim nodeHit As TreeNode = treeSpecialMacros.GetNodeAt(e.Location)
        treeSpecialMacros.SelectedNode = nodeHit
        If (nodeHit Is Nothing) Then
            ' A click on empty space clears the selection, and the handler is called directly so
            ' the panels reset and the device button is deactivated. It ignores its arguments, so
            ' Nothing is passed.
            treeSpecialMacros_AfterSelect(Nothing, Nothing)
        End If
    End Sub

    Private Sub ReadFromButtonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadFromButtonToolStripMenuItem.Click
        My.Forms.CommandsListDlg.ShowDialog()
    End Sub

    Private Sub txtCommandDescription_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCommandDescription.KeyPress
        ' Moving focus to grpRCCommand and back makes the text box lose focus, so it can validate.
        ' The Validated handler then commits the description, and the caret is put back at the end
        ' of the text.
        If e.KeyChar = vbCr Then ' Enter
            grpRCCommand.Focus()
            txtCommandDescription.Focus()
            txtCommandDescription.SelectionStart = txtCommandDescription.Text.Length
            txtCommandDescription.SelectionLength = 0
        End If
    End Sub

    Private Sub txtCommandDescription_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCommandDescription.Validated
        UpdateCommandWithParametersQuiet(editCommand)
    End Sub

    Private Sub DebugToolStripMenuItem1_DropDownOpened(ByVal sender As Object, ByVal e As System.EventArgs) Handles DebugToolStripMenuItem1.DropDownOpened
        ' This check runs each time the menu opens, so the items track the current connection
        ' state.
        If (IsDeviceConnected()) Then
            FactorySettingsToolStripMenuItem.Enabled = True
            ReadFromButtonToolStripMenuItem.Enabled = True
        Else
            FactorySettingsToolStripMenuItem.Enabled = False
            ReadFromButtonToolStripMenuItem.Enabled = False
        End If
    End Sub

    Private Sub btnApplyConfiguration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyConfiguration.Click
        If Not IsDeviceConnected() Then
            MsgBox("Device not connected", MsgBoxStyle.Critical)
            Return
        End If
        ' Answering No aborts before anything is sent to the device.
        If (MsgBox("Warning!" & vbNewLine & "You are about to write a new configuration to the device." & vbNewLine & "Are you sure?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo) = MsgBoxResult.No) Then Return

        ' The whole form is disabled while ApplyConfiguration runs, which blocks further input
        ' until it returns.
        Me.Enabled = False

        ApplyConfiguration()

        Me.Enabled = True
    End Sub

    Private Sub btnReadConfiguration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadConfiguration.Click
        If Not IsDeviceConnected() Then
            MsgBox("Device not connected", MsgBoxStyle.Critical)
            Return
        End If
        If (MsgBox("Warning!" & vbNewLine & "You are about to read the configuration from the device." & vbNewLine & "This will replace the current configuration." & vbNewLine & "Are you sure?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo) = MsgBoxResult.No) Then Return

        ' The form is disabled the same way while ReadConfiguration replaces the current
        ' configuration.
        Me.Enabled = False

        ReadConfiguration()

        Me.Enabled = True
    End Sub

    Private Sub btnApplyConfiguration_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyConfiguration.EnabledChanged
        If btnApplyConfiguration.Enabled Then
            ' Green marks the button as usable. "Control" restores the standard system face
            ' colour.
            btnApplyConfiguration.BackColor = System.Drawing.Color.LightGreen
        Else
            btnApplyConfiguration.BackColor = System.Drawing.Color.FromName("Control")
        End If
    End Sub

    Private Sub btnReadConfiguration_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadConfiguration.EnabledChanged
        If btnReadConfiguration.Enabled Then
            btnReadConfiguration.BackColor = System.Drawing.Color.LightGreen
        Else
            btnReadConfiguration.BackColor = System.Drawing.Color.FromName("Control")
        End If
    End Sub

    Private Sub TestWindow4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestWindow4ToolStripMenuItem.Click
        My.Forms._Test4.ShowDialog()
    End Sub

    Private Sub pnlMacroPane_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlMacroPane.EnabledChanged
        If pnlMacroPane.Enabled Then
            lstCommands.BackColor = Color.White
            ' Only the command list changes colour. The lighting panel stays light gray in both
            ' states.
            pnlButtonLighting.BackColor = Color.LightGray
        Else
            lstCommands.BackColor = Color.Silver
            pnlButtonLighting.BackColor = Color.LightGray
        End If
    End Sub


    ''' <summary>
    ''' A label with no border and no autosizing, used as a solid coloured rectangle at the given
    ''' position and size.
    ''' </summary>
    Public Class CustomGUIRectangle
        Inherits System.Windows.Forms.Label
        Public Sub New(ByVal position As Point, ByVal dimensions As Size, ByVal color As Color)
            MyBase.New()
            AutoSize = False
            BorderStyle = System.Windows.Forms.BorderStyle.None

            Top = position.Y
            Left = position.X
            Width = dimensions.Width
            Height = dimensions.Height
            BackColor = color
        End Sub
    End Class

    Private Sub chkAutoToggle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoToggle.CheckedChanged
        ' The checkbox writes to whichever button the device singleton reports as current. With
        ' none, the change is ignored.
        Dim btn As RCButton = RCDevice.GetInstance().GetCurrentButton()
        If (btn Is Nothing) Then Return

        btn.AutoToggle = chkAutoToggle.Checked()
    End Sub

    Private Sub btnUpdatePortDefaultDriver_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdatePortDefaultDriver.Click
        Dim selectedPort As Globals.PortMap = CType(cmbxPorts.SelectedItem, Globals.PortMap)
        If selectedPort Is Nothing Then Return

        ' The map is looked up again in currentConfig by port number, so the edit goes to the
        ' configuration's own PortMap rather than the combo item.
        Dim map As Globals.PortMap = currentConfig.GetPortMap(selectedPort.GetPort())
        Dim Revision As Globals.Revision = CType(cmbxRevisions.SelectedItem, Globals.Revision)

        If map Is Nothing OrElse Revision Is Nothing Then Return

        ' The driver fields are taken from the combos' displayed text, while the serial settings
        ' come from the selected Revision object.
        Dim vendor As String = cmbxVendors.Text()
        Dim device As String = cmbxDevices.Text()
        Dim rev As String = cmbxRevisions.Text()
        Dim params As Globals.SerialParams = New Globals.SerialParams(Revision.SerialSettings)

        map.portDefaultDriver.strVendor = vendor
        map.portDefaultDriver.strDevice = device
        map.portDefaultDriver.strRevision = rev

        ' Only RS232 and RS485 ports receive the revision's serial parameters. Other port types
        ' keep their existing ones.
        If (map.IsRS232Port() Or map.IsRS485Port()) Then
            map.portSerialParameters = params
        End If

        lblPortDefaultDriver.Text = map.portDefaultDriver.ToString
        ' The green label confirms that the default driver was stored in the port map.
        lblPortDefaultDriver.BackColor = Color.LightGreen
    End Sub

End Class
