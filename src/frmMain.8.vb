' Handles the macro editor and device connection on the main form. It rebuilds the command list
' and the enabled state of its buttons, highlights toggle macros that hold commands, and changes
' the driver-command controls to match the selected port. It also connects to and disconnects from
' the device over UDP or serial, and edits per-command LED states on a panel of generated buttons.
' The RCDevice, CommSocket and Settings singletons hold the shared state. After most UI edits, the
' result is written back to editCommand through UpdateCommandWithParametersQuiet.
#Region " Imports "

Imports System
Imports System.IO.Ports

#End Region ' Imports

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Macros events "

    ''' <summary>
    ''' Refreshes whichever list belongs to the open device tab, then marks in bold dark blue each
    ''' toggle radio button whose macro holds at least one command.
    ''' </summary>
    Public Sub RefreshActiveMacroSource()
        If tabsDevice.SelectedTab.Name = tabDeviceFrontPanel.Name Then
            RefreshButtons()
        ElseIf tabsDevice.SelectedTab.Name = tabDeviceSpecialMacros.Name Then
            RefreshSpecialMacros()
        End If

        ' With nothing selected in cmbxButtonMode the mode stays DISABLED, so the highlighting
        ' block below is skipped entirely.
        Dim eMode As Globals.ButtonModes = Globals.ButtonModes.DISABLED

        Dim modeOption As Globals.ButtonModeOption = cmbxButtonMode.SelectedItem
        If Not modeOption Is Nothing Then
            eMode = CType(cmbxButtonMode.SelectedItem, Globals.ButtonModeOption).Mode
        End If

        Dim button As RCButton = RCDevice.GetInstance().GetCurrentButton()
        ' Only the two toggle modes change the radio buttons. In any other mode their fonts and
        ' colours keep whatever the last toggle-mode call left on them.
        If Not button Is Nothing AndAlso (eMode = Globals.ButtonModes.MACRO_TOGGLE_PRESS_RELEASE Or eMode = Globals.ButtonModes.MACRO_TOGGLE_STATES) Then

            Dim fontToggle1 As FontStyle = FontStyle.Regular
            Dim fontToggle2 As FontStyle = FontStyle.Regular
            Dim fontToggle3 As FontStyle = FontStyle.Regular
            Dim fontToggle4 As FontStyle = FontStyle.Regular

            Dim colorDefault As Color = Color.Black
            Dim colorActive As Color = Color.DarkBlue

            Dim clr1 As Color = colorDefault
            Dim clr2 As Color = colorDefault
            Dim clr3 As Color = colorDefault
            Dim clr4 As Color = colorDefault

            ' Press/release mode checks macros 0 and 1, and toggle-states mode checks macros 0 to
            ' 3. For example, in toggle-states mode with only macro 2 holding three commands, only
            ' rbnToggle3 becomes bold and dark blue.
            If eMode = Globals.ButtonModes.MACRO_TOGGLE_PRESS_RELEASE Then
                If button.GetMacro(0).GetCommands().Count > 0 Then
                    clr1 = colorActive
                    fontToggle1 = FontStyle.Bold
                End If
                If button.GetMacro(1).GetCommands().Count > 0 Then
                    clr2 = colorActive
                    fontToggle2 = FontStyle.Bold
                End If
            ElseIf eMode = Globals.ButtonModes.MACRO_TOGGLE_STATES Then
                If button.GetMacro(0).GetCommands().Count > 0 Then
                    clr1 = colorActive
                    fontToggle1 = FontStyle.Bold
                End If
                If button.GetMacro(1).GetCommands().Count > 0 Then
                    clr2 = colorActive
                    fontToggle2 = FontStyle.Bold
                End If
                If button.GetMacro(2).GetCommands().Count > 0 Then
                    clr3 = colorActive
                    fontToggle3 = FontStyle.Bold
                End If
                If button.GetMacro(3).GetCommands().Count > 0 Then
                    clr4 = colorActive
                    fontToggle4 = FontStyle.Bold
                End If
            End If

            ' Each font is rebuilt from the current one with the style replaced. A radio button
            ' whose macro has been emptied therefore drops back to Regular on the next refresh.
            rbnToggle1.Font = New Font(rbnToggle1.Font, fontToggle1)
            rbnToggle2.Font = New Font(rbnToggle2.Font, fontToggle2)
            rbnToggle3.Font = New Font(rbnToggle3.Font, fontToggle3)
            rbnToggle4.Font = New Font(rbnToggle4.Font, fontToggle4)

            rbnToggle1.ForeColor = clr1
            rbnToggle2.ForeColor = clr2
            rbnToggle3.ForeColor = clr3
            rbnToggle4.ForeColor = clr4

        End If

    End Sub
#End Region ' Macros events

