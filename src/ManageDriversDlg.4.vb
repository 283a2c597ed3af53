' Lets the driver-management dialog rename vendors, devices, revisions and commands, edit a
' revision's date and serial settings, load IR data captured on a device into a command, and send
' a serial command to a port as a test. IR data read from the device sits in _deviceIRCommands as
' IRCommandFromDevice entries keyed by button and macro index. BuildDeviceIRButtonsPanel lays out
' one scaled button per entry of the current config's GUI, RefreshDeviceIRButtons colours and
' enables them from that list, and HandleIRButtonClick copies a matching entry's bytes into the
' selected command. On an RC-84, GUI buttons 9 to 12 pick a bank in _deviceBankIndex, and that
' bank becomes the macro slot looked up for buttons 13 and up. isUserInput is set False while the
' code itself rewrites command fields and set True again afterwards.
Imports System.Net.Sockets
Imports System.Math
Imports System.IO.Ports

Partial Public Class ManageDriversDlg
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Defines an IR command read from the device, with button/macro information
    ''' </summary>
    Private Class IRCommandFromDevice
        ''' <summary>
        ''' Zero-based: lookups pass the GUI button Index minus one, so GUI button 14 is stored here
        ''' as 13.
        ''' </summary>
        Public _buttonIndex As Integer
        ''' <summary>
        ''' Macro slot for the button: 0 for every button except RC-84 buttons from 13 up, where
        ''' lookups use the bank index 0 to 3.
        ''' </summary>
        Public _macroIndex As Integer
        ''' <summary>
        ''' Raw command bytes that HandleIRButtonClick hands to UpdateCommandData when the user
        ''' accepts them.
        ''' </summary>
        Public _bytes() As Byte

        ''' <summary>
        ''' Stores the given array reference as it is, with no copy.
        ''' </summary>
        Public Sub New(ByVal buttonIndex As Integer, ByVal macroIndex As Integer, ByVal bytes() As Byte)
            _buttonIndex = buttonIndex
            _macroIndex = macroIndex
            _bytes = bytes
        End Sub

    End Class

    ' List of the IR commands read from the device

    ' Index of the bank in the current configuration (for RC-84 only)


    Private Sub FormatCommandData()
        ' Re-parses the command text with MixList2Bytes and writes it back in the chosen notation,
        ' so the same bytes can be shown as hex, decimal or mixed string text.
        Dim bytes() As Byte
        Dim commandDataText As String
        Dim strFormatWarning As String

        ' Hex is picked when its option is checked or when any IR command is selected, so a
        ' selected IR command is always shown in hex whatever option is set; with no option
        ' checked and no IR selection the text is left alone.
        If Me.rbnFormatHex.Checked Or Me.lstIRCommands.SelectedIndex <> -1 Then
            strFormatWarning = "HEX"

        ElseIf Me.rbnFormatDecimal.Checked Then
            strFormatWarning = "DECIMAL"

        ElseIf Me.rbnFormatString.Checked Then
            strFormatWarning = "STRING"

        Else
            Exit Sub

        End If

        commandDataText = Me.txtCommandData.Text
        bytes = Nothing

        ' An empty box has nothing to convert and stays empty.
        If commandDataText = "" Then
        Else
            bytes = Drivers.GetInstance.MixList2Bytes(commandDataText, False)

            ' When MixList2Bytes returns Nothing the text is left as typed rather than being
            ' replaced.
            If bytes Is Nothing Then
                Exit Sub
            End If

            ' isUserInput stays False while Text is rewritten, marking the change as made by code
            ' and not typed by the user.
            isUserInput = False

            If strFormatWarning = "HEX" Then
                Me.txtCommandData.Text = BytesVectorToHex(bytes)

            ElseIf strFormatWarning = "DECIMAL" Then
                Me.txtCommandData.Text = BytesVectorToDecimal(bytes)

            ElseIf strFormatWarning = "STRING" Then
                Me.txtCommandData.Text = BytesVectorToMix(bytes)
            End If

            isUserInput = True
        End If

    End Sub


    Private Sub btnRefreshIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefreshIR.Click
        ' Refresh the IR layout and IR commands read from the device
        Me.RefreshDeviceIRButtons(True)
        ' The first call greys and disables every data button before the read, so stale colours
        ' never show; this second pass paints them again from the freshly read list.
        Me.ReadIRDataFromDevice()
        Me.RefreshDeviceIRButtons(False)

    End Sub


    Private Sub btnEditVendor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditVendor.Click
        Dim selectedVendor As Vendor
        Dim newItemName As String

        ' With nothing selected the cast yields Nothing and the handler returns.
        selectedVendor = CType(Me.lstVendors.SelectedItem, Vendor)

        If selectedVendor Is Nothing Then
            Exit Sub
        End If

        newItemName = selectedVendor.GetName()

        ' The current name is offered as the default, with at most 25 characters; only a True
        ' result from ReadString renames the vendor.
        If ReadString("Rename Vendor", "Enter vendor name:", newItemName, 25, True, newItemName) Then

            ' Comparing against the vendor's own name without regard to case lets a pure case
            ' change such as "Sony" to "SONY" skip the duplicate check; any other name already in
            ' the list is refused.
            If selectedVendor.GetName.ToString.ToUpper.Equals(newItemName.ToUpper) Then
            ElseIf Me.lstVendors.FindStringExact(newItemName) <> -1 Then
                MsgBox("Vendor already exists!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            selectedVendor.SetName(newItemName)
            Me.RefreshVendors(False)
        End If

    End Sub


    Private Sub btnEditDevice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditDevice.Click
        Dim selectedDevice As Device
        Dim newItemName As String

        ' Uses the same pattern as the vendor rename: a blank selection exits, and a case-only
        ' change skips the duplicate search.
        selectedDevice = CType(Me.lstDevices.SelectedItem, Device)

        If selectedDevice Is Nothing Then
            Exit Sub
        End If

        newItemName = selectedDevice.GetName()

        If ReadString("Rename Device", "Enter device name:", newItemName, 25, True, newItemName) Then

            If selectedDevice.GetName.ToString.ToUpper.Equals(newItemName.ToUpper) Then
            ElseIf Me.lstDevices.FindStringExact(newItemName) <> -1 Then
                MsgBox("Device already exists!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            selectedDevice.SetName(newItemName)
            Me.RefreshDevices(False)
        End If


    End Sub

    Private Sub btnEditRevision_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditRevision.Click
        Dim selectedRevision As Revision
        Dim newItemName As String

        selectedRevision = CType(Me.lstRevisions.SelectedItem, Revision)

        If selectedRevision Is Nothing Then
            Exit Sub
        End If

        newItemName = selectedRevision.GetName()

        ' Revision names are capped at MAX_REVISION_NAME_LENGTH rather than the 25 used for
        ' vendors and devices.
        If ReadString("Rename Revision", "Enter revision name:", newItemName, MAX_REVISION_NAME_LENGTH, True, newItemName) Then

            If selectedRevision.GetName.ToString.ToUpper.Equals(newItemName.ToUpper) Then
            ElseIf Me.lstRevisions.FindStringExact(newItemName) <> -1 Then
                MsgBox("Revision already exists!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            selectedRevision.SetName(newItemName)
            Me.RefreshRevisions(False)
        End If
    End Sub


    Private Sub btnHelpCommandFormat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelpCommandFormat.Click
        frmMain.ShowCommandFormatHelp()

    End Sub

    Private Sub dtpRevisionDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpRevisionDate.ValueChanged
        Dim selectedRevision As Revision

        ' The picked date is written straight into the selected revision, then the list is
        ' redrawn; with no revision selected the change is ignored.
        selectedRevision = CType(Me.lstRevisions.SelectedItem, Revision)

        If selectedRevision Is Nothing Then
            Exit Sub
        End If

        selectedRevision.CreationDate = dtpRevisionDate.Value
        Me.RefreshRevisions(False)
    End Sub


    ''' <summary>
    ''' Linear search that returns the first entry whose button and macro index both match, or
    ''' Nothing when none does.
    ''' </summary>
    Private Function GetIRCommand(ByVal buttonIndex As Integer, ByVal macroIndex As Integer) As IRCommandFromDevice
        For Each irCommand As IRCommandFromDevice In _deviceIRCommands
            If irCommand._buttonIndex = buttonIndex And irCommand._macroIndex = macroIndex Then
                Return irCommand
            End If
        Next

        Return Nothing
    End Function


    ''' <summary>
    ''' Paints the device buttons from _deviceIRCommands; with clearFlag True every data button is
    ''' greyed and disabled even when data exists, while RC-84 bank buttons stay enabled either way.
    ''' </summary>
    Private Sub RefreshDeviceIRButtons(ByVal clearFlag As Boolean)
        Dim noDataColor As Color = Color.Gray
        Dim dataColor As Color = Color.Red
        Dim bankColor As Color = Color.FromArgb(224, 224, 224)
        Dim selectedBankColor As Color = Color.FromArgb(0, 0, 255)
        Dim buttonGUI As DeviceButtonGUI
        Dim irCommand As IRCommandFromDevice
        Dim irButton As Button
        Dim macroIndex As Integer

        ' Every control in the panel is expected to be a Button, since BuildDeviceIRButtonsPanel
        ' adds only buttons.
        For Each irButton In Me.pnlDeviceIRButtons.Controls
            buttonGUI = CType(irButton.Tag, DeviceButtonGUI)

            If buttonGUI IsNot Nothing Then
                ' RC-84 buttons 9 to 12 map to banks 0 to 3; with bank 2 selected, button 11 turns
                ' blue and the other three light grey.
                If frmMain.currentConfig.deviceProps.Family = DeviceFamilies.RC84 And buttonGUI.Index >= 9 And buttonGUI.Index <= 12 Then
                    ' Bank selection buttons
                    If buttonGUI.Index - 9 = _deviceBankIndex Then
                        irButton.BackColor = selectedBankColor
                    Else
                        irButton.BackColor = bankColor
                    End If
                    irButton.Enabled = True
                Else
                    macroIndex = 0
                    ' Example: on an RC-84 in bank 2, GUI button 14 is looked up as button 13,
                    ' macro 2, while button 5 is always looked up as button 4, macro 0.
                    If frmMain.currentConfig.deviceProps.Family = DeviceFamilies.RC84 And buttonGUI.Index >= 13 Then
                        macroIndex = _deviceBankIndex
                    End If

                    irCommand = Me.GetIRCommand(buttonGUI.Index - 1, macroIndex)

                    ' A button turns red and clickable only when data exists and clearFlag is
                    ' False; otherwise it is grey and disabled.
                    If irCommand IsNot Nothing And Not clearFlag Then
                        irButton.BackColor = dataColor
                        irButton.Enabled = True
                    Else
                        irButton.BackColor = noDataColor
                        irButton.Enabled = False
                    End If
                End If
            End If
        Next
    End Sub


    Private Sub BuildDeviceIRButtonsPanel()
        ' Each rebuild starts back on bank 0.
        _deviceBankIndex = 0

        Dim deviceProps As DeviceProperties = frmMain.currentConfig.deviceProps

        ' Layout is suspended while all buttons are replaced and resumed once they are added.
        Me.pnlDeviceIRButtons.SuspendLayout()
        Me.pnlDeviceIRButtons.Controls.Clear()

        Dim scaleFactor As Single
        Dim scaleX As Single = CSng(Me.pnlDeviceIRButtons.Width / deviceProps.GUI.ControlsArea.Width)
        Dim scaleY As Single = CSng(Me.pnlDeviceIRButtons.Height / deviceProps.GUI.ControlsArea.Height)
        ' The smaller of the two axis ratios keeps the aspect, and 0.8 leaves a margin. Example:
        ' panel 400x300 and controls area 800x400 give ratios 0.5 and 0.75, so the factor is 0.4
        ' and the layout is 320x160.
        scaleFactor = CSng(Math.Min(scaleX, scaleY) * 0.8)

        Dim irButton As Button
        Dim buttonGUI As DeviceButtonGUI
        Dim offsetX As Integer
        Dim offsetY As Integer

        For Each buttonGUI In deviceProps.GUI.Buttons
            irButton = New Button()
            irButton.Size = buttonGUI.Dimensions
            irButton.Location = buttonGUI.Position
            irButton.Tag = buttonGUI
            irButton.FlatStyle = FlatStyle.Flat
            irButton.FlatAppearance.BorderSize = 1

            ' Center the scaled layout in the panel
            offsetX = CInt((Me.pnlDeviceIRButtons.Width - deviceProps.GUI.ControlsArea.Width * scaleFactor) / 2)
            offsetY = CInt((Me.pnlDeviceIRButtons.Height - deviceProps.GUI.ControlsArea.Height * scaleFactor) / 2)

            irButton.Size = New Size(CInt(irButton.Size.Width * scaleFactor), CInt(irButton.Size.Height * scaleFactor))
            ' Positions are taken relative to the controls area's top-left, then scaled and
            ' offset: a button at (100, 50) inside the area lands at (80, 90).
            irButton.Location = New Point(CInt((irButton.Location.X - deviceProps.GUI.ControlsArea.Left) * scaleFactor + offsetX), _
                                          CInt((irButton.Location.Y - deviceProps.GUI.ControlsArea.Top) * scaleFactor + offsetY))

            ' All generated buttons share one click handler, which finds its GUI entry through
            ' Tag.
            AddHandler irButton.Click, AddressOf HandleIRButtonClick
            Me.pnlDeviceIRButtons.Controls.Add(irButton)
        Next

        Me.pnlDeviceIRButtons.ResumeLayout()
        ' Colours the new buttons from the current data and bank 0.
        Me.RefreshDeviceIRButtons(False)
    End Sub


    Private Sub HandleIRButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim irButton As Button = CType(sender, Button)
        Dim buttonGUI As DeviceButtonGUI = CType(irButton.Tag, DeviceButtonGUI)
        Dim bytes() As Byte
        Dim i As Integer

        If buttonGUI IsNot Nothing Then
            If frmMain.currentConfig.deviceProps.Family = DeviceFamilies.RC84 And buttonGUI.Index >= 9 And buttonGUI.Index <= 12 Then
                ' A bank button only switches the bank (Index 9 becomes bank 0) and repaints; no
                ' command data changes.
                _deviceBankIndex = buttonGUI.Index - 9
                Me.RefreshDeviceIRButtons(False)
            Else
                bytes = Nothing

                ' The button index and the macro index are compared here. On an RC-84, buttons
                ' from 13 up use the macro slot of the current bank; every other button uses macro 0.
                For i = 0 To _deviceIRCommands.Count - 1
                    If _deviceIRCommands(i)._buttonIndex = buttonGUI.Index - 1 And _deviceIRCommands(i)._macroIndex = If(frmMain.currentConfig.deviceProps.Family = DeviceFamilies.RC84 And buttonGUI.Index >= 13, _deviceBankIndex, 0) Then
                        bytes = _deviceIRCommands(i)._bytes
                        Exit For
                    End If
                Next

                ' Nothing happens for a button without data; otherwise the user must confirm
                ' before the command is overwritten.
                If bytes IsNot Nothing Then
                    If MsgBox("Update command with IR data?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                        ' UpdateCommandData and RefreshCommandData run with isUserInput False,
                        ' marking the field changes they cause as made by code.
                        isUserInput = False
                        Me.UpdateCommandData(bytes)
                        Me.RefreshCommandData()
                        Me.grpCommand.Focus()
                        isUserInput = True
                    End If
                End If
            End If
        End If
    End Sub


    Private Sub btnNewSerialCommand_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewSerialCommand.Click
        Dim currentRevision As Revision = CType(Me.lstRevisions.SelectedItem, Revision)
        Dim newDriverFile As Globals.DriverFile
        Dim newCommand As Command
        Dim commandName As String

        commandName = String.Empty

        ' Nothing happens with no revision selected, on a False result from ReadString, or on an
        ' empty name.
        If currentRevision Is Nothing Then
        ElseIf ReadString("New Serial Command", "Enter command name", String.Empty, MAX_COMMAND_NAME_LENGTH, False, commandName) And Not String.IsNullOrEmpty(commandName) Then

            ' FindStringExact ignores case, so "Power" is refused when "POWER" already exists.
            If Me.lstSerialCommands.FindStringExact(commandName) <> -1 Then
                MsgBox("Serial command already exists!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' The new command is wrapped in a DriverFile holding a one-item list, because
            ' AddCommands takes a DriverFile; IsIR False places it among the serial commands.
            newDriverFile = New Globals.DriverFile
            newCommand = New Command(commandName)
            newCommand.IsIR = False

            newDriverFile.Commands = New List(Of Command)
            newDriverFile.Commands.Add(newCommand)
            currentRevision.AddCommands(newDriverFile)
            ' The command lists are rebuilt before the new command is selected, so it is found in
            ' the refreshed list.
            Me.RefreshCommands(True)
            Me.SelectListItem(Me.lstSerialCommands, newCommand)
        End If
    End Sub

    Private Sub btnNewIRCommand_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewIRCommand.Click
        Dim currentRevision As Revision = CType(Me.lstRevisions.SelectedItem, Revision)
        Dim newDriverFile As Globals.DriverFile
        Dim newCommand As Command

        Dim commandName As String

        commandName = String.Empty

        If currentRevision Is Nothing Then
        ElseIf ReadString("New IR Command", "Enter command name", String.Empty, MAX_COMMAND_NAME_LENGTH, False, commandName) And Not String.IsNullOrEmpty(commandName) Then

            If Me.lstIRCommands.FindStringExact(commandName) <> -1 Then
                MsgBox("IR command already exists!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            newDriverFile = New Globals.DriverFile
            newCommand = New Command(commandName)
            ' Same flow as the serial case, except IsIR True and the duplicate check runs against
            ' the IR list.
            newCommand.IsIR = True

            newDriverFile.Commands = New List(Of Command)
            newDriverFile.Commands.Add(newCommand)
            currentRevision.AddCommands(newDriverFile)
            Me.RefreshCommands(True)
            Me.SelectListItem(Me.lstIRCommands, newCommand)
        End If
    End Sub

    Private Sub btnRenameSerialCommand_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRenameSerialCommand.Click
        Dim selectedCommand As Command
        Dim newItemName As String

        selectedCommand = CType(Me.lstSerialCommands.SelectedItem, Command)

        If selectedCommand Is Nothing Then
            Exit Sub
        End If

        newItemName = selectedCommand.GetName()

        If ReadString("Rename Command", "Enter command name:", newItemName, MAX_COMMAND_NAME_LENGTH, False, newItemName) Then

            ' A case-only rename of the command skips the duplicate search; other names already in
            ' the serial list are refused.
            If selectedCommand.GetName.ToString.ToUpper.Equals(newItemName.ToUpper) Then
            ElseIf Me.lstSerialCommands.FindStringExact(newItemName) <> -1 Then
                MsgBox("Serial command already exists!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            selectedCommand.SetName(newItemName)
            Me.RefreshCommands(False)
        End If
    End Sub

    Private Sub btnRenameIRCommand_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRenameIRCommand.Click
        Dim selectedCommand As Command
        Dim newItemName As String

        selectedCommand = CType(Me.lstIRCommands.SelectedItem, Command)

        If selectedCommand Is Nothing Then
            Exit Sub
        End If

        newItemName = selectedCommand.GetName()

        If ReadString("Rename Command", "Enter command name:", newItemName, MAX_COMMAND_NAME_LENGTH, False, newItemName) Then

            ' Same rule as the serial rename, checked against the IR list.
            If selectedCommand.GetName.ToString.ToUpper.Equals(newItemName.ToUpper) Then
            ElseIf Me.lstIRCommands.FindStringExact(newItemName) <> -1 Then
                MsgBox("IR command already exists!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            selectedCommand.SetName(newItemName)
            Me.RefreshCommands(False)

        End If
    End Sub

    Private Sub btnDeleteSerialCommand_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteSerialCommand.Click
        ' Both delete buttons share DeleteCommand and differ only in the command type passed.
        Me.DeleteCommand(CommandTypes.SERIAL)
    End Sub

    Private Sub btnDeleteIRCommand_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteIRCommand.Click
        Me.DeleteCommand(CommandTypes.IR)
    End Sub

    Private Sub cmbSerialBaudRate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSerialBaudRate.SelectedIndexChanged
        Dim selectedRevision As Revision
        Dim settingVal As Integer

        selectedRevision = CType(Me.lstRevisions.SelectedItem, Revision)

        If selectedRevision Is Nothing Then
            Exit Sub
        End If

        ' Each serial setting is written into the selected revision as soon as its combo changes,
        ' then the unsupported-setting warning is rechecked.
        settingVal = CInt(cmbSerialBaudRate.SelectedItem)
        selectedRevision.SerialSettings.BaudRate = settingVal
        Me.RefreshUnsupportedSerialSettings()

    End Sub

    Private Sub cmbSerialDataBits_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSerialDataBits.SelectedIndexChanged
        Dim selectedRevision As Revision
        Dim settingVal As Byte

        selectedRevision = CType(Me.lstRevisions.SelectedItem, Revision)

        If selectedRevision Is Nothing Then
            Exit Sub
        End If

        settingVal = CByte(cmbSerialDataBits.SelectedItem)
        selectedRevision.SerialSettings.DataBits = settingVal
        Me.RefreshUnsupportedSerialSettings()
    End Sub

    Private Sub cmbSerialParity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSerialParity.SelectedIndexChanged
        Dim selectedRevision As Revision
        Dim dummy As String

        selectedRevision = CType(Me.lstRevisions.SelectedItem, Revision)

        If selectedRevision Is Nothing Then
            Exit Sub
        End If

        dummy = CType(cmbSerialParity.SelectedItem, String)
        ' The selected item is cast to SerialParities and stored as the revision's parity.
        selectedRevision.SerialSettings.Parity = CType(cmbSerialParity.SelectedItem, SerialParities)
        Me.RefreshUnsupportedSerialSettings()

    End Sub

    Private Sub cmbSerialStopBits_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSerialStopBits.SelectedIndexChanged
        Dim selectedRevision As Revision
        Dim settingVal As Byte

        selectedRevision = CType(Me.lstRevisions.SelectedItem, Revision)

        If selectedRevision Is Nothing Then
            Exit Sub
        End If

        settingVal = CByte(cmbSerialStopBits.SelectedItem)
        selectedRevision.SerialSettings.StopBits = settingVal
        Me.RefreshUnsupportedSerialSettings()
    End Sub

    ''' <summary>
    ''' The label is hidden first and shown again when either 7 data bits or 2 stop bits is
    ''' selected; each flagged combo turns light coral, and the others return to the Window colour.
    ''' </summary>
    Private Sub RefreshUnsupportedSerialSettings()
        Me.lblSerialUnsupported.Visible = False
        If cmbSerialDataBits.SelectedItem = SerialDataBits.DataBits_7 Then
            Me.cmbSerialDataBits.BackColor = Color.LightCoral
            Me.lblSerialUnsupported.Visible = True
        Else : Me.cmbSerialDataBits.BackColor = Color.FromName("Window")
        End If

        If cmbSerialStopBits.SelectedItem = SerialStopBits.StopBits_2 Then
            Me.cmbSerialStopBits.BackColor = Color.LightCoral
            Me.lblSerialUnsupported.Visible = True
        Else : Me.cmbSerialStopBits.BackColor = Color.FromName("Window")
        End If
    End Sub

    Private Sub RefreshReadIR()
        ' Green marks the checkbox when it can be ticked but is not, inviting the user to read IR
        ' data.
        If Me.chkReadIRFromDevice.Enabled = True And Me.chkReadIRFromDevice.Checked = False Then
            Me.chkReadIRFromDevice.BackColor = Color.LightGreen
        Else : Me.chkReadIRFromDevice.BackColor = Color.FromName("Control")
        End If

    End Sub


    Private Sub chkReadIRFromDevice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkReadIRFromDevice.CheckedChanged
        ' Data is read before the panel is built so the build's closing refresh can colour buttons
        ' from it.
        If chkReadIRFromDevice.Checked Then
            Me.ReadIRDataFromDevice()
            Me.BuildDeviceIRButtonsPanel()
        End If

        ' Unticking only hides the panel and refresh button; the data already read is kept.
        Me.pnlDeviceIRButtons.Visible = chkReadIRFromDevice.Checked
        Me.btnRefreshIR.Visible = chkReadIRFromDevice.Checked
        RefreshReadIR()

    End Sub

    Private Sub tmrBlinkingButtons_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBlinkingButtons.Tick
        ' Both buttons follow the import button's current colour, so they always blink in step
        ' between light green and Control.
        If Me.btnImportFile.BackColor = Color.LightGreen Then
            Me.btnImportFile.BackColor = Color.FromName("Control")
            Me.btnNewVendor.BackColor = Color.FromName("Control")
        Else
            Me.btnImportFile.BackColor = Color.LightGreen
            Me.btnNewVendor.BackColor = Color.LightGreen
        End If
    End Sub

#Region "Test Serial"
    Private Sub btnTestSerialCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestSerialCommand.Click
        Dim portName As String = cmbTestSerialCommandPort.Text
        Dim baudRate As Integer
        Dim dataBits As Integer
        Dim serialParity As Parity
        Dim serialStopBits As StopBits
        Dim serial As SerialPort

        Dim selectedRevision As Revision
        Dim selectedCommand As Command

        ' The test needs a port name, a selected revision and a selected serial command; if any is
        ' missing it returns without a message.
        If String.IsNullOrEmpty(portName) Then
            Exit Sub
        End If

        selectedRevision = CType(Me.lstRevisions.SelectedItem, Revision)

        If selectedRevision Is Nothing Then
            Exit Sub
        End If

        selectedCommand = CType(Me.lstSerialCommands.SelectedItem, Command)

        If selectedCommand Is Nothing Then
            Exit Sub
        End If

        baudRate = selectedRevision.SerialSettings.BaudRate
        dataBits = selectedRevision.SerialSettings.DataBits
        serialParity = Parity.None
        ' Stored parity 1 becomes Odd and 2 becomes Even; any other value, 0 included, falls back
        ' to None.
        Select Case selectedRevision.SerialSettings.Parity
            Case 1 : serialParity = Parity.Odd
            Case 2 : serialParity = Parity.Even
            Case Else : serialParity = Parity.None
        End Select
        serialStopBits = StopBits.One
        ' Only a stored value of 2 gives two stop bits; any other value sends with one.
        If selectedRevision.SerialSettings.StopBits = 2 Then
            serialStopBits = StopBits.Two
        End If

        ' The SerialPort arguments run port name, baud rate, parity, data bits, stop bits, so
        ' parity comes before data bits here.
        serial = New SerialPort(portName, baudRate, serialParity, dataBits, serialStopBits)

        ' A failure to open the port or write to it ends the test with a message. Finally closes
        ' the port if an exception left it open.
        Try
            serial.Open()
            ' The command's whole byte array is written in one call.
            serial.Write(selectedCommand.Bytes, 0, selectedCommand.Bytes.Length)
            serial.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        Finally
            If serial.IsOpen Then
                serial.Close()
            End If

        End Try

    End Sub
#End Region

End Class
