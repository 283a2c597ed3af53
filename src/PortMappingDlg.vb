''' <summary>
''' Dialog that lists each sorted port the current device supports and can map, one table row per
''' port, so the user can edit each port's description, serial or Ethernet settings and default
''' driver. During load, each row's name label in column 0 gets a PortMap in its Tag. Every handler
''' finds the row's PortMap through the cell row of the control it was given, by way of GetPortMap.
''' Handlers change only those Tag PortMaps and then call RefreshAllPorts, which repaints texts and
''' colors from them. Only OK runs ApplyChanges, which writes each row's values into the
''' frmMain.currentConfig entry with the same port name.
''' </summary>
Public Class PortMappingDlg
#Region "Variables"
    ''' <summary>
    ''' Table column indices; the clear-driver button goes in column 4, which has no constant, and
    ''' the table is built with five columns.
    ''' </summary>
    Private COLUMN_PORT_NAME As Integer = 0
    Private COLUMN_PORT_DESCRIPTION As Integer = 1
    Private COLUMN_PORT_SETTINGS As Integer = 2
    Private COLUMN_DEFAULT_DRIVER_LABEL As Integer = 3

    ''' <summary>
    ''' Driver label backgrounds: the system window color when no driver is set, and a pale green
    ''' tint once one is chosen, with IR and other ports given the same tint.
    ''' </summary>
    Private COLOR_DEFAULT_DRIVER_EMPTY As Color = Color.FromName("Window")
    Private COLOR_DEFAULT_DRIVER_IR As Color = Color.FromArgb(240, 255, 224)
    Private COLOR_DEFAULT_DRIVER_SERIAL As Color = Color.FromArgb(240, 255, 224)

    ''' <summary>
    ''' Description box backgrounds: the window color when the description equals the port name, the
    ''' tint when the user gave a different one.
    ''' </summary>
    Private COLOR_EMPTY_FIELD As Color = Color.FromName("Window")
    Private COLOR_VALID_FIELD As Color = Color.FromArgb(240, 255, 224)

    Private portNames As List(Of String)
#End Region

#Region "Window events"
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' ApplyChanges decides whether the dialog may close; as written it always returns True, so
        ' OK always closes after writing the rows back.
        If ApplyChanges() = False Then Return

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Cancel does not run ApplyChanges, which is the only place this dialog assigns fields of
        ' frmMain.currentConfig entries.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub PortMappingDlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This local shadows the field of the same name; rows are built in sorted order, so ports
        ' sharing a name prefix sit next to each other for the grouping below.
        Dim portNames() As String = Globals.GetPortNamesSorted
        Dim lastPortName As String = String.Empty

        Dim descTextbox As TextBox
        Dim portMap As Globals.PortMap
        Dim portName As String
        Dim portMapIndex As Integer

        ' The table is hidden while it is emptied and rebuilt, and shown again only after
        ' RefreshAllPorts has filled in every row.
        tblPorts.Visible = False
        tblPorts.Controls.Clear()
        tblPorts.ColumnCount = 5
        tblPorts.RowCount = 0
        tblPorts.RowStyles.Clear()

        'Go over each available port and create fields for the port and name
        For idx As Integer = 0 To portNames.Length - 1
            ' The loop starts at 0, so every entry of the array is checked. Ports the
            ' device does not support or that cannot be mapped are skipped here. Changing idx
            ' inside the For is allowed, and Next still adds one afterwards. The check after this
            ' loop stops once the array is used up.
            While idx <= portNames.Length - 1 AndAlso _
                ((Globals.IsDevicePortValid(frmMain.currentConfig.deviceProps, New Globals.PortMap(portNames(idx))) = False) Or Not New Globals.PortMap(portNames(idx)).IsMappable)
                idx += 1
            End While
            ' When the skip loop runs past the end, no valid port remains and the table is
            ' complete.
            If idx > portNames.Length - 1 Then Exit For

            'A blank line is created between selections. 
            'The decision if we need a blank line depends on the name of the port. New port name - new selection.
            'This is why we slice the names when comparing them
            portName = portNames(idx)
            ' GetPortMapIndex returns -1 when the configuration has no entry for this port. Such
            ' rows get a fresh PortMap, GetConfigurationPortMap later finds no entry for them, and
            ' so ApplyChanges writes nothing back for those ports.
            portMapIndex = frmMain.currentConfig.GetPortMapIndex(portName)
            If portMapIndex = -1 Then
                portMap = New Globals.PortMap(portName)
            Else
                ' For configured ports, the row's PortMap is built from the configuration entry,
                ' and ApplyChanges later writes its fields back into the entry matched by name.
                portMap = New Globals.PortMap(frmMain.currentConfig.portMappings(portMapIndex))
            End If

            ' There is no separator before the first row because lastPortName is still empty.
            ' Example: 'ABC01' and 'ABC02' both cut to 'ABC' and share a group, while 'ABD01' cuts
            ' to 'ABD' and gets a separator row first. Each name needs at least two characters for
            ' Substring.
            If (String.IsNullOrEmpty(lastPortName) = False AndAlso lastPortName.Substring(0, lastPortName.Length - 2) <> portName.Substring(0, portName.Length - 2)) Then
                ' Two rows are added, the separator at RowCount-2 and the port row at RowCount-1.
                ' Their styles are added in that order: 10 pixels fixed, then AutoSize.
                tblPorts.RowCount += 2
                tblPorts.RowStyles.Add(New RowStyle(SizeType.Absolute, 10))

                'create blank separator labels
                Dim backColor As Color = Color.FromName("Control")
                ' Filler labels in all five columns draw the separator band. The one in column 0
                ' has no Tag, so GetPortMap returns Nothing for this row, and refresh, reset and
                ' apply skip it.
                Dim blank1 As New Label
                blank1.BackColor = backColor
                blank1.Dock = DockStyle.Fill
                blank1.Margin = New Padding(0, 4, 0, 4)

                Dim blank2 As New Label
                blank2.BackColor = backColor
                blank2.Dock = DockStyle.Fill
                blank2.Margin = New Padding(0, 4, 0, 4)

                Dim blank3 As New Label
                blank3.BackColor = backColor
                blank3.Dock = DockStyle.Fill
                blank3.Margin = New Padding(0, 4, 0, 4)

                Dim blank4 As New Label
                blank4.BackColor = backColor
                blank4.Dock = DockStyle.Fill
                blank4.Margin = New Padding(0, 4, 0, 4)

                Dim blank5 As New Label
                blank5.BackColor = backColor
                blank5.Dock = DockStyle.Fill
                blank5.Margin = New Padding(0, 4, 0, 4)

                tblPorts.Controls.Add(blank1, 0, tblPorts.RowCount - 2)
                tblPorts.Controls.Add(blank2, 1, tblPorts.RowCount - 2)
                tblPorts.Controls.Add(blank3, 2, tblPorts.RowCount - 2)
                tblPorts.Controls.Add(blank4, 3, tblPorts.RowCount - 2)
                tblPorts.Controls.Add(blank5, 4, tblPorts.RowCount - 2)

                tblPorts.RowStyles.Add(New RowStyle(SizeType.AutoSize))
            Else
                tblPorts.RowCount += 1
                tblPorts.RowStyles.Add(New RowStyle(SizeType.AutoSize))
            End If
            lastPortName = portName

            'We display the name of the port in a label
            Dim lblName As Label
            lblName = New Label
            lblName.Text = portName
            lblName.Anchor = AnchorStyles.None
            lblName.TextAlign = ContentAlignment.MiddleCenter
            ' The row's PortMap lives in this Tag. GetPortMap reads it back from column 0 of any
            ' row, which is how every handler finds the data for the control it was given.
            lblName.Tag = portMap

            tblPorts.Controls.Add(lblName, COLUMN_PORT_NAME, tblPorts.RowCount - 1)

            'we allow for 20 character length Descriptions for the flat files. 
            'This is by spec
            descTextbox = New TextBox
            ' This initial text is replaced at the end of loading, when RefreshAllPorts writes
            ' portMap.portDescription into the box.
            If portMapIndex = -1 Then
                descTextbox.Text = ""
            Else
                descTextbox.Text = frmMain.currentConfig.portMappings(portMapIndex).portDescription
            End If
            ' RefreshPort later replaces this background with COLOR_EMPTY_FIELD or
            ' COLOR_VALID_FIELD, depending on the description.
            If Globals.IsDevicePortValid(frmMain.currentConfig.deviceProps, New Globals.PortMap(portNames(idx))) Then
                descTextbox.BackColor = Color.FromName("Window")
            Else
                descTextbox.BackColor = Color.FromArgb(212, 212, 212)
            End If

            descTextbox.MaxLength = 20
            descTextbox.Width = 150
            descTextbox.Anchor = AnchorStyles.None
            tblPorts.Controls.Add(descTextbox, COLUMN_PORT_DESCRIPTION, tblPorts.RowCount - 1)
            ' Validated fires only after focus leaves the box, so the description is stored once
            ' per edit, not on every keystroke.
            AddHandler descTextbox.Validated, AddressOf HandlePortDescriptionTextChanged

            ' Relay rows get no settings label, driver label or clear button. RefreshPort copes
            ' because it tests lblSettings for Nothing and skips the driver label for relay ports.
            If portMap.IsRelayPort = False Then
                'in SERIAL configurations, we display the "SERIAL" button
                If portMap.IsRS232Port Or portMap.IsRS485Port Then

                    Dim lblSerialSettings As New Label
                    lblSerialSettings.Anchor = AnchorStyles.None
                    lblSerialSettings.Height = 20
                    lblSerialSettings.Width = 90
                    lblSerialSettings.AutoSize = False
                    lblSerialSettings.BorderStyle = BorderStyle.Fixed3D
                    lblSerialSettings.TextAlign = ContentAlignment.MiddleCenter
                    lblSerialSettings.BackColor = Color.FromName("Window")

                    tblPorts.Controls.Add(lblSerialSettings, COLUMN_PORT_SETTINGS, tblPorts.RowCount - 1)
                    AddHandler lblSerialSettings.MouseClick, AddressOf HandleSerialSettingsClick
                ElseIf portMap.IsEthernetPort Then
                    Dim lblEthernetSettings As New Label
                    lblEthernetSettings.Anchor = AnchorStyles.None
                    lblEthernetSettings.Height = 20
                    lblEthernetSettings.Width = 125
                    lblEthernetSettings.AutoSize = False
                    lblEthernetSettings.BorderStyle = BorderStyle.Fixed3D
                    lblEthernetSettings.TextAlign = ContentAlignment.MiddleCenter
                    lblEthernetSettings.BackColor = Color.FromName("Window")

                    tblPorts.Controls.Add(lblEthernetSettings, COLUMN_PORT_SETTINGS, tblPorts.RowCount - 1)
                    AddHandler lblEthernetSettings.MouseClick, AddressOf HandleEthernetSettingsClick
                End If

                'Create the Driver Label Control
                'The label itself is clickable to select a driver
                Dim lblSelectDriver As New Label
                lblSelectDriver.Anchor = AnchorStyles.None
                lblSelectDriver.Height = 20
                lblSelectDriver.Width = 290
                lblSelectDriver.AutoSize = False
                lblSelectDriver.BorderStyle = BorderStyle.Fixed3D
                lblSelectDriver.TextAlign = ContentAlignment.MiddleLeft
                lblSelectDriver.BackColor = COLOR_DEFAULT_DRIVER_EMPTY
                tblPorts.Controls.Add(lblSelectDriver, COLUMN_DEFAULT_DRIVER_LABEL, tblPorts.RowCount - 1)
                AddHandler lblSelectDriver.MouseClick, AddressOf HandleSelectDriverClick

                'crate Clear Driver button for this row
                Dim btn As New Button
                btn.Anchor = AnchorStyles.None
                ' The Tag links the button to its row's driver label; HandleClearDriver uses it to
                ' find the row and then its PortMap.
                btn.Tag = lblSelectDriver
                btn.Text = "X"
                btn.Width = 25
                btn.BackColor = Color.FromName("Control")
                btn.TabStop = False

                tblPorts.Controls.Add(btn, 4, tblPorts.RowCount - 1)
                AddHandler btn.Click, AddressOf HandleClearDriver
            End If

        Next

        'Make sure the fields are properly updated
        RefreshAllPorts()

        'Shows the table after the manipulations are made for slight better UI 
        tblPorts.Visible = True
        ' The panel is made 20 pixels taller than the table, capped at 500, and the form 100
        ' pixels taller than the panel.
        pnlPorts.Height = tblPorts.Height + 20
        If Me.pnlPorts.Height > 500 Then Me.pnlPorts.Height = 500
        Me.Height = pnlPorts.Height + 100
    End Sub

    Private Sub HandlePortDescriptionTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The row comes from the text box's own cell; a Nothing PortMap means the box is not on a
        ' port row.
        Dim portMap = GetPortMap(tblPorts.GetCellPosition(CType(sender, Control)).Row)
        If portMap Is Nothing Then Return

        portMap.portDescription = CType(sender, TextBox).Text
        ' An emptied box falls back to the port name, which RefreshPort then shows with
        ' COLOR_EMPTY_FIELD. Typing the port name itself gives the same look.
        If String.IsNullOrEmpty(portMap.portDescription) Then
            portMap.portDescription = portMap.portName
        End If

        RefreshAllPorts()
    End Sub

    Private Sub HandleSerialSettingsClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' Moving focus to OK first makes a description box being edited raise Validated and
            ' store its text. Without that, the dialog and RefreshAllPorts that follow would
            ' rewrite every description box from the PortMaps and lose the typed text.
            Me.OK_Button.Focus()
            HandleSerialSettings(sender, Nothing)
        End If
    End Sub

    Private Sub HandleEthernetSettingsClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' Same focus move as for the serial label, so a pending description edit is stored
            ' before the Ethernet dialog opens.
            Me.OK_Button.Focus()
            HandleEthernetSettings(sender, Nothing)
        End If
    End Sub

    Private Sub HandleSelectDriverClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' Same focus move, so a pending description edit is stored before the driver tree
            ' opens.
            Me.OK_Button.Focus()
            HandleSelectDriver(sender, Nothing)
        End If
    End Sub

    Private Sub HandleSerialSettings(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only the settings labels created in Load are handled; any other sender is ignored.
        If TypeOf sender IsNot Label Then Return

        'the settings for RS232 and RS485 are configured by the serial dialog
        Dim lblObj As Label = CType(sender, Label)
        Dim portMap As Globals.PortMap = GetPortMap(lblObj)
        ' SetPortMap gives the serial dialog this row's PortMap before it is shown. On OK the four
        ' combos are read back, with parity converted through Integer into the SerialParities
        ' enum.
        SerialSettingsQueryDlg.SetPortMap(portMap)

        If SerialSettingsQueryDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            portMap.portSerialParameters.BaudRate = CInt(SerialSettingsQueryDlg.cmbBaudRate.SelectedItem)
            portMap.portSerialParameters.DataBits = CByte(SerialSettingsQueryDlg.cmbDataBits.SelectedItem)
            portMap.portSerialParameters.Parity = CType(CInt(SerialSettingsQueryDlg.cmbParity.SelectedItem), Globals.SerialParities)
            portMap.portSerialParameters.StopBits = CByte(SerialSettingsQueryDlg.cmbStopBits.SelectedItem)
        End If
        ' This runs on Cancel too, so the table is redrawn whatever the dialog result.
        RefreshAllPorts()
        Return
    End Sub

    Private Sub HandleEthernetSettings(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender IsNot Label Then Return

        'the Ethernet settings are configured by the Ethernet dialog
        Dim lblObj As Label = CType(sender, Label)
        Dim portMap As Globals.PortMap = GetPortMap(lblObj)
        ' On OK, the IP address and the port number are stored in the row's Ethernet parameters;
        ' the port number is converted from the up-down's Decimal value.
        EthernetSettingsQueryDlg.SetPortMap(portMap)

        If EthernetSettingsQueryDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            portMap.portEthernetParameters.ip = EthernetSettingsQueryDlg.iptxtAddress.IPaddress
            portMap.portEthernetParameters.port = Convert.ToInt32(EthernetSettingsQueryDlg.nudPort.Value)
        End If
        RefreshAllPorts()
    End Sub

    Private Sub HandleSelectDriver(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lblSelectDriver As Label

        'Allow support when we are clicked on the CLEAR BUTTON (X), as well as the label
        If TypeOf sender Is Button Then
            Dim btn As Button = CType(sender, Button)
            If btn.Tag Is Nothing OrElse TypeOf btn.Tag Is Label = False Then Return
            lblSelectDriver = CType(btn.Tag, Label)
        ElseIf TypeOf sender Is Label Then
            lblSelectDriver = CType(sender, Label)
        Else
            Return
        End If

        'Bring up the dialog the driver selection and handle selected driver (if any)
        Dim portMap = GetPortMap(lblSelectDriver)
        ' The current default driver is passed in as the selection the tree starts from.
        Dim selectedDriver As Globals.DriverTreeNode = portMap.portDefaultDriver

        'Limit the driver selection to the port (IR or the rest)
        If (DriversTreeDlg.ShowDialog(selectedDriver, False, DriversTreeDlg.DriverLevels.LEVEL_DEVICE, portMap.IsIRPort(), (portMap.IsRS232Port Or portMap.IsRS485Port Or portMap.IsEthernetPort)) = Windows.Forms.DialogResult.OK) And _
            (DriversTreeDlg.GetSelectedDriver IsNot Nothing) Then

            selectedDriver = DriversTreeDlg.GetSelectedDriver()
            Dim rev As Globals.Revision = selectedDriver.GetRevision()

            ' A selected driver with no Revision leaves the port unchanged and skips the refresh.
            If rev IsNot Nothing Then
                'set the new driver
                portMap.portDefaultDriver = DriversTreeDlg.GetSelectedDriver

                'some ports are serial type and can benefit from already set default serial settings
                If portMap.IsRS232Port Or portMap.IsRS485Port Then
                    portMap.portSerialParameters = New Globals.SerialParams(rev.SerialSettings)
                End If
                RefreshAllPorts()
            End If
        End If
    End Sub

    Private Sub HandleClearDriver(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lblSelectDriver As Label
        If TypeOf sender Is Button Then
            Dim btn As Button = CType(sender, Button)
            If btn.Tag Is Nothing OrElse TypeOf btn.Tag Is Label = False Then Return

            lblSelectDriver = CType(btn.Tag, Label)
        Else
            Return
        End If

        ' The description is kept; only the connection settings and the driver are replaced by new
        ' default instances, and the labels are redrawn from them.
        Dim portMap = GetPortMap(lblSelectDriver)

        'make sure the socket and serial connection settings are also cleared
        portMap.portSerialParameters = New Globals.SerialParams
        portMap.portEthernetParameters = New Globals.EthernetPort
        portMap.portDefaultDriver = New Globals.DriverTreeNode
        RefreshAllPorts()
    End Sub
#End Region

#Region "Screen update helpers"
    Private Function GetPortMap(ByVal pctl As Control) As Globals.PortMap
        ' Maps a control to its table row and delegates to the row overload.
        Return GetPortMap(tblPorts.GetCellPosition(pctl).Row)
    End Function

    Private Function GetPortMap(ByVal rowIndex As Integer) As Globals.PortMap
        Dim pctl As Control = tblPorts.GetControlFromPosition(COLUMN_PORT_NAME, rowIndex)
        ' Returns Nothing for separator rows (a blank label without a Tag), for empty cells and
        ' for rows past the end, which lets loops over every row skip them.
        If pctl Is Nothing OrElse pctl.Tag Is Nothing OrElse TypeOf pctl.Tag Is Globals.PortMap = False Then Return Nothing
        Return CType(pctl.Tag, Globals.PortMap)
    End Function

    Private Sub RefreshAllPorts()
        ' Every row index is visited, separator rows included; RefreshPort returns early on those.
        For idx As Integer = 0 To tblPorts.RowCount - 1
            RefreshPort(idx)
        Next
    End Sub

    Private Sub RefreshPort(ByVal rowIndex As Integer)
        Dim portMap = GetPortMap(rowIndex)
        If portMap Is Nothing Then Return

        ' A cast result is Nothing when its cell is empty: relay rows have no driver label, and
        ' rows other than serial or Ethernet have no settings label.
        Dim pctl As Control = tblPorts.GetControlFromPosition(COLUMN_DEFAULT_DRIVER_LABEL, rowIndex)
        Dim lblDefaultDriver As Label = CType(pctl, Label)

        Dim txtPortDesc As TextBox = CType(tblPorts.GetControlFromPosition(COLUMN_PORT_DESCRIPTION, rowIndex), TextBox)
        Dim lblSettings As Label = CType(tblPorts.GetControlFromPosition(COLUMN_PORT_SETTINGS, rowIndex), Label)

        'Update port description
        txtPortDesc.Text = portMap.portDescription
        ' A description equal to the port name is treated as unset and shown with the window
        ' color.
        If portMap.portDescription = portMap.portName Then
            txtPortDesc.BackColor = COLOR_EMPTY_FIELD
        Else
            txtPortDesc.BackColor = COLOR_VALID_FIELD
        End If

        'RS232, RS485 and Ethernet settings
        If lblSettings IsNot Nothing Then
            If portMap.IsRS232Port Or portMap.IsRS485Port Then
                If portMap.portSerialParameters Is Nothing Then
                    lblSettings.Text = String.Empty
                    lblSettings.BackColor = Color.FromName("Window")
                Else
                    lblSettings.Text = portMap.portSerialParameters.ToString
                    ' Unsupported serial parameters keep their text but get a light coral
                    ' background.
                    If portMap.portSerialParameters.IsSuppported Then
                        lblSettings.BackColor = Color.FromName("Window")
                    Else
                        lblSettings.BackColor = Color.LightCoral
                    End If
                End If
            ElseIf portMap.IsEthernetPort Then
                If portMap.portEthernetParameters Is Nothing OrElse portMap.portEthernetParameters.IsEmpty Then
                    lblSettings.Text = String.Empty
                    lblSettings.BackColor = Color.FromName("Window")
                Else
                    lblSettings.Text = portMap.portEthernetParameters.ToString
                    lblSettings.BackColor = Color.FromName("Window")
                End If
            Else
                lblSettings.Text = String.Empty
            End If
        End If

        'If port is not a relay port, update in it the default driver label
        If portMap.IsRelayPort = False Then
            ' A missing driver, or one whose ToString is empty, leaves the label blank with the
            ' empty color.
            If portMap.portDefaultDriver Is Nothing OrElse String.IsNullOrEmpty(portMap.portDefaultDriver.ToString()) Then
                lblDefaultDriver.Text = String.Empty
                lblDefaultDriver.BackColor = COLOR_DEFAULT_DRIVER_EMPTY
            Else
                lblDefaultDriver.Text = portMap.portDefaultDriver.ToString()
                If portMap.IsIRPort Then
                    lblDefaultDriver.BackColor = COLOR_DEFAULT_DRIVER_IR
                Else
                    lblDefaultDriver.BackColor = COLOR_DEFAULT_DRIVER_SERIAL
                End If
            End If
        End If
    End Sub

    Private Sub ResetPort(ByVal rowIndex As Integer)
        Dim portMap = GetPortMap(rowIndex)
        If portMap Is Nothing Then Return

        ' The description goes back to the port name, which RefreshPort treats as unset, and the
        ' settings and driver are replaced by new default instances.
        portMap.portDescription = portMap.portName
        portMap.portSerialParameters = New Globals.SerialParams
        portMap.portEthernetParameters = New Globals.EthernetPort
        portMap.portDefaultDriver = New Globals.DriverTreeNode
    End Sub

#End Region

#Region "Apply changes"
    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ' Only the PortMaps in the rows are reset; configuration entries change only if OK is
        ' pressed afterwards.
        For idx As Integer = 0 To tblPorts.RowCount - 1
            ResetPort(idx)
        Next
        RefreshAllPorts()
    End Sub

    Private Function GetConfigurationPortMap(ByVal findPortMap As Globals.PortMap) As Globals.PortMap
        If findPortMap Is Nothing Then Return Nothing

        Dim idx As Integer
        ' Linear search by port name that returns the first match. It returns Nothing for a
        ' Nothing input or for a port with no configuration entry.
        For idx = 0 To frmMain.currentConfig.portMappings.Count - 1
            If frmMain.currentConfig.portMappings(idx).portName = findPortMap.portName Then
                Return frmMain.currentConfig.portMappings(idx)
            End If
        Next
        Return Nothing
    End Function

    Private Function ApplyChanges() As Boolean
        ' Every table row is walked; separator rows and ports absent from the configuration yield
        ' Nothing on one side and are skipped.
        For idx As Integer = 0 To tblPorts.RowCount - 1
            Dim dialogPortMap = GetPortMap(idx)
            Dim configPortMap = GetConfigurationPortMap(dialogPortMap)

            'make sure that the original field is updated from the dialog
            If dialogPortMap IsNot Nothing And configPortMap IsNot Nothing Then
                ' An empty description is saved as the port name. The driver object is assigned as
                ' is, while the serial and Ethernet parameters go through their constructors into
                ' new instances.
                configPortMap.portDescription = CStr(IIf(String.IsNullOrEmpty(dialogPortMap.portDescription), dialogPortMap.portName, dialogPortMap.portDescription))
                configPortMap.portDefaultDriver = dialogPortMap.portDefaultDriver
                configPortMap.portSerialParameters = New Globals.SerialParams(dialogPortMap.portSerialParameters)
                configPortMap.portEthernetParameters = New Globals.EthernetPort(dialogPortMap.portEthernetParameters)
            End If
        Next

        Return True
    End Function
#End Region

End Class