#Region " Commands manipulations "

    ''' <summary>
    ''' Refreshes without keeping the selection, so the list ends up with nothing selected.
    ''' </summary>
    Private Sub RefreshCommandsList()
        RefreshCommandsList(False)
    End Sub

    ''' <summary>
    ''' Refills lstCommands from the active macro and then refreshes every control that depends on
    ''' the list. If there is no active macro, nothing is touched.
    ''' </summary>
    Private Sub RefreshCommandsList(ByVal rememberSelectedItem As Boolean)
        Dim macro As RCMacro = GetActiveMacro()
        If macro Is Nothing Then Exit Sub
        Dim commands As List(Of Command) = macro.GetCommands()

        Dim selectedIndexBefore As Integer = -1
        ' The index is read before Clear, because clearing the items also clears the selection.
        If rememberSelectedItem Then selectedIndexBefore = lstCommands.SelectedIndex

        lstCommands.Items.Clear()
        If Not commands Is Nothing Then
            Dim command As Command
            For Each command In commands
                lstCommands.Items.Add(command)
            Next
        End If

        ' The handler is detached so that restoring the selection does not run
        ' lstCommands_SelectedIndexChanged. An earlier index of -1 passes this test and leaves the
        ' list unselected. If the index is now past the end, nothing is restored: for example,
        ' index 4 with only four items left means no selection.
        If rememberSelectedItem AndAlso selectedIndexBefore < lstCommands.Items.Count Then
            RemoveHandler lstCommands.SelectedIndexChanged, AddressOf Me.lstCommands_SelectedIndexChanged
            lstCommands.SelectedIndex = selectedIndexBefore
            AddHandler lstCommands.SelectedIndexChanged, AddressOf Me.lstCommands_SelectedIndexChanged
        End If

        ' The order matters. The buttons depend on the selection, the display depends on the
        ' selected item, and the toggle highlight reads the macros' command counts.
        RefreshCommandButtons()
        RefreshCommandDisplay()
        RefreshActiveMacroSource()
    End Sub

    ''' <summary>
    ''' Editing, deleting, moving and the parameter groups all need a selected command, so they
    ''' share one enabled state.
    ''' </summary>
    Private Sub RefreshCommandButtons()
        If lstCommands.SelectedIndex = -1 Then
            btnModify.Enabled = False
            btnDelete.Enabled = False
            btnCommandUp.Enabled = False
            btnCommandDown.Enabled = False
            grpRCCommand.Enabled = False
            grpDelay.Enabled = False
            grpButtonLighting.Enabled = False
            grpResponse.Enabled = False
        Else
            btnModify.Enabled = True
            btnDelete.Enabled = True
            btnCommandUp.Enabled = True
            btnCommandDown.Enabled = True
            grpRCCommand.Enabled = True
            grpDelay.Enabled = True
            grpButtonLighting.Enabled = True
            grpResponse.Enabled = True
        End If

        ' New is blocked once the list has reached the macro's command limit.
        If IsMacroFull(GetActiveMacro()) Then
            btnNew.Enabled = False
        Else
            btnNew.Enabled = True
        End If

        ' Duplicate needs both a selected command and room for one more.
        If (IsMacroFull(GetActiveMacro())) Or (lstCommands.SelectedIndex = -1) Then
            btnDuplicate.Enabled = False
        Else
            btnDuplicate.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Compares the number of items shown in lstCommands, not the macro's own list, with the
    ''' macro's limit. The result only fits a macro whose commands are the ones currently listed. A
    ''' Nothing macro counts as not full. Example: a limit of 16 with 16 items listed returns True.
    ''' </summary>
    Public Function IsMacroFull(ByVal macro As RCMacro) As Boolean
        If (macro Is Nothing) Then Return False
        Return (lstCommands.Items.Count >= macro.GetMaxCommandsCount())
    End Function

#End Region ' Commands manipulations

#Region " Buttons and Toggles "

    ''' <summary>
    ''' buttonIndex is 1-based and GetButton is 0-based, hence the minus one. An index of 0 or less,
    ''' such as "no current button", is ignored.
    ''' </summary>
    Private Sub SetButtonMode(ByVal buttonIndex As Integer, ByVal buttonMode As Globals.ButtonModes)
        If buttonIndex < 1 Then Exit Sub
        Dim button As RCButton = RCDevice.GetInstance().GetButton(buttonIndex - 1)
        If Not button Is Nothing Then
            button.SetMode(buttonMode)
        End If
    End Sub

    ''' <summary>
    ''' Passes the current button index unchanged into the 1-based overload above.
    ''' </summary>
    Private Sub SetButtonMode(ByVal buttonMode As Globals.ButtonModes)
        SetButtonMode(RCDevice.GetInstance().GetCurrentButtonIndex(), buttonMode)
    End Sub

    ''' <summary>
    ''' Stores the label and redraws all button labels. lblButtonName is only changed for the
    ''' current button, and only when it has no fixed label, so a fixed label takes precedence on
    ''' screen.
    ''' </summary>
    Private Sub SetButtonLabel(ByVal buttonIndex As Integer, ByVal buttonLabel As String)
        If buttonIndex < 1 Then Exit Sub
        Dim button As RCButton = RCDevice.GetInstance().GetButton(buttonIndex - 1)
        If Not button Is Nothing Then
            button.SetLabel(buttonLabel)
            RefreshButtonLabels()
            If buttonIndex = RCDevice.GetInstance().GetCurrentButtonIndex() Then
                If String.IsNullOrEmpty(button.GetFixedLabel()) Then
                    lblButtonName.Text = buttonLabel
                End If
            End If
        End If
    End Sub

    Private Sub SetButtonLabel(ByVal buttonLabel As String)
        SetButtonLabel(RCDevice.GetInstance().GetCurrentButtonIndex(), buttonLabel)
    End Sub


