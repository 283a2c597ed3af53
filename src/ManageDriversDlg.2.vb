' Drives the driver-management dialog. On load it fills the serial option combos and lists, and
' when the form closes it either saves the drivers or calls Drivers.LoadDefault, depending on
' whether OK was pressed. Selection changes cascade from vendor to device to revision to command,
' and each handler refreshes the next level down. While that refresh runs, isUserSelection is
' False, and it is restored afterwards if it was True before. The command panel switches between
' serial and IR modes by which command list has a selection. ReadIRDataFromDevice fills
' _deviceIRCommands from the connected device.
Imports System.Math
Imports System.Environment

Partial Public Class ManageDriversDlg
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has three states: serial selected, IR selected, or neither. Serial is checked first, so it
    ''' wins if both lists somehow have a selection. Serial data is editable and shows a byte count,
    ''' while IR data is read-only and shows no count.
    ''' </summary>
    Private Sub RefreshCommandPanel()
        If lstSerialCommands.SelectedIndex <> -1 Then
            grpCommand.Visible = True
            txtCommandData.ReadOnly = False
            pnlSerialCommand.Visible = True
            pnlIRCommand.Visible = False
            lblCommandType.Text = "Serial"
            lblCommandBytesCount.Visible = True
            lblCommandBytesCountLabel.Visible = True
            ProcessCommandData()
        ElseIf lstIRCommands.SelectedIndex <> -1 Then
            grpCommand.Visible = True
            txtCommandData.ReadOnly = True
            ' The IR sub-panel is shown only while a device is connected.
            If frmMain.IsDeviceConnected() Then
                pnlIRCommand.Visible = True
            Else
                pnlIRCommand.Visible = False
            End If
            pnlSerialCommand.Visible = False
            lblCommandType.Text = "IR"
            lblCommandBytesCount.Visible = False
            lblCommandBytesCountLabel.Visible = False
            ProcessCommandData()
        Else
            grpCommand.Visible = False
            txtCommandData.ReadOnly = True
            lblCommandType.Text = String.Empty
            pnlSerialCommand.Visible = False
            pnlIRCommand.Visible = False
            lblCommandBytesCount.Visible = False
            lblCommandBytesCountLabel.Visible = False
        End If

    End Sub

    Private Sub ManageDriversDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cmbSerialBaudRate.Items.Clear()
        ' Each enum value goes into the combo as its integer, so the list shows numbers such as
        ' baud rates rather than enum names.
        For Each baudrate As Globals.SerialBaudRates In [Enum].GetValues(GetType(Globals.SerialBaudRates))
            cmbSerialBaudRate.Items.Add(CInt(baudrate))
        Next

        cmbSerialDataBits.Items.Clear()
        For Each databits As Globals.SerialDataBits In [Enum].GetValues(GetType(Globals.SerialDataBits))
            ' DataBits_9 is left out of the data-bits choices.
            If databits <> Globals.SerialDataBits.DataBits_9 Then
                cmbSerialDataBits.Items.Add(CInt(databits))
            End If
        Next

        cmbSerialParity.Items.Clear()
        For Each parity As Globals.SerialParities In [Enum].GetValues(GetType(Globals.SerialParities))
            ' Parity is added as the enum value itself, not as a number, so the combo displays the
            ' member name.
            cmbSerialParity.Items.Add(parity)
        Next

        cmbSerialStopBits.Items.Clear()
        For Each stopbits As Globals.SerialStopBits In [Enum].GetValues(GetType(Globals.SerialStopBits))
            cmbSerialStopBits.Items.Add(CInt(stopbits))
        Next

        chkReadIRFromDevice.Checked = False
        ' The handler is called directly because setting Checked to a value it already has raises
        ' no CheckedChanged event, and the dependent controls still need to match the unchecked
        ' state.
        chkReadIRFromDevice_CheckedChanged(Nothing, Nothing)
        If frmMain.IsDeviceConnected() Then
            chkReadIRFromDevice.Enabled = True
        Else
            chkReadIRFromDevice.Enabled = False
        End If

        RefreshReadIR()
        RefreshCommandPanel()

        RefreshVendors()
        ' The first vendor is selected only when RefreshVendors has already left some vendor
        ' selected.
        If lstVendors.SelectedIndex <> -1 Then
            lstVendors.SelectedIndex = 0
        End If
        RefreshCommands()

        ' Reset here so that closing by any route other than OK does not save.
        doSaveOnClose = False

        cmbTestSerialCommandPort.Items.Clear()
        For Each port As String In My.Computer.Ports.SerialPortNames
            cmbTestSerialCommandPort.Items.Add(port)
        Next
        ' The test button needs a port, so it is enabled only when the machine reports at least
        ' one serial port name.
        If cmbTestSerialCommandPort.Items.Count > 0 Then
            cmbTestSerialCommandPort.SelectedIndex = 0
            btnTestSerialCommand.Enabled = True
        Else
            btnTestSerialCommand.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Runs for OK, Cancel and the window's close box alike. Only the OK path sets doSaveOnClose,
    ''' so every other route calls Drivers.LoadDefault instead of saving.
    ''' </summary>
    Private Sub ManageDriversDlg_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If doSaveOnClose Then
            Drivers.Save(frmMain.defaultDriversFileName)
        Else
            Drivers.LoadDefault()
        End If

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Must be set before Close, because FormClosing reads this flag.
        doSaveOnClose = True
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves immediately without closing and leaves doSaveOnClose unchanged, so a later Cancel
    ''' still calls LoadDefault, but the file has already been written.
    ''' </summary>
    Private Sub Apply_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        'Apply Changes
        Drivers.Save(frmMain.defaultDriversFileName)
    End Sub

    ''' <summary>
    ''' Does nothing without a connected device. The progress maximum equals the number of reads:
    ''' RC84 does 8 base reads plus 4 pages times 13 commands (52), giving 60; other families do 8.
    ''' </summary>
    Private Sub ReadIRDataFromDevice()

        If Not frmMain.IsDeviceConnected() Then
            Return
        End If

        ' These controls are disabled for the length of the read and re-enabled at the end.
        chkReadIRFromDevice.Enabled = False
        btnRefreshIR.Enabled = False
        pbReadIr.Value = 0
        pbReadIr.Visible = True
        If frmMain.currentConfig.deviceProps.Family = Globals.DeviceFamilies.RC84 Then
            pbReadIr.Maximum = 60
        Else
            pbReadIr.Maximum = 8
        End If
        ' A new list each call, so results from an earlier read are discarded.
        _deviceIRCommands = New List(Of IRCommandFromDevice)

        For command As Integer = 0 To 7
            Dim IR As Byte() = RCDevice.GetInstance.ReadIRFromCommand(command, 0, 0)
            ' A null reply or one of two bytes or fewer is not stored; the progress bar still
            ' advances for it.
            If IR IsNot Nothing AndAlso IR.Length > 2 Then
                _deviceIRCommands.Add(New IRCommandFromDevice(command, 0, IR))
            End If
            pbReadIr.Value += 1
            ' Refresh repaints the bar during this blocking loop; otherwise it would not update
            ' until the read finished.
            pbReadIr.Refresh()
        Next

        If frmMain.currentConfig.deviceProps.Family = Globals.DeviceFamilies.RC84 Then
            For page As Integer = 0 To 3
                For command As Integer = 0 To 12
                    ' RC84 page commands are addressed as command+12, covering 12 to 24, and the
                    ' page and the zero-based index are passed as well. They are stored under
                    ' command+12 together with the page.
                    Dim IR As Byte() = RCDevice.GetInstance.ReadIRFromCommand(command + 12, page, command)
                    If IR IsNot Nothing AndAlso IR.Length > 2 Then
                        _deviceIRCommands.Add(New IRCommandFromDevice(command + 12, page, IR))
                    End If
                    pbReadIr.Value += 1
                    pbReadIr.Refresh()
                Next
            Next
        End If
        pbReadIr.Visible = False
        chkReadIRFromDevice.Enabled = True
        btnRefreshIR.Enabled = True
    End Sub

    ''' <summary>
    ''' UpdateVendor runs first, then the device list is rebuilt with isUserSelection held False.
    ''' Edit and delete are available only when a vendor is selected.
    ''' </summary>
    Private Sub lstVendors_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstVendors.SelectedIndexChanged
        UpdateVendor()
        If isUserSelection Then
            isUserSelection = False
            RefreshDevices()
            isUserSelection = True
        Else
            RefreshDevices()
        End If
        If lstVendors.SelectedIndex = -1 Then
            btnEditVendor.Enabled = False
            btnDeleteVendor.Enabled = False
        Else
            btnEditVendor.Enabled = True
            btnDeleteVendor.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern one level down: the revision list is rebuilt after UpdateDevice.
    ''' </summary>
    Private Sub lstDevices_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDevices.SelectedIndexChanged
        UpdateDevice()
        If isUserSelection Then
            isUserSelection = False
            RefreshRevisions(True)
            isUserSelection = True
        Else
            RefreshRevisions(True)
        End If
        If lstDevices.SelectedIndex = -1 Then
            btnEditDevice.Enabled = False
            btnDeleteDevice.Enabled = False
        Else
            btnEditDevice.Enabled = True
            btnDeleteDevice.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern: the command lists are rebuilt for the chosen revision after UpdateRevision.
    ''' </summary>
    Private Sub lstRevisions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstRevisions.SelectedIndexChanged
        UpdateRevision()
        If isUserSelection Then
            isUserSelection = False
            RefreshCommands(True)
            isUserSelection = True
        Else
            RefreshCommands(True)
        End If
        If lstRevisions.SelectedIndex = -1 Then
            btnEditRevision.Enabled = False
            btnDeleteRevision.Enabled = False
        Else
            btnEditRevision.Enabled = True
            btnDeleteRevision.Enabled = True
        End If
    End Sub

    Private Sub lstSerialCommands_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSerialCommands.SelectedIndexChanged
        ' Clearing the IR selection raises its handler, which sees index -1 and so leaves this
        ' list alone. This keeps at most one command list selected.
        If lstSerialCommands.SelectedIndex <> -1 Then
            lstIRCommands.SelectedIndex = -1
        End If
        UpdateCommand()
        If isUserSelection Then
            isUserSelection = False
            RefreshCommandData()
            isUserSelection = True
        Else
            RefreshCommandData()
        End If
        If lstSerialCommands.SelectedIndex = -1 Then
            btnRenameSerialCommand.Enabled = False
            btnDeleteSerialCommand.Enabled = False
        Else
            btnRenameSerialCommand.Enabled = True
            btnDeleteSerialCommand.Enabled = True
        End If
        ' Called last so the panel reflects the final state of both lists after the exclusive
        ' clearing above.
        RefreshCommandPanel()
    End Sub

    Private Sub lstIRCommands_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstIRCommands.SelectedIndexChanged
        ' Mirror of the serial handler: selecting an IR command clears the serial selection.
        If lstIRCommands.SelectedIndex <> -1 Then
            lstSerialCommands.SelectedIndex = -1
        End If
        UpdateCommand()
        If isUserSelection Then
            isUserSelection = False
            RefreshCommandData()
            isUserSelection = True
        Else
            RefreshCommandData()
        End If
        If lstIRCommands.SelectedIndex = -1 Then
            btnRenameIRCommand.Enabled = False
            btnDeleteIRCommand.Enabled = False
        Else
            btnRenameIRCommand.Enabled = True
            btnDeleteIRCommand.Enabled = True
        End If
        RefreshCommandPanel()
    End Sub

    ''' <summary>
    ''' Parameterless overload that passes True to RefreshVendors.
    ''' </summary>
    Private Sub RefreshVendors()
        RefreshVendors(True)
    End Sub

End Class
