' Moves data between the main form's command editor, the buttons and macros of the RCDevice
' singleton, and saved configuration files. SaveConfiguration reads button slots 0 to 47 into a
' new Configuration and writes it out. LoadConfiguration, LoadDefaultConfiguration and the New
' menu item rebuild currentConfig and push it back through SetButtonsByConfiguration and
' SetDeviceTypeByConfiguration. RefreshCommandDisplay fills the editor fields from a Command while
' autoCommandFieldsValidation is off, and the event handlers write field changes back into
' editCommand. Copy, paste, clear and swap operations keep their clipboard in copiedButton,
' copiedMacro and copiedCommand, and the Integer overloads resolve a button by visual index and
' then delegate to the object overloads.
Option Strict On
Option Explicit On

Imports System
Imports System.IO
Imports System.Resources

Partial Public Class frmMain

    ''' <summary>
    ''' Fills every command-editor control from lCommand; PasteCommand uses it to show the copied
    ''' command. The port is resolved first because its port map decides two things: the default
    ''' driver used when the command has no vendor, and whether the command combo is matched by
    ''' bytes or by name.
    ''' </summary>
    Private Sub RefreshCommandDisplay(ByVal lCommand As Command)
        ' This member updates the interface inputs according to a given command
        ' This member assumes the specific command was fully checked before calling.
        Dim currentPort As Ports
        Dim currentPortMap As PortMap
        Dim portName As String
        Dim driverVendor As String
        Dim driverDevice As String
        Dim driverRevision As String
        Dim commandString As String
        Dim found As Boolean
        Dim pMap As PortMap
        Dim bytes As Byte()
        Dim counter1 As Integer
        Dim responseCase As BranchCases
        Dim cmd1 As Command


        ' The flag stays False while the controls are set and goes back to True only at the end of
        ' this method. There is no Try/Finally, so an exception partway through leaves it False.
        Me.autoCommandFieldsValidation = False

        ' GetPort is cast to the Ports enum. Its ToString name is the key for matching PortMap
        ' entries in cmbxPorts and in the configuration.
        currentPort = CType(lCommand.GetPort, Ports)
        portName = currentConfig.GetPortMapDescription(currentPort.ToString)


        currentPortMap = Nothing
        found = False

        ' Scans the port combo in order; each item must be a PortMap or the CType throws. The
        ' first item whose portName equals the enum name is selected.
        For counter1 = 0 To cmbxPorts.Items.Count - 1
            currentPortMap = CType(cmbxPorts.Items.Item(counter1), PortMap)
            If currentPortMap.portName = currentPort.ToString Then
                cmbxPorts.SelectedIndex = counter1
                found = True
                Exit For
            End If
        Next

        ' After a failed scan, currentPortMap still holds the last item inspected, so it is reset
        ' to Nothing. The combo then falls back to its first entry, or is left alone when it has
        ' no items.
        If found = False Then
            currentPortMap = Nothing
            If cmbxPorts.Items.Count > 0 Then
                cmbxPorts.SelectedIndex = 0
            End If
        End If

        driverVendor = lCommand.GetVendor
        driverDevice = lCommand.GetDevice
        driverRevision = lCommand.GetRevision
        commandString = lCommand.GetCommand()

        ' pMap comes from the configuration rather than from the combo, so it can be non-Nothing
        ' even when no combo item matched.
        pMap = currentConfig.GetPortMap(currentPort)

        ' The default-driver fallback applies only when the port was found in the combo and the
        ' command has no vendor. For example, a command with an empty vendor on a port whose
        ' default driver is vendor V, device D, revision R shows V, D and R. A command that names
        ' its own vendor keeps its own device and revision, even if those are empty.
        If found = True And String.IsNullOrEmpty(driverVendor) = True Then
            If pMap IsNot Nothing Then
                If pMap.portDefaultDriver IsNot Nothing Then
                    driverVendor = pMap.portDefaultDriver.strVendor
                    driverDevice = pMap.portDefaultDriver.strDevice
                    driverRevision = pMap.portDefaultDriver.strRevision
                End If
            End If
        End If

        ' FindStringExact returns -1 for text that is absent, which clears the selection rather
        ' than leaving an old one. The three selections are made in vendor, device, revision
        ' order.
        Me.cmbxVendors.SelectedIndex = Me.cmbxVendors.FindStringExact(driverVendor)
        Me.cmbxDevices.SelectedIndex = Me.cmbxDevices.FindStringExact(driverDevice)
        Me.cmbxRevisions.SelectedIndex = Me.cmbxRevisions.FindStringExact(driverRevision)

        ' currentPortMap is Nothing when the port list is empty or when no entry matched. Relay
        ' and inner ports are matched by command bytes rather than by name.
        If currentPortMap IsNot Nothing AndAlso (currentPortMap.IsRelayPort() Or currentPortMap.IsInnerPort()) Then

            ' Selects the first combo command whose Bytes compare equal to lCommand.Bytes. If none
            ' match, the previous selection is left as it was.
            For counter1 = 0 To Me.cmbxCommands.Items.Count - 1
                If CompareCommandBytes(lCommand.Bytes, DirectCast(Me.cmbxCommands.Items(counter1), Command).Bytes) = True Then
                    Me.cmbxCommands.SelectedIndex = counter1
                    Exit For
                End If
            Next
        Else
            ' For other ports, a command with no command string is resolved through the port's
            ' default driver revision: the driver command with the same bytes supplies the name
            ' for the lookup below. If nothing matches, commandString stays empty and
            ' FindStringExact clears the combo.
            If String.IsNullOrEmpty(commandString) = True AndAlso pMap IsNot Nothing AndAlso pMap.portDefaultDriver IsNot Nothing AndAlso pMap.portDefaultDriver.GetRevision IsNot Nothing Then
                cmd1 = pMap.portDefaultDriver.GetRevision.GetCommandByBytes(lCommand.Bytes)
                If cmd1 IsNot Nothing Then
                    commandString = cmd1.GetName
                End If
            End If

            Me.cmbxCommands.SelectedIndex = Me.cmbxCommands.FindStringExact(commandString)

        End If

        ' The description box shows the command's own name, independent of which driver command
        ' was selected above.
        Me.txtCommandDescription.Text = lCommand.GetName

        ' The stored delay is scaled by the unit radio button. A GetDelay of 250 shows as 2.5 with
        ' rbnDelaySeconds checked and as 2500 otherwise, so 100 stored units make one second. CStr
        ' formats with the current culture's decimal separator.
        If Me.rbnDelaySeconds.Checked = True Then
            Me.txtDelay.Text = CStr(lCommand.GetDelay / 100)
        Else
            Me.txtDelay.Text = CStr(lCommand.GetDelay * 10)
        End If

        Me.txtResponseDelay.Text = CStr(lCommand.GetResponseDelay)

        ' No_Response and Response_Mismatch both turn waiting on; only Response_Mismatch also
        ' checks the specific-response box and enables its combo, and every other case clears
        ' both. Changing chkSpecificResponse.Checked here raises
        ' chkSpecificResponse_CheckedChanged, which writes back into editCommand.
        responseCase = lCommand.GetBranchCase

        If responseCase = BranchCases.No_Response Then
            Me.chkWaitForResponse.Checked = True
            Me.chkSpecificResponse.Checked = False
            Me.cmbxSpecificResponse.Enabled = False
        ElseIf responseCase = BranchCases.Response_Mismatch Then
            Me.chkWaitForResponse.Checked = True
            Me.chkSpecificResponse.Checked = True
            Me.cmbxSpecificResponse.Enabled = True
        Else
            Me.chkWaitForResponse.Checked = False
            Me.chkSpecificResponse.Checked = False
            Me.cmbxSpecificResponse.Enabled = False
        End If

        ' The query message is refreshed only after both check boxes hold their final state.
        Me.UpdateResponseQueryMessage()

        ' Response bytes are shown in the combo text through Globals.BytesVectorToMix; Nothing
        ' clears the text instead.
        bytes = lCommand.GetResponseBytes
        If bytes IsNot Nothing Then
            Me.cmbxSpecificResponse.Text = Globals.BytesVectorToMix(lCommand.GetResponseBytes)
            Me.RefreshSpecificResponse()
        Else
            Me.cmbxSpecificResponse.Text = ""

        End If

        ' LEDs and the command byte view are refreshed last, once every field above holds the new
        ' command's values.
        Me.RefreshLeds(lCommand)

        Me.RefreshCommandBytes()

        Me.autoCommandFieldsValidation = True

    End Sub


    ''' <summary>
    ''' The selected row becomes the command being edited. With no selection, SelectedItem is
    ''' Nothing and so is editCommand; an item that is not a Command makes CType throw.
    ''' </summary>
    Private Sub lstCommands_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCommands.SelectedIndexChanged
        editCommand = CType(Me.lstCommands.SelectedItem, Command)
        Me.RefreshCommandButtons()
        Me.RefreshCommandDisplay()
    End Sub


    ''' <summary>
    ''' The response combo is usable only while the box is checked, and the change goes straight
    ''' into editCommand through the quiet update. This also runs when RefreshCommandDisplay or
    ''' ClearAdvancedParameters set the box from code.
    ''' </summary>
    Private Sub chkSpecificResponse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSpecificResponse.CheckedChanged
        Me.cmbxSpecificResponse.Enabled = Me.chkSpecificResponse.Checked
        Me.UpdateResponseQueryMessage()
        Me.UpdateCommandWithParametersQuiet(Me.editCommand)
    End Sub


    ' save and load the configuration for the program
    Private Sub SaveConfiguration(ByVal fileName As String)
        ' save current button setup
        ' save to object first

        Dim newConfig As Configuration
        Dim counter1 As Integer
        Dim currentButton As RCButton
        Dim macro1 As RCMacro


        newConfig = New Configuration()


        ' Slots 0 to 47 are read by slot number from the RCDevice singleton. A slot that returns
        ' Nothing leaves its entry as the Configuration constructor made it. Each stored entry
        ' keeps the button's LogicalIndex and VisualIndex, which SetButtonsByConfiguration later
        ' uses to place it.
        For counter1 = 0 To 47
            currentButton = RCDevice.GetInstance().GetButton(CByte(counter1))

            If currentButton Is Nothing = False Then

                newConfig.buttons(counter1).logicalIndex = currentButton.LogicalIndex
                newConfig.buttons(counter1).visualIndex = currentButton.VisualIndex
                newConfig.buttons(counter1).mode = CInt(currentButton.GetMode)
                newConfig.buttons(counter1).autoToggle = currentButton.AutoToggle
                newConfig.buttons(counter1).name = currentButton.GetLabel
                newConfig.buttons(counter1).macrosCount = currentButton.MacrosCount

                ' Each macro is stored as its plain list of commands, in the order GetMacros
                ' yields them. On load, RCMacro.RCMacroListFromCommandsList turns these lists back
                ' into RCMacro objects.
                newConfig.buttons(counter1).macros = New List(Of List(Of Command))
                For Each macro1 In currentButton.GetMacros
                    newConfig.buttons(counter1).macros.Add(macro1.GetCommands())
                Next
            End If
        Next

        ' Special macros, port mappings and device properties are taken from existing objects
        ' rather than rebuilt, so the file reflects the device and currentConfig at the moment of
        ' saving.
        newConfig.specialMacros = RCDevice.GetInstance.SpecialMacros

        newConfig.portMappings = currentConfig.portMappings
        newConfig.deviceProps = currentConfig.deviceProps

        ' Writing to disk is left to Configuration.Save; this method only assembles the object.
        Configuration.Save(newConfig, fileName)

    End Sub

    ' load default setup
    Private Sub LoadDefaultConfiguration()

        ' Builds a fresh RC8IR configuration and applies it in the same sequence LoadConfiguration
        ' uses: device type, buttons, device type again, then special macros and their list.
        currentConfig = New Configuration()
        currentConfig.deviceProps.Type = DeviceTypes.RC8IR

        Me.SetDeviceTypeByConfiguration()
        Me.SetButtonsByConfiguration()
        Me.SetDeviceTypeByConfiguration()

        RCDevice.GetInstance.LoadSpecialMacros(currentConfig.specialMacros)

        Me.BuildSpecialMacrosList()

    End Sub

    ''' <summary>
    ''' Loads into a separate Configuration, so currentConfig is replaced only when
    ''' Configuration.Load returns True. On False, neither the form nor the device changes, and the
    ''' caller reports the failure.
    ''' </summary>
    Private Function LoadConfiguration(ByVal fileName As String) As Boolean
        ' load and return result

        Dim newConfig As Configuration
        Dim blnRes As Boolean
        Dim found As Boolean
        Dim currentDevice As DeviceProperties

        newConfig = New Configuration()

        blnRes = Configuration.Load(newConfig, fileName)

        If blnRes = True Then

            ' configuration is loaded to the object
            currentConfig = newConfig

            found = False

            ' A stored device type that matches no entry of devicePropertiesList is replaced by
            ' RC8IR, so this method never hands SetDeviceType a type that is missing from that
            ' list.
            For Each currentDevice In devicePropertiesList

                If currentConfig.deviceProps.Type = currentDevice.Type Then
                    found = True
                    Exit For
                End If
            Next


            If found = False Then
                currentConfig.deviceProps.Type = DeviceTypes.RC8IR
            End If

            ' Sequence as written: the device type is applied, the buttons are loaded into the
            ' device, and then the type is applied again over the loaded buttons.
            Me.SetDeviceTypeByConfiguration()

            ' update device with loaded configuration
            Me.SetButtonsByConfiguration()
            Me.SetDeviceTypeByConfiguration()

            ' newConfig and currentConfig are the same object at this point, so these are the
            ' special macros that were just loaded.
            RCDevice.GetInstance.LoadSpecialMacros(newConfig.specialMacros)
            Me.BuildSpecialMacrosList()


            Return True

        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Pushes currentConfig's button entries into the device buttons. visualIndex is one-based and
    ''' picks the target slot: entry k with visualIndex 12 is written into GetButton(11), and an
    ''' entry with visualIndex 0 is skipped.
    ''' </summary>
    Private Sub SetButtonsByConfiguration()
        ' device is updated according to current configuration

        Dim empty_config As Boolean
        Dim cfgIndex As Integer
        Dim logicalIndex As Integer
        Dim visualIndex As Integer
        Dim currentButton As RCButton
        Dim macro1 As RCMacro

        ' set default button distribution to physical buttons, if configuration is empty
        empty_config = True

        ' A configuration counts as empty when none of its 48 entries has visualIndex above 0. In
        ' that case entry k gets logical and visual index k + 1, so entry 0 lands on GetButton(0).
        For cfgIndex = 0 To 47
            If currentConfig.buttons(cfgIndex).visualIndex > 0 Then
                empty_config = False
                Exit For
            End If
        Next


        For cfgIndex = 0 To 47
            If empty_config = True Then
                logicalIndex = cfgIndex + 1
                visualIndex = cfgIndex + 1
            Else
                logicalIndex = currentConfig.buttons(cfgIndex).logicalIndex
                visualIndex = currentConfig.buttons(cfgIndex).visualIndex
            End If

            ' Load buttons
            If visualIndex > 0 Then
                currentButton = RCDevice.GetInstance.GetButton(CByte(visualIndex - 1))

                If currentButton Is Nothing = False Then

                    ' Existing macros are cleared before the configured command lists are
                    ' converted and set, so none of the button's earlier macros survive.
                    currentButton.ClearMacros()
                    currentButton.SetMacros(CType(RCMacro.RCMacroListFromCommandsList(currentConfig.buttons(cfgIndex).macros), List(Of RCMacro)))

                    For Each macro1 In currentButton.GetMacros
                    Next

                    ' The stored integer is cast back to ButtonModes. Mode, auto-toggle, label and
                    ' macro count all come from the same entry as the macros.
                    currentButton.SetMode(CType(currentConfig.buttons(cfgIndex).mode, ButtonModes))
                    currentButton.AutoToggle = currentConfig.buttons(cfgIndex).autoToggle
                    currentButton.SetLabel(currentConfig.buttons(cfgIndex).name)
                    currentButton.MacrosCount = currentConfig.buttons(cfgIndex).macrosCount
                End If
            End If
        Next

        ' update all button labels
        Me.RefreshButtonLabels()

    End Sub

    ''' <summary>
    ''' Applies currentConfig.deviceProps through SetDeviceType; the load paths call it both before
    ''' and after the buttons are loaded.
    ''' </summary>
    Private Sub SetDeviceTypeByConfiguration()
        ' update configuration by object
        Me.SetDeviceType(Me.currentConfig.deviceProps)
    End Sub

    ''' <summary>
    ''' Builds a new Configuration and makes it currentConfig. It has 48 button entries, each with
    ''' an empty command list, and one port map per Ports enum name. Nothing is pushed to the device
    ''' or the display.
    ''' </summary>
    Private Sub SetDefaultConfiguration()
        ' set each button's default configuration
        Dim newConfig As Configuration
        Dim newPortMap As PortMap
        Dim cfgIndex As Integer
        Dim portNames As String()
        Dim counter1 As Integer

        newConfig = New Configuration()
        ' cfgButton(47) allocates indices 0 to 47, matching the 48-slot loops used elsewhere in
        ' this form.
        newConfig.buttons = New cfgButton(47) {}

        For counter1 = 0 To 47
            newConfig.buttons(counter1) = New cfgButton
            newConfig.buttons(counter1).commands = New List(Of Command)
        Next

        ' set each port's default configuration
        portNames = System.Enum.GetNames(GetType(Globals.Ports))

        newConfig.portMappings = New List(Of PortMap)

        ' Each port map starts with its description equal to the enum name. A map is added only
        ' when GetPortMapIndex returns -1 for that name, so a name already present is not added
        ' twice.
        For counter1 = 0 To portNames.Length - 1
            newPortMap = New PortMap(portNames(counter1))
            cfgIndex = newConfig.GetPortMapIndex(portNames(counter1))
            If cfgIndex = -1 Then
                newPortMap.portDescription = portNames(counter1)
                newConfig.portMappings.Add(newPortMap)
            End If
        Next

        ' deviceProps is created only when the Configuration constructor left it Nothing.
        If newConfig.deviceProps Is Nothing Then
            newConfig.deviceProps = New DeviceProperties()
        End If

        currentConfig = newConfig

    End Sub

    ''' <summary>
    ''' Resets currentConfig in place rather than replacing it. Button entries lose their mode,
    ''' label, commands and macro contents; port mappings are rebuilt from the Ports enum; and the
    ''' device's special macros are loaded from Nothing. Fields the loop does not touch, such as
    ''' visualIndex, logicalIndex and autoToggle, keep their values.
    ''' </summary>
    Private Sub ClearConfiguration()
        ' erase the current configuration
        With currentConfig
            If .deviceProps Is Nothing Then
                .deviceProps = New DeviceProperties(DeviceTypes.RC8IR)
            End If

            ' Runs from index 0 to Length - 2; each entry it covers gets ButtonModes.Lighting, an
            ' empty label and a new empty command list.
            For x = 0 To .buttons.Length - 2
                .buttons(x).mode = CInt(ButtonModes.Lighting)
                .buttons(x).name = ""
                .buttons(x).commands = New List(Of Command)
                ' An entry without macros receives four empty lists. An entry that already has
                ' macros keeps its count, but each list is replaced by a new empty one, so a
                ' button with two macros still has two, both empty.
                If .buttons(x).macros Is Nothing Then
                    .buttons(x).macros = New List(Of List(Of Command))
                    .buttons(x).macros.Add(New List(Of Command))
                    .buttons(x).macros.Add(New List(Of Command))
                    .buttons(x).macros.Add(New List(Of Command))
                    .buttons(x).macros.Add(New List(Of Command))
                Else
                    For macroCounter = 0 To .buttons(x).macros.Count - 1
                        .buttons(x).macros(macroCounter) = New List(Of Command)
                    Next
                End If
            Next

            Dim portNames As String()
            Dim counter1 As Integer
            Dim newPortMap As PortMap
            Dim cfgIndex As Integer

            portNames = System.Enum.GetNames(GetType(Globals.Ports))


            ' Mappings are rebuilt the same way as in SetDefaultConfiguration, so any edited port
            ' descriptions return to the enum names.
            .portMappings = New List(Of PortMap)

            For counter1 = 0 To portNames.Length - 1
                newPortMap = New PortMap(portNames(counter1))
                cfgIndex = .GetPortMapIndex(portNames(counter1))
                If cfgIndex = -1 Then
                    newPortMap.portDescription = portNames(counter1)
                    .portMappings.Add(newPortMap)
                End If
            Next
        End With

        ' The special macro set is loaded from Nothing rather than from the configuration.
        ' RefreshPorts then redraws the port list from the rebuilt mappings.
        RCDevice.GetInstance.LoadSpecialMacros(Nothing)

        ' update display with defaults
        Me.RefreshPorts()

    End Sub

    ''' <summary>
    ''' After confirmation, the active button is deactivated, currentConfig is reset in place, the
    ''' reset entries are pushed to the device, and the device type is reapplied. ClearConfiguration
    ''' keeps each entry's visualIndex, so buttons return to the same slots; if every visualIndex is
    ''' 0, the identity layout is used.
    ''' </summary>
    Private Sub NewConfigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewConfigToolStripMenuItem.Click
        If MsgBox("This will discard the active configuration." & vbCrLf & _
                      "Are you sure?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, Nothing) = MsgBoxResult.Yes Then

            ' begin clean config
            Me.DeactivateDeviceButton()

            ' initialize default configuration
            Me.ClearConfiguration()

            Me.SetButtonsByConfiguration()
            Me.SetDeviceTypeByConfiguration()
            Me.DeactivateDeviceButton()
        End If
    End Sub

    ''' <summary>
    ''' The dialog result is compared as an integer with DialogResult.OK, so cancelling saves
    ''' nothing. The dialog opens in the process's current working directory.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Dim dlg As SaveFileDialog
        Dim res As Integer

        dlg = New SaveFileDialog()

        dlg.DefaultExt = "*.cfg"
        dlg.Filter = "Configuration Files (*.cfg)|*.cfg"
        dlg.InitialDirectory = Directory.GetCurrentDirectory()
        res = CInt(dlg.ShowDialog)

        If res = CInt(DialogResult.OK) Then
            ' want to save ?
            Me.SaveConfiguration(dlg.FileName)
        End If

    End Sub

    ''' <summary>
    ''' Views are refreshed only after a successful load. On failure, currentConfig is unchanged
    ''' because LoadConfiguration assigns it only on success.
    ''' </summary>
    Private Sub LoadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadToolStripMenuItem.Click
        Dim dlg As OpenFileDialog
        Dim res As Integer

        dlg = New OpenFileDialog()

        dlg.DefaultExt = "*.cfg"
        dlg.Filter = "Configuration Files (*.cfg)|*.cfg"
        dlg.InitialDirectory = Directory.GetCurrentDirectory()
        res = CInt(dlg.ShowDialog)

        If res = CInt(DialogResult.OK) Then
            If Me.LoadConfiguration(dlg.FileName) Then
                Me.RefreshPorts()
                Me.RefreshButtonLabels()
                Me.DeactivateDeviceButton()
                MsgBox("Configuration loaded successfully", MsgBoxStyle.Information)
            Else
                MsgBox("Configuration load failed", MsgBoxStyle.Critical)
            End If
        End If

    End Sub


    ''' <summary>
    ''' ShowDialog blocks until the dialog closes, so RefreshRemoteIPs reads whatever the dialog
    ''' left behind.
    ''' </summary>
    Private Sub SetRemoteIPsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Forms.dlgRemoteDeviceIP.ShowDialog()
        Me.RefreshRemoteIPs()
    End Sub


    ''' <summary>
    ''' Moves the selected command up one place in the active macro. SelectedIndex &lt;= 0 covers
    ''' both no selection (-1) and the first row, which cannot move up.
    ''' </summary>
    Private Sub btnCommandUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCommandUp.Click

        Dim currentCommands As List(Of Command)
        Dim currentSelectedCommandIndex As Integer

        If lstCommands.SelectedIndex <= 0 Then Exit Sub

        Dim currentMacro As RCMacro = Me.GetActiveMacro
        If currentMacro Is Nothing Then
            Exit Sub
        End If

        currentSelectedCommandIndex = lstCommands.SelectedIndex

        currentCommands = currentMacro.GetCommands()
        If currentCommands IsNot Nothing Then

            ' The macro's list is swapped first and the list box is rebuilt from it. The selection
            ' then follows the moved command: row 3 swaps with row 2 and row 2 is selected, so
            ' repeated clicks keep moving the same command.
            Me.SwitchCommands(currentCommands, currentSelectedCommandIndex - 1, currentSelectedCommandIndex)
            Me.RefreshCommandsList()

            lstCommands.SelectedIndex = currentSelectedCommandIndex - 1
        End If


    End Sub

    ''' <summary>
    ''' Mirror of btnCommandUp_Click: the last row and no selection are rejected, and row n swaps
    ''' with row n + 1.
    ''' </summary>
    Private Sub btnCommandDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCommandDown.Click

        Dim currentCommands As List(Of Command)
        Dim currentSelectedCommandIndex As Integer

        If lstCommands.SelectedIndex >= lstCommands.Items.Count - 1 Or lstCommands.SelectedIndex = -1 Then Exit Sub

        Dim currentMacro As RCMacro = Me.GetActiveMacro
        If currentMacro Is Nothing Then
            Exit Sub
        End If

        currentSelectedCommandIndex = lstCommands.SelectedIndex


        currentCommands = currentMacro.GetCommands()
        If currentCommands IsNot Nothing Then
            Me.SwitchCommands(currentCommands, currentSelectedCommandIndex, currentSelectedCommandIndex + 1)
            Me.RefreshCommandsList()
            lstCommands.SelectedIndex = currentSelectedCommandIndex + 1
        End If


    End Sub


    ' Tools

    ' list
    Private Sub BubbleSwitchCommands(ByRef commands As List(Of Command), ByVal index1 As Integer, ByVal index2 As Integer)
        Dim counter1 As Integer
        Dim mn As Integer
        Dim mx As Integer

        ' Moves the item at the lower index to the higher index by adjacent swaps, whichever
        ' argument is larger. For indices 4 and 1, the swaps are (1,2), (2,3), (3,4): the item
        ' from 1 ends at 4 and the items from 2 to 4 each move down one. Equal indices do nothing.
        If index1 > index2 Then
            mn = index2
            mx = index1
        Else
            mn = index1
            mx = index2
        End If

        For counter1 = mn To mx - 1
            Me.SwitchCommands(commands, counter1, counter1 + 1)
        Next
    End Sub

    ''' <summary>
    ''' Exchanges two entries of the list object in place. A Nothing list, or either index at or
    ''' beyond Count, returns without change.
    ''' </summary>
    Private Sub SwitchCommands(ByRef commands As List(Of Command), ByVal index1 As Integer, ByVal index2 As Integer)
        Dim com1 As Command

        If commands Is Nothing Then
            Exit Sub
        End If

        If index1 >= commands.Count Or index2 >= commands.Count Then
            Exit Sub
        End If

        com1 = commands(index1)
        commands(index1) = commands(index2)
        commands(index2) = com1

    End Sub


    ' listbox
    Private Sub BubbleSwitchListBoxItems(ByRef control As ListBox, ByVal index1 As Integer, ByVal index2 As Integer)
        Dim counter1 As Integer
        Dim mn As Integer
        Dim mx As Integer

        If index1 > index2 Then
            mn = index2
            mx = index1
        Else
            mn = index1
            mx = index2
        End If

        ' Same adjacent-swap walk as BubbleSwitchCommands, applied to the list box items directly
        ' instead of to a backing list.
        For counter1 = mn To mx - 1
            Me.SwitchListBoxItems(control, counter1, counter1 + 1)
        Next

    End Sub

    ''' <summary>
    ''' Both items are read before either is written, so neither is lost in the exchange; an index
    ''' at or beyond Count returns without change.
    ''' </summary>
    Private Sub SwitchListBoxItems(ByRef control As ListBox, ByVal index1 As Integer, ByVal index2 As Integer)
        Dim obj1 As Object
        Dim obj2 As Object

        If index1 >= control.Items.Count Or index2 >= control.Items.Count Then
            Exit Sub
        End If


        obj1 = control.Items(index1)
        obj2 = control.Items(index2)
        control.Items(index1) = obj2
        control.Items(index2) = obj1

    End Sub

    ' visual

    Private Function GetButtonLabel(ByVal index1 As Integer) As Label
        Dim lbl As Label

        ' Any failure while indexing deviceLabels or casting to Label, such as an index out of
        ' range, becomes a Nothing result, so callers must check for Nothing.
        Try
            lbl = CType(Me.deviceLabels(index1), Label)
        Catch ex As Exception
            lbl = Nothing
        End Try

        Return lbl

    End Function


    ''' <summary>
    ''' This toggle and the two below keep a menu item's check mark and a group's visibility in
    ''' step, both set from the same Boolean.
    ''' </summary>
    Private Sub ToggleShowDelay(ByVal mode As Boolean)
        If mode = True Then
            Me.ShowDelayToolStripMenuItem.Checked = True
            Me.grpDelay.Visible = True
        Else
            Me.ShowDelayToolStripMenuItem.Checked = False
            Me.grpDelay.Visible = False
        End If

    End Sub


    Private Sub ToggleShowButtonLighting(ByVal mode As Boolean)
        If mode = True Then
            Me.ShowButtonLightingToolStripMenuItem.Checked = True
            Me.grpButtonLighting.Visible = True
        Else
            Me.ShowButtonLightingToolStripMenuItem.Checked = False
            Me.grpButtonLighting.Visible = False
        End If

    End Sub


    Private Sub ToggleShowResponseQuerying(ByVal mode As Boolean)
        If mode = True Then
            Me.ShowResponseQueryingToolStripMenuItem.Checked = True
            Me.grpResponse.Visible = True
        Else
            Me.ShowResponseQueryingToolStripMenuItem.Checked = False
            Me.grpResponse.Visible = False
        End If
    End Sub

    ' Commands

    Private Sub ClearAllParameters()
        ' The parameterless form leaves the command list selection as it is.
        Me.ClearAllParameters(False)
    End Sub

    Private Sub ClearAllParameters(ByVal isNewCommand As Boolean)
        ' Setting SelectedIndex to -1 raises lstCommands_SelectedIndexChanged when a row was
        ' selected, which sets editCommand to Nothing before the other fields are cleared.
        If isNewCommand = True Then
            Me.lstCommands.SelectedIndex = -1
        End If
        Me.cmbxVendors.SelectedIndex = -1
        Me.cmbxDevices.SelectedIndex = -1
        Me.cmbxRevisions.SelectedIndex = -1
        Me.cmbxCommands.SelectedIndex = -1
        ' The port combo is never left blank while it has items; it falls back to the first port.
        If Me.cmbxPorts.Items.Count > 0 Then
            Me.cmbxPorts.SelectedIndex = 0
        Else
            Me.cmbxPorts.SelectedIndex = -1
        End If
        Me.txtCommandDescription.Text = ""
        Me.RefreshCommandBytes(False)

        Me.ClearAdvancedParameters()

    End Sub

    Private Sub ClearAdvancedParameters()

        ' Advanced defaults are zero delay, no waiting, a response delay of 1 and no specific
        ' response. Unchecking chkSpecificResponse can raise its CheckedChanged handler, which
        ' writes into editCommand.
        Me.txtDelay.Text = CStr(0)
        Me.chkWaitForResponse.Checked = False
        Me.txtResponseDelay.Text = CStr(1)
        Me.chkSpecificResponse.Checked = False
        Me.cmbxSpecificResponse.Text = ""

    End Sub

    ''' <summary>
    ''' The modal dialog blocks until it closes. Vendors are then reloaded so changes made in the
    ''' dialog appear before the current command is redisplayed.
    ''' </summary>
    Private Sub DoManageDrivers()
        ' show "Manage Drivers" dialog
        My.Forms.ManageDriversDlg.ShowDialog()
        Me.RefreshVendors()
        Me.RefreshCommandDisplay()

    End Sub

    Private Sub ManageDriversToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManageDriversToolStripMenuItem.Click
        Me.DoManageDrivers()

    End Sub

    ''' <summary>
    ''' Recomputed each time the Edit menu opens. With no active macro, all three items are off.
    ''' Otherwise copy needs at least one command, paste needs copiedMacro, and clear is always on.
    ''' Paste is gated here because PasteMacro(RCMacro) does not check copiedMacro itself.
    ''' </summary>
    Private Sub EditToolStripMenuItem_DropDownOpened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.DropDownOpened

        If Me.GetActiveMacro Is Nothing Then
            Me.CopyMacroToolStripMenuItem.Enabled = False
            Me.PasteMacroToolStripMenuItem.Enabled = False
            Me.ClearMacroToolStripMenuItem.Enabled = False
        Else
            If Me.GetActiveMacro.GetCommandsCount = 0 Then
                Me.CopyMacroToolStripMenuItem.Enabled = False
            Else
                Me.CopyMacroToolStripMenuItem.Enabled = True
            End If

            If Me.copiedMacro Is Nothing Then
                Me.PasteMacroToolStripMenuItem.Enabled = False
            Else
                Me.PasteMacroToolStripMenuItem.Enabled = True

            End If

            Me.ClearMacroToolStripMenuItem.Enabled = True

        End If

    End Sub

    ' button

    Private Sub CopyButton(ByVal currentButton As RCButton)
        ' This member copies the current button to an internal variable

        If currentButton Is Nothing Then
            Exit Sub
        End If

        ' copiedButton is a fresh RCButton filled by CopyFromOther, not a reference to the
        ' device's button, so later pastes read from a distinct object.
        Me.copiedButton = New RCButton()
        Me.copiedButton.CopyFromOther(currentButton)

    End Sub


    Private Sub CopyButton(ByVal buttonIndex As Integer)
        ' This member copies the current button to an internal variable
        Dim currentButton As RCButton

        ' CByte throws OverflowException for indices outside 0 to 255; a lookup that finds no
        ' button returns quietly.
        currentButton = RCDevice.GetInstance().GetButtonByVisualIndex(CByte(buttonIndex))

        If currentButton Is Nothing Then
            Exit Sub
        Else

            CopyButton(currentButton)

        End If

    End Sub


    Private Sub PasteButton(ByVal currentButton As RCButton)
        ' This member pastes the internal button over to the current one

        If currentButton Is Nothing Then
            Exit Sub
        End If

        If Me.copiedButton Is Nothing Then
            Exit Sub
        End If

        ' Answering No leaves the button unchanged. After the copy, the button, mode, label and
        ' command views are all redrawn, since any of them may now differ.
        If MsgBox("Warning!" & vbCrLf & _
            "You are about to replace a button." & vbCrLf & _
            "Are you sure?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, Nothing) = MsgBoxResult.No Then
            Exit Sub
        End If

        currentButton.CopyFromOther(Me.copiedButton)


        Me.RefreshButtons()
        Me.RefreshButtonMode()
        Me.RefreshButtonLabel()
        Me.RefreshCommandsList()

    End Sub

    Private Sub PasteButton(ByVal buttonIndex As Integer)
        ' This member pastes the internal button over to the current one
        Dim currentButton As RCButton

        currentButton = RCDevice.GetInstance().GetButtonByVisualIndex(CByte(buttonIndex))

        ' copiedButton is checked here and again in PasteButton(RCButton), so the prompt appears
        ' only when there is something to paste.
        If Me.copiedButton Is Nothing Or currentButton Is Nothing Then
            Exit Sub
        End If

        PasteButton(currentButton)

    End Sub


    ''' <summary>
    ''' Same confirm-then-refresh flow as PasteButton, with ResetDefault in place of the copy.
    ''' </summary>
    Private Sub ClearButton(ByVal currentButton As RCButton)

        If currentButton Is Nothing Then
            Exit Sub
        End If

        If MsgBox("Warning!" & vbCrLf & _
            "You are about to clear a button." & vbCrLf & _
            "Are you sure?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, Nothing) = MsgBoxResult.No Then
            Exit Sub
        End If

        currentButton.ResetDefault()

        Me.RefreshButtons()
        Me.RefreshButtonMode()
        Me.RefreshButtonLabel()
        Me.RefreshCommandsList()

    End Sub

    Private Sub ClearButton(ByVal buttonIndex As Integer)
        ' This member clears the button at the given index
        Dim currentButton As RCButton

        currentButton = RCDevice.GetInstance().GetButtonByVisualIndex(CByte(buttonIndex))

        If currentButton Is Nothing Then
            Exit Sub
        End If

        ClearButton(currentButton)

    End Sub

    ' macro

    Private Sub CopyMacro(ByVal currentMacro As RCMacro)
        ' This member copies the current macro to an internal variable

        If currentMacro Is Nothing Then
            Exit Sub
        End If

        ' The clipboard holds the result of GetCommandsCopy rather than the macro itself. The
        ' parameterless overload copies the active macro; the Integer overload copies that
        ' button's current macro.
        Me.copiedMacro = currentMacro.GetCommandsCopy()

    End Sub


    Private Sub CopyMacro(ByVal buttonIndex As Integer)
        ' This member copies the current macro to an internal variable
        Dim currentButton As RCButton
        Dim currentMacro As RCMacro

        currentButton = RCDevice.GetInstance().GetButtonByVisualIndex(CByte(buttonIndex))

        If currentButton Is Nothing Then
            Exit Sub
        Else

            currentMacro = currentButton.GetCurrentMacro
            CopyMacro(currentMacro)

        End If

    End Sub

    Private Sub CopyMacro()

        CopyMacro(Me.GetActiveMacro)

    End Sub


    ''' <summary>
    ''' copiedMacro is not checked here; PasteMacro(Integer) and the Edit menu's enabling rule keep
    ''' it from being Nothing on those paths. The clipboard is not cleared after use, so one copy
    ''' can be pasted several times.
    ''' </summary>
    Private Sub PasteMacro(ByVal currentMacro As RCMacro)
        ' This member pastes the internal macro over to the current one

        If currentMacro Is Nothing Then
            Exit Sub
        End If

        If MsgBox("Warning!" & vbCrLf & _
            "You are about to replace a macro." & vbCrLf & _
            "Are you sure?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, Nothing) = MsgBoxResult.No Then
            Exit Sub
        End If

        currentMacro.SetCommandsCopy(copiedMacro)

        ' update visible command list
        Me.RefreshCommandsList()

    End Sub

    Private Sub PasteMacro(ByVal buttonIndex As Integer)
        ' This member pastes the internal macro over to the current one
        Dim currentButton As RCButton
        Dim currentMacro As RCMacro

        currentButton = RCDevice.GetInstance().GetButtonByVisualIndex(CByte(buttonIndex))

        If Me.copiedMacro Is Nothing Or currentButton Is Nothing Then
            Exit Sub
        Else

            currentMacro = currentButton.GetCurrentMacro
            PasteMacro(currentMacro)

        End If

    End Sub

    Private Sub PasteMacro()

        PasteMacro(Me.GetActiveMacro)

    End Sub


    Private Sub ClearMacro(ByVal currentMacro As RCMacro)
        ' This member clears the commands of the given macro

        If currentMacro Is Nothing Then
            Exit Sub
        End If

        If MsgBox("Warning!" & vbCrLf & _
            "You are about to clear a macro." & vbCrLf & _
            "Are you sure?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, Nothing) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The list returned by GetCommands is emptied in place, so the macro keeps the same list
        ' object, now empty.
        currentMacro.GetCommands().Clear()

        Me.RefreshCommandsList()

    End Sub

    Private Sub ClearMacro(ByVal buttonIndex As Integer)
        ' This member clears the current macro of the given button
        Dim currentButton As RCButton
        Dim currentMacro As RCMacro

        currentButton = RCDevice.GetInstance().GetButtonByVisualIndex(CByte(buttonIndex))

        If currentButton Is Nothing Then
            Exit Sub
        Else

            currentMacro = currentButton.GetCurrentMacro
            ClearMacro(currentMacro)

        End If

    End Sub

    Private Sub ClearMacro()

        ClearMacro(Me.GetActiveMacro)

    End Sub


    ' command
    Private Sub CopyCommand()
        ' The command is built from the current editor fields, not from the selected list item, so
        ' unsaved edits are included. A False from UpdateCommandWithParameters leaves the previous
        ' clipboard untouched.
        Dim currentCommand As New Command()


        ' the command is filled with data from visual fields
        If UpdateCommandWithParameters(currentCommand) = False Then
            Exit Sub
        End If

        If currentCommand Is Nothing Then
            Exit Sub
        Else
            ' The clipboard stores a new Command made with the Command(Command) constructor.
            Me.copiedCommand = New Command(currentCommand)
        End If

    End Sub


    ''' <summary>
    ''' Pasting only loads the copied command into the editor fields through RefreshCommandDisplay;
    ''' nothing is added to a macro here.
    ''' </summary>
    Private Sub PasteCommand()

        If Me.copiedCommand Is Nothing Then
            Exit Sub
        End If

        ' visual command fields are updated with pasted command values
        Me.RefreshCommandDisplay(copiedCommand)

    End Sub


    ''' <summary>
    ''' Only each button's current macro is swapped; labels, modes and other macros stay put. A
    ''' throwaway RCButton's current macro holds button1's commands during the three SetCommands
    ''' steps.
    ''' </summary>
    Private Sub SwapMacros(ByVal buttonIndex1 As Integer, ByVal buttonIndex2 As Integer)
        ' This member swaps the macros of the two buttons
        Dim button1 As RCButton
        Dim button2 As RCButton
        Dim currentButton As New RCButton()

        button1 = RCDevice.GetInstance().GetButtonByVisualIndex(CByte(buttonIndex1))
        button2 = RCDevice.GetInstance().GetButtonByVisualIndex(CByte(buttonIndex2))

        If button1 Is Nothing Or button2 Is Nothing Then
            Exit Sub
        End If

        ' first button's commands are copied into a temporary button
        currentButton.GetCurrentMacro.SetCommands(button1.GetCurrentMacro.GetCommands())


        ' second button's commands are copied into first button
        button1.GetCurrentMacro.SetCommands(button2.GetCurrentMacro.GetCommands())

        ' temporary button's commands are copied into second button
        button2.GetCurrentMacro.SetCommands(currentButton.GetCurrentMacro.GetCommands())

        Me.RefreshCommandsList()

    End Sub

    ''' <summary>
    ''' Swaps the labels through a temporary string, redraws them, and then activates the button at
    ''' buttonIndex1. From SwapLabelMenuItem_Click, that is the button that was current before the
    ''' swap.
    ''' </summary>
    Private Sub SwapLabels(ByVal buttonIndex1 As Integer, ByVal buttonIndex2 As Integer)
        ' This member swaps the labels of the two buttons
        Dim button1 As RCButton
        Dim button2 As RCButton
        Dim label1 As String

        button1 = RCDevice.GetInstance().GetButtonByVisualIndex(CByte(buttonIndex1))
        button2 = RCDevice.GetInstance().GetButtonByVisualIndex(CByte(buttonIndex2))

        If button1 Is Nothing Or button2 Is Nothing Then
            Exit Sub
        End If

        ' first button label is kept temporarily
        label1 = button1.GetLabel

        ' second button label is copied into first button
        button1.SetLabel(button2.GetLabel)

        ' second button is filled with first button's label
        button2.SetLabel(label1)

        Me.RefreshButtonLabel()
        Me.RefreshButtonLabels()
        Me.ActivateDeviceButton(buttonIndex1)

    End Sub


    ''' <summary>
    ''' Both snapshots are taken before either button is overwritten: newButton holds button1's data
    ''' and temporaryButton holds button2's. Each CopyFromOther therefore reads from a snapshot,
    ''' never from a button already overwritten. Nothing happens when either argument is Nothing.
    ''' </summary>
    Private Sub SwapButtons(ByVal button1 As RCButton, ByVal button2 As RCButton)
        Dim newButton As New RCButton()
        Dim temporaryButton As New RCButton()

        If button1 Is Nothing Or button2 Is Nothing Then
            Exit Sub
        End If

        newButton.CopyFromOther(button1)
        temporaryButton.CopyFromOther(button2)

        'first button now has button2's data
        button1.CopyFromOther(temporaryButton)

        'second button now has button1's data
        button2.CopyFromOther(newButton)

        Me.RefreshButtons()
        Me.RefreshButtonMode()
        Me.RefreshButtonLabel()
        Me.RefreshCommandsList()


    End Sub

    ''' <summary>
    ''' Both lookups are passed straight through; a Nothing result is handled by the RCButton
    ''' overload.
    ''' </summary>
    Private Sub SwapButtons(ByVal buttonIndex1 As Integer, ByVal buttonIndex2 As Integer)
        ' This member swaps the two buttons

        SwapButtons( _
            RCDevice.GetInstance().GetButtonByVisualIndex(CByte(buttonIndex1)), _
            RCDevice.GetInstance().GetButtonByVisualIndex(CByte(buttonIndex2)) _
                   )

    End Sub


    ' event
    Private Sub CopyMacroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyMacroToolStripMenuItem.Click
        CopyMacro()
    End Sub

    Private Sub PasteMacroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteMacroToolStripMenuItem.Click
        PasteMacro()
    End Sub

    ''' <summary>
    ''' SourceControl is the control the context menu was opened on, so copy, paste and clear act on
    ''' the right-clicked button, which need not be the active one.
    ''' </summary>
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        Dim buttonIndex As Integer

        buttonIndex = GetButtonIndexByControl(Me.ContextMenuDeviceButton.SourceControl)

        CopyButton(buttonIndex)

    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        Dim buttonIndex As Integer

        buttonIndex = GetButtonIndexByControl(Me.ContextMenuDeviceButton.SourceControl)

        PasteButton(buttonIndex)

    End Sub

    Private Sub ClearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearToolStripMenuItem.Click
        Dim buttonIndex As Integer

        buttonIndex = GetButtonIndexByControl(Me.ContextMenuDeviceButton.SourceControl)

        ClearButton(buttonIndex)
    End Sub


    ''' <summary>
    ''' Swaps the current macro of the active button with that of the right-clicked button.
    ''' </summary>
    Private Sub SwapMacroMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim buttonIndex As Integer

        buttonIndex = GetButtonIndexByControl(Me.ContextMenuDeviceButton.SourceControl)

        SwapMacros(RCDevice.GetInstance().GetCurrentButtonIndex(), buttonIndex)
    End Sub


    Private Sub SwapLabelMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SwapLabelMenuItem.Click
        Dim buttonIndex As Integer

        buttonIndex = GetButtonIndexByControl(Me.ContextMenuDeviceButton.SourceControl)

        SwapLabels(RCDevice.GetInstance().GetCurrentButtonIndex(), buttonIndex)
    End Sub

End Class