#End Region ' Buttons and Toggles

#Region " Communication port for driver commands "


    ''' <summary>
    ''' Appends two driver commands whose single bytes are 0 for Open and 1 for Close to
    ''' cmbxCommands. Existing items are kept, so the caller must clear the list first if duplicates
    ''' matter.
    ''' </summary>
    Private Sub AddOpenCloseCommands()
        Dim openCommand As New Command("Open")
        Dim closeCommand As New Command("Close")

        Dim bytesOpen() As Byte = New Byte() {&H0}
        Dim bytesClose() As Byte = New Byte() {&H1}

        openCommand.SetBytes(bytesOpen)
        openCommand.isDriverCommand = True
        closeCommand.SetBytes(bytesClose)
        closeCommand.isDriverCommand = True

        cmbxCommands.Items.Add(openCommand)
        cmbxCommands.Items.Add(closeCommand)
    End Sub

    ''' <summary>
    ''' Shows and enables the driver-command controls that suit the kind of port selected. Empty
    ''' ports show nothing. Relay and inner ports show only a command list. Other ports show the
    ''' vendor, device, revision and command cascade, and IR ports hide the raw bytes.
    ''' </summary>
    Private Sub cmbxPorts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbxPorts.SelectedIndexChanged

        Dim portMap As Globals.PortMap
        ' No selection is treated as an empty PortMap, so it follows the same path as the empty
        ' port.
        If cmbxPorts.SelectedIndex = -1 Then
            portMap = New Globals.PortMap("", "")
        Else
            portMap = cmbxPorts.SelectedItem
        End If

        Dim strPortName As String = portMap.portName

        ' A response can only be awaited on ports that are not empty, IR, relay or inner.
        ' Otherwise the wait option is also unchecked, so no stale setting is kept.
        If portMap.IsEmptyPort() Or portMap.IsIRPort() Or portMap.IsRelayPort() Or portMap.IsInnerPort() Then
            chkWaitForResponse.Checked = False
            grpResponse.Enabled = False
        Else
            grpResponse.Enabled = True
        End If

        Dim statusVendor As Integer = -1       ' number representing state of control. -1 = no control, 0 = disabled, 1 = enabled
        Dim statusDevice As Integer = -1
        Dim statusRevision As Integer = -1
        Dim statusCommand As Integer = -1

        Dim eVendorLabel As Boolean = True
        Dim eDeviceLabel As Boolean = True
        Dim eRevisionLabel As Boolean = True
        Dim eCommandLabel As Boolean = True
        Dim eCommandLabelText As String = "Driver command"

        Dim eVendorsList As Boolean = True
        Dim eDevicesList As Boolean = True
        Dim eRevisionsList As Boolean = True
        Dim eCommandsList As Boolean = True

        Dim eCommandBytesLabel As Boolean = True
        Dim eCommandBytesField As Boolean = True

        ' The toggle selectors start hidden, and no branch of this handler shows them.
        Dim eSelectToggleButtonList As Boolean = False
        Dim eSelectToggleIndexList As Boolean = False
        Dim eSelectToggleButtonLabel As Boolean = False
        Dim eSelectToggleIndexLabel As Boolean = False

        ' An empty port disables and hides every driver-command control.
        If portMap.IsEmptyPort() Then
            statusVendor = 0                ' disable
            statusDevice = 0                ' disable
            statusRevision = 0                ' disable
            statusCommand = 0                ' disable
            eVendorLabel = False
            eDeviceLabel = False
            eRevisionLabel = False
            eVendorsList = False
            eDevicesList = False
            eRevisionsList = False
            eCommandsList = False
            eCommandLabel = False
            eCommandBytesLabel = False
            eCommandBytesField = False
            eSelectToggleButtonList = False
            eSelectToggleIndexList = False
            eSelectToggleButtonLabel = False
            eSelectToggleIndexLabel = False
        Else
            ' Any non-empty port gets an enabled command list. Relay and inner ports skip the
            ' vendor chain and only relabel that list.
            statusCommand = 1               ' enable
            If portMap.IsRelayPort() Or portMap.IsInnerPort() Then
                statusVendor = 0                ' disable
                statusDevice = 0                ' disable
                statusRevision = 0                ' disable
                eVendorsList = False
                eDevicesList = False
                eRevisionsList = False
                eVendorLabel = False
                eDeviceLabel = False
                eRevisionLabel = False
                eCommandsList = True
                eCommandBytesLabel = False
                eCommandBytesField = False
                If portMap.IsRelayPort() Then
                    eCommandLabelText = "Relay command"
                Else
                    eCommandLabelText = "Inner command"
                End If
            Else
                ' IR ports use the vendor chain but hide the raw command bytes.
                If portMap.IsIRPort() Then
                    eCommandBytesLabel = False
                    eCommandBytesField = False
                End If
                statusVendor = 1                ' enable
                statusDevice = 1                ' enable
                statusRevision = 1                ' enable
            End If
        End If

        ' Visibility is applied before the lists are refilled, so the refresh below works on the
        ' controls that are actually shown.
        lblVendorsList.Visible = eVendorsList
        lblDevicesList.Visible = eDevicesList
        lblRevisionsList.Visible = eRevisionsList
        lblDriverCommandsList.Visible = eCommandsList
        cmbxVendors.Visible = eVendorLabel
        cmbxDevices.Visible = eDeviceLabel
        cmbxRevisions.Visible = eRevisionLabel
        cmbxCommands.Visible = eCommandLabel
        lblDriverCommandsList.Visible = eCommandsList
        lblDriverCommandsList.Text = eCommandLabelText
        lblCommandBytes.Visible = eCommandBytesLabel
        rchCommandBytes.Visible = eCommandBytesField
        cmbxSelectToggleButton.Visible = eSelectToggleButtonList
        cmbxSelectToggleIndex.Visible = eSelectToggleIndexList
        lblSelectToggleButton.Visible = eSelectToggleButtonLabel
        lblSelectToggleIndex.Visible = eSelectToggleIndexLabel

        ' Relay and inner ports load their commands directly. Other ports start the cascade from
        ' the vendor list.
        If portMap.IsRelayPort() Or portMap.IsInnerPort() Then
            RefreshCommands()
        Else
            RefreshVendors()
        End If

        ' Each branch above sets these four states to 0 or 1, so all four combo boxes get an
        ' explicit Enabled value here. The -1 "leave as is" state is never reached in this
        ' handler.
        If statusVendor <> -1 Then
            If statusVendor = 1 Then
                cmbxVendors.Enabled = True
            Else
                cmbxVendors.Enabled = False
            End If
        End If
        If statusDevice <> -1 Then
            If statusDevice = 1 Then
                cmbxDevices.Enabled = True
            Else
                cmbxDevices.Enabled = False
            End If
        End If
        If statusRevision <> -1 Then
            If statusRevision = 1 Then
                cmbxRevisions.Enabled = True
            Else
                cmbxRevisions.Enabled = False
            End If
        End If
        If statusCommand <> -1 Then
            If statusCommand = 1 Then
                cmbxCommands.Enabled = True
            Else
                cmbxCommands.Enabled = False
            End If
        End If

        ' For driver ports, RefreshRCCommandFields recomputes Enabled from item counts and
        ' overrides the flags just applied. After that, the port's default driver, if any, is
        ' shown and preselected.
        If Not portMap.IsRelayPort() And Not portMap.IsInnerPort() And Not portMap.IsEmptyPort() Then
            RefreshRCCommandFields()
            RefreshCommandBytes()
            If Not portMap.portDefaultDriver Is Nothing Then
                lblPortDefaultDriver.Visible = True
                btnUpdatePortDefaultDriver.Visible = True

                lblPortDefaultDriverLabel.Visible = True
                ' The default driver text is shown on green only when vendor, device and revision
                ' are all set. Otherwise the label is blank and grey.
                If String.IsNullOrEmpty(portMap.portDefaultDriver.strVendor) _
                    OrElse String.IsNullOrEmpty(portMap.portDefaultDriver.strDevice) _
                        OrElse String.IsNullOrEmpty(portMap.portDefaultDriver.strRevision) Then

                    lblPortDefaultDriver.Text = ""
                    lblPortDefaultDriver.BackColor = Color.LightGray
                Else
                    lblPortDefaultDriver.Text = portMap.portDefaultDriver.ToString()
                    lblPortDefaultDriver.BackColor = Color.LightGreen
                End If
                ' Preselects vendor, then device, then revision, each only while its combo is
                ' enabled. FindStringExact returns -1 for a name that is not listed, which leaves
                ' that combo with no selection.
                If cmbxVendors.Enabled Then
                    If Not String.IsNullOrEmpty(portMap.portDefaultDriver.strVendor) Then
                        cmbxVendors.SelectedIndex = cmbxVendors.FindStringExact(portMap.portDefaultDriver.strVendor)
                    End If
                    If cmbxDevices.Enabled Then
                        If Not String.IsNullOrEmpty(portMap.portDefaultDriver.strDevice) Then
                            cmbxDevices.SelectedIndex = cmbxDevices.FindStringExact(portMap.portDefaultDriver.strDevice)
                        End If
                        If cmbxRevisions.Enabled Then
                            If Not String.IsNullOrEmpty(portMap.portDefaultDriver.strRevision) Then
                                cmbxRevisions.SelectedIndex = cmbxRevisions.FindStringExact(portMap.portDefaultDriver.strRevision)
                            End If
                        End If
                    End If
                End If
            End If
        Else
            lblPortDefaultDriver.Visible = False
            btnUpdatePortDefaultDriver.Visible = False

            lblPortDefaultDriverLabel.Visible = False
        End If

        ' Writes the changed port-related fields into the command being edited.
        UpdateCommandWithParametersQuiet(editCommand)
    End Sub

    ''' <summary>
    ''' Enables each combo of the cascade only when the one before it is enabled and it has items.
    ''' For example, three vendors but no devices disables devices, revisions and commands, even if
    ''' commands has items.
    ''' </summary>
    Private Sub RefreshRCCommandFields()

        If cmbxVendors.Items.Count = 0 Then
            cmbxVendors.Enabled = False
        Else
            cmbxVendors.Enabled = True
        End If
        If Not cmbxVendors.Enabled OrElse cmbxDevices.Items.Count = 0 Then
            cmbxDevices.Enabled = False
        Else
            cmbxDevices.Enabled = True
        End If
        If Not cmbxDevices.Enabled OrElse cmbxRevisions.Items.Count = 0 Then
            cmbxRevisions.Enabled = False
        Else
            cmbxRevisions.Enabled = True
        End If
        If Not cmbxRevisions.Enabled OrElse cmbxCommands.Items.Count = 0 Then
            cmbxCommands.Enabled = False
        Else
            cmbxCommands.Enabled = True
        End If

    End Sub

#End Region ' Communication port for driver commands

#Region " Connection "

    Private Sub DiscoverToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiscoverToolStripMenuItem.Click
        ' The menu item stays disabled while the dialog is open, so a second discovery cannot
        ' start. The COM port of 0 is passed only to fill the argument for a UDP connection.
        DiscoverToolStripMenuItem.Enabled = False
        If SelectDeviceDlg.ShowDialog() = DialogResult.OK Then
            ConnectDevice(Globals.CommunicationMethods.Ethernet_UDP, SelectDeviceDlg.selectedDevice.ip, 0)
        End If
        DiscoverToolStripMenuItem.Enabled = True
    End Sub

    ''' <summary>
    ''' Unpacks stored connection details into the main overload.
    ''' </summary>
    Private Function ConnectDevice(ByVal pConnectionDetails As ConnectionDetails) As Boolean
        Return ConnectDevice(pConnectionDetails._CommunicationMethod, pConnectionDetails._IPAddress, pConnectionDetails._ComPort)
    End Function

    ' Connect to device by communication method
    Private Function ConnectDevice(ByVal pCommunicationMethod As Globals.CommunicationMethods, ByVal pIPAddress As String, ByVal pComPort As Integer) As Boolean
        Dim lDeviceDetail As Globals.DeviceDetail = Nothing
        Dim lRCDataResponse As Byte() = Nothing

        ' Starts from a disconnected state, so every early return below leaves the form showing
        ' "Not Connected".
        DisconnectDevice()

        ' The method is recorded before its parameters are validated. The failure paths call
        ' DisconnectDevice, which resets it to No_Communication.
        CommSocket.GetInstance().connection._CommunicationMethod = pCommunicationMethod
        If pCommunicationMethod = Globals.CommunicationMethods.Ethernet_UDP Then
            If pIPAddress = "0.0.0.0" Or pIPAddress = "" Then
                DisconnectDevice()
                Return False
            End If
            CommSocket.GetInstance().InitUDP(pIPAddress, 2243)
        ElseIf pCommunicationMethod = Globals.CommunicationMethods.Serial_COM Then
            ' Only COM ports 1 to 6 are accepted. For example, 7 fails here without trying to
            ' identify a device.
            If pComPort < 1 Or pComPort > 6 Then
                DisconnectDevice()
                Return False
            End If
            CommSocket.GetInstance().connection._ComPort = pComPort
        Else
            Return False
        End If

        ' Identification must both return data and parse into a DeviceDetail. Failing either step
        ' disconnects and returns False.
        lRCDataResponse = CommSocket.GetInstance().CommIdentifyDevice(Nothing)

        If lRCDataResponse Is Nothing Then
            DisconnectDevice()
            Return False

        Else
            lDeviceDetail = RCDevice.GetInstance().CommDataToDeviceDetail(lRCDataResponse)
            If lDeviceDetail Is Nothing Then
                DisconnectDevice()
                Return False
            Else
                ' Called only to refill deviceEthernetPorts. The connection continues whatever it
                ' returns.
                If Not RefreshRemoteIPs() Then
                End If

                SetDeviceDetail(lDeviceDetail)

                ' Update icons on form
                lblDeviceDescription.Text = lDeviceDetail.name

                lblDeviceDescription.Enabled = True
                lblDeviceDescription.BackColor = Color.LightGreen

                If pCommunicationMethod = Globals.CommunicationMethods.Ethernet_UDP Then
                    lblDeviceConnection.Text = "IP " & lDeviceDetail.ip
                Else
                    lblDeviceConnection.Text = "COM Port #" & pComPort
                End If
                lblDeviceConnection.Enabled = True
                lblDeviceConnection.BackColor = Color.LightGreen

                btnApplyConfiguration.Enabled = True
                btnReadConfiguration.Enabled = True
                btnAssign.Enabled = True
                btnRead.Enabled = True

                lblConnection.Text = "(Connected)"
                lblConnection.ForeColor = Color.ForestGreen

                ' The connection is only remembered as the last one once a device detail has been
                ' stored.
                If Not GetDeviceDetail() Is Nothing Then
                    Settings.GetInstance().SetLastConnection(New ConnectionDetails(pCommunicationMethod, pIPAddress, pComPort))
                End If

                ' The button models are reset before the device type is applied. The type controls
                ' are then locked, because the connected device decides the type.
                RCDevice.GetInstance().ResetButtons()

                cmbxDeviceType.Enabled = False
                cmbxDeviceType.BackColor = Color.LightGreen
                btnChangeDeviceType.Enabled = False
                lblDeviceType.BackColor = Color.LightGreen

                ' Maps the device detail to a type, looks up that type's properties, and applies
                ' them.
                SetDeviceType(GetDeviceProperties(GetTypeByDeviceDetail(lDeviceDetail)))

                ' Switches to the front panel tab so the user lands on the newly applied device
                ' layout.
                tabsDevice.SelectedTab = tabDeviceFrontPanel

                SetDeviceDetailsToolStripMenuItem.Enabled = True

                AssignConfigurationToolStripMenuItem.Enabled = True
                ReadConfigurationToolStripMenuItem.Enabled = True
                UpgradeAppletToolStripMenuItem.Enabled = True
                LockPanelToolStripMenuItem.Enabled = True
                UnlockPanelToolStripMenuItem.Enabled = True

                Return True
            End If
        End If

    End Function

    Private Sub ReconnectDevice()
        Dim lDeviceDetail As Globals.DeviceDetail = GetDeviceDetail()
        If lDeviceDetail IsNot Nothing Then
            ' The arguments are read from the connection before ConnectDevice runs. Its own
            ' DisconnectDevice call therefore cannot reset the method before it is used.
            ConnectDevice(CommSocket.GetInstance().connection._CommunicationMethod, CommSocket.GetInstance().connection._IPAddress, CommSocket.GetInstance().connection._ComPort)
        End If
    End Sub

    ' disconnect any device
    Private Sub DisconnectDevice()
        If IsDeviceConnected() Then
        End If
        ' Marks the link as unused and forgets the device picked in the discovery dialog. The rest
        ' of the method returns the form to its disconnected look and lets the device type be
        ' chosen again.
        CommSocket.GetInstance().connection._CommunicationMethod = Globals.CommunicationMethods.No_Communication
        SelectDeviceDlg.selectedDevice = Nothing

        ' Update icons on form

        lblDeviceConnection.Text = ""
        lblDeviceConnection.Enabled = False
        lblDeviceConnection.BackColor = Color.FromName("Control")

        lblDeviceDescription.Text = ""
        lblDeviceDescription.Enabled = False
        lblDeviceDescription.BackColor = Color.FromName("Control")

        btnApplyConfiguration.Enabled = False
        btnReadConfiguration.Enabled = False
        btnAssign.Enabled = False
        btnRead.Enabled = False

        btnChangeDeviceType.Enabled = True
        lblDeviceType.BackColor = Color.White

        lblConnection.Text = "(Not Connected)"
        lblConnection.ForeColor = Color.Gray

        SetDeviceDetailsToolStripMenuItem.Enabled = False

        AssignConfigurationToolStripMenuItem.Enabled = False
        ReadConfigurationToolStripMenuItem.Enabled = False
        UpgradeAppletToolStripMenuItem.Enabled = False
        LockPanelToolStripMenuItem.Enabled = False
        UnlockPanelToolStripMenuItem.Enabled = False

        ' Called last, after all connection-dependent controls are already disabled.
        DeactivateDeviceButton()

    End Sub

#End Region ' Connection

#Region " Device parameters "

    ''' <summary>
    ''' Replaces deviceEthernetPorts with the ports read from the device. The list is cleared even
    ''' when the read fails, so a False result leaves it empty.
    ''' </summary>
    Public Function RefreshRemoteIPs() As Boolean

        Dim ethernetPorts() As Globals.EthernetPort = RCDevice.GetInstance().ReadRemoteIPFromDevice()
        deviceEthernetPorts.Clear()
        If Not ethernetPorts Is Nothing Then
            For i As Integer = 0 To ethernetPorts.Length - 1
                deviceEthernetPorts.Add(ethernetPorts(i))
            Next
            Return True
        End If
        Return False
    End Function

    Private Sub SetDeviceIPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetDeviceDetailsToolStripMenuItem.Click
        ' Reconnects only when the dialog is accepted and reports a change, so the new settings
        ' take effect.
        If dlgDeviceIP.ShowDialog() = DialogResult.OK Then
            If dlgDeviceIP.isChanged Then
                ReconnectDevice()
            End If
        End If
    End Sub

    Private Sub SetRemoteSerialsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dlgSerial.ShowDialog()
    End Sub


#End Region ' Device parameters

#Region " Button lighting "

    ''' <summary>
    ''' Reads the lighting panel back into two per-LED arrays indexed by the button's Index minus
    ''' one, so Indexes 1 to 32 fill slots 0 to 31. Both arrays must already hold at least 32
    ''' entries. The ON colour gives enable 1 and status 1, and the OFF colour gives enable 1 and
    ''' status 0. Any other colour, including the disabled colour, gives enable 0. Slots with no
    ''' matching button keep their previous values.
    ''' </summary>
    Private Sub GetLedsData(ByRef LedsEnable() As Byte, ByRef LedsStatus() As Byte)

        For Each ctrl As Control In pnlButtonLighting.Controls
            If TypeOf (ctrl) Is Button AndAlso Not ctrl.Tag Is Nothing AndAlso TypeOf (ctrl.Tag) Is Globals.DeviceButtonGUI Then
                Dim i As Integer = CType(ctrl.Tag, Globals.DeviceButtonGUI).Index - 1
                If i >= 0 And i <= 31 Then
                    If ctrl.BackColor = Globals.COLOR_LED_STATE_ON Then
                        LedsEnable(i) = &H1
                        LedsStatus(i) = &H1
                    ElseIf ctrl.BackColor = Globals.COLOR_LED_STATE_OFF Then
                        LedsEnable(i) = &H1
                        LedsStatus(i) = &H0
                    Else
                        LedsEnable(i) = &H0
                        LedsStatus(i) = &H0
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Does the reverse of GetLedsData and colours the panel buttons from a command's LED arrays.
    ''' With no command, every LED is "don't change". For example, enable 1 and status 0 in slot 4
    ''' colours the button with Index 5 with the OFF colour.
    ''' </summary>
    Private Sub RefreshLeds(ByVal lCommand As Command)
        Dim LedsEnable As Byte() = New Byte(31) {}
        Dim LedsStatus As Byte() = New Byte(31) {}
        If lCommand Is Nothing Then
            For i As Integer = 0 To 31
                LedsEnable(i) = &H0
                LedsStatus(i) = &H0
            Next
        Else
            lCommand.GetLeds(LedsEnable, LedsStatus)
        End If

        For Each ctrl As Control In pnlButtonLighting.Controls
            If TypeOf (ctrl) Is Button AndAlso Not ctrl.Tag Is Nothing AndAlso TypeOf (ctrl.Tag) Is Globals.DeviceButtonGUI Then
                Dim btnGui As Globals.DeviceButtonGUI = CType(ctrl.Tag, Globals.DeviceButtonGUI)
                If btnGui.Index >= 1 And btnGui.Index <= 32 Then
                    Dim clrBack As Color = Color.Black
                    If LedsEnable(btnGui.Index - 1) = &H1 Then
                        If LedsStatus(btnGui.Index - 1) = &H1 Then
                            clrBack = Globals.COLOR_LED_STATE_ON
                        Else
                            clrBack = Globals.COLOR_LED_STATE_OFF
                        End If
                    Else
                        clrBack = Globals.COLOR_LED_STATE_DONT_CHANGE
                    End If
                    ctrl.BackColor = clrBack
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the lighting panel with one button per GUI button of the current device. Each
    ''' button is scaled and centred in the panel and tagged with its GUI entry, so the LED methods
    ''' can find its Index.
    ''' </summary>
    Private Sub BuildButtonLightingPanel()
        Dim oDevice As Globals.DeviceProperties = currentConfig.deviceProps

        pnlButtonLighting.SuspendLayout()
        RemoveAndDisposeControls(pnlButtonLighting)
        For Each guiButton As Globals.DeviceButtonGUI In oDevice.GUI.Buttons
            Dim ctrlButton As New Button()
            ctrlButton.Size = guiButton.Dimensions
            ctrlButton.Location = guiButton.Position
            ctrlButton.BackColor = Globals.COLOR_LED_STATE_DONT_CHANGE
            ctrlButton.Tag = guiButton
            ctrlButton.FlatStyle = FlatStyle.Popup
            ctrlButton.FlatAppearance.BorderColor = Color.Black
            ctrlButton.FlatAppearance.BorderSize = 1

            ' Handle smaller device like RC-84 and VP-23RC
            Dim scale As Single = 0.5
            ' For the two smaller families checked here, the buttons outside their range are
            ' disabled and given the disabled colour. The click handler's colour cycle ignores
            ' that colour.
            If oDevice.Family = Globals.DeviceFamilies.RC84 And (guiButton.Index >= 9 And guiButton.Index <= 12) Then
                ctrlButton.Enabled = False
                ctrlButton.BackColor = Globals.COLOR_LED_STATE_DISABLED
                ctrlButton.FlatStyle = FlatStyle.Standard
            End If
            If oDevice.Family = Globals.DeviceFamilies.VP23RC And (guiButton.Index >= 9) Then
                ctrlButton.Enabled = False
                ctrlButton.BackColor = Globals.COLOR_LED_STATE_DISABLED
                ctrlButton.FlatStyle = FlatStyle.Standard
                ' The scale is chosen per button by the checks above, so the centring offsets
                ' below are computed inside the loop.
                scale = 0.45
            End If

            ' Centres the scaled controls area in the panel. For example, a 400-pixel panel with a
            ' 600-pixel area at scale 0.5 gives an X offset of (400 − 300) / 2 = 50, and a button
            ' at X 100 lands at 100 × 0.5 + 50 = 100.
            Dim positionControlsX As Integer = CInt((pnlButtonLighting.Width - oDevice.GUI.ControlsArea.Width * scale) / 2)
            Dim positionControlsY As Integer = CInt((pnlButtonLighting.Height - oDevice.GUI.ControlsArea.Height * scale) / 2)

            ctrlButton.Size = New Size(CInt(ctrlButton.Size.Width * scale), CInt(ctrlButton.Size.Height * scale))
            ctrlButton.Location = New Point(CInt(ctrlButton.Location.X * scale + positionControlsX), CInt(ctrlButton.Location.Y * scale + positionControlsY))

            AddHandler ctrlButton.Click, AddressOf HandleButtonLightingClick
            pnlButtonLighting.Controls.Add(ctrlButton)
        Next
        pnlButtonLighting.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Cycles a lighting button from ON to OFF, OFF to "don't change", and "don't change" to ON.
    ''' Any other colour, such as disabled, is left unchanged. The new state is then written into
    ''' the edited command.
    ''' </summary>
    Private Sub HandleButtonLightingClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not TypeOf (sender) Is Button Then Exit Sub
        Dim ctrlButton As Button = CType(sender, Button)
        If ctrlButton.BackColor = Globals.COLOR_LED_STATE_ON Then            ' Turn on->off
            ctrlButton.BackColor = Globals.COLOR_LED_STATE_OFF
        ElseIf ctrlButton.BackColor = Globals.COLOR_LED_STATE_OFF Then       ' Turn off->don't care
            ctrlButton.BackColor = Globals.COLOR_LED_STATE_DONT_CHANGE
        ElseIf ctrlButton.BackColor = Globals.COLOR_LED_STATE_DONT_CHANGE Then    ' Don't care->on
            ctrlButton.BackColor = Globals.COLOR_LED_STATE_ON
        End If

        UpdateCommandWithParametersQuiet(editCommand)
    End Sub

#End Region ' Button lighting

    ''' <summary>
    ''' With no command selected, a blank Command is displayed, which clears the detail fields.
    ''' </summary>
    Private Sub RefreshCommandDisplay()
        Dim lCommand As Command
        If lstCommands.SelectedIndex = -1 Then
            lCommand = New Command("")
        Else
            lCommand = CType(lstCommands.SelectedItem, Command)
        End If
        RefreshCommandDisplay(lCommand)
    End Sub

    ''' <summary>
    ''' Treats two Nothing arrays as equal and exactly one Nothing as unequal. Otherwise the arrays
    ''' must match in length and in every byte. For example, {1, 2} against {1, 2, 0} fails on
    ''' length, and {1, 2} against {1, 3} fails at index 1.
    ''' </summary>
    Friend Shared Function CompareCommandBytes(ByVal bytes1() As Byte, ByVal bytes2() As Byte) As Boolean
        If bytes1 Is Nothing And bytes2 Is Nothing Then
            Return True
        ElseIf bytes1 Is Nothing And Not bytes2 Is Nothing Then
            Return False
        ElseIf Not bytes1 Is Nothing And bytes2 Is Nothing Then
            Return False
        Else
            If bytes1.Length <> bytes2.Length Then
                Return False
            Else
                For i As Integer = 0 To bytes1.Length - 1
                    If bytes1(i) <> bytes2(i) Then
                        Return False
                    End If
                Next
            End If
        End If
        Return True
    End Function

End Class
