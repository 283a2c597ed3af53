' Drives the driver-management dialog, which browses a four-level hierarchy of vendors, devices,
' revisions and commands held by the object returned by Drivers.GetInstance(). Each Refresh method
' refills one list box, restores the previous selection when that object is still present, and
' enables or disables the related buttons. With isCascading set, it then updates its detail labels
' and refreshes the next level down: vendors lead to devices, devices to revisions, revisions to
' commands, and commands to the command data text box. Command data editing shares the isUserInput
' and isCommandDataDirty flags across the text box handlers, so programmatic text changes are not
' taken as user edits. The add, delete, import and export handlers change the model first and then
' call the matching Refresh method to bring the lists back in line.
Partial Public Class ManageDriversDlg
    Inherits Form

#Region "Display update methods"
    ''' <summary>
    ''' Rebuilds the vendor list from the shared Drivers object while keeping the user's current
    ''' selection if it can.
    ''' </summary>
    Private Sub RefreshVendors(ByVal isCascading As Boolean)
        Dim lst As ListBox = Me.lstVendors
        ' The selection is captured before Clear, because clearing the items also drops the
        ' selection.
        Dim selectedVendor As Vendor = lst.SelectedItem
        Me.lstVendors.Items.Clear()
        For Each vendorItem As Vendor In Drivers.GetInstance().GetVendors()
            lstVendors.Items.Add(vendorItem)
        Next

        ' The old selection is found again by Equals. If it was Nothing or is gone, the index
        ' stays at -1 and the first vendor is selected instead. For example, with vendors A, B, C
        ' and B selected, B stays selected after a refresh; once B is deleted, A becomes selected.
        Dim selectedVendorIndex As Integer = -1

        For index As Integer = 0 To lst.Items.Count - 1
            If (lst.Items.Item(index).Equals(selectedVendor)) Then
                selectedVendorIndex = index
                Exit For
            End If
        Next

        If (selectedVendorIndex = -1) Then
            If (lst.Items.Count > 0) Then
                lst.SelectedIndex = 0
            End If
        Else
            lst.SelectedIndex = selectedVendorIndex
        End If

        If (lst.Items.Count = 0) Then
            Me.btnEditVendor.Enabled = False
            Me.btnDeleteVendor.Enabled = False
        Else
            Me.btnEditVendor.Enabled = True
            Me.btnDeleteVendor.Enabled = True
        End If

        ' Cascading updates the vendor label and then rebuilds the device list for whichever
        ' vendor is now selected. That device refresh in turn cascades down to revisions and
        ' commands.
        If (isCascading) Then
            UpdateVendor()
            RefreshDevices()
        End If

        ' An empty vendor list highlights the import and new-vendor buttons and turns on the blink
        ' timer, pointing the user to how to get started. Once any vendor exists, the timer is
        ' stopped and both buttons get the default Control colour back.
        If lstVendors.Items.Count = 0 Then
            Me.btnImportFile.BackColor = Color.LightGreen
            Me.btnNewVendor.BackColor = Color.LightGreen
            Me.tmrBlinkingButtons.Enabled = True
        Else
            Me.tmrBlinkingButtons.Enabled = False
            Me.btnImportFile.BackColor = Color.FromName("Control")
            Me.btnNewVendor.BackColor = Color.FromName("Control")
        End If
    End Sub

    ''' <summary>
    ''' Parameterless overload that always cascades into revisions and commands.
    ''' </summary>
    Private Sub RefreshDevices()
        RefreshDevices(True)
    End Sub

    ''' <summary>
    ''' Fills the device list from the currently selected vendor, so RefreshVendors must already
    ''' have set that selection. When no vendor is selected, the list stays empty and adding a
    ''' device is disabled.
    ''' </summary>
    Private Sub RefreshDevices(ByVal isCascading As Boolean)
        Dim currentVendor As Vendor = Me.lstVendors.SelectedItem
        Dim lst As ListBox = Me.lstDevices
        Dim selectedDevice As Device = lst.SelectedItem
        Me.lstDevices.Items.Clear()

        ' When currentVendor is Nothing, the selection search below finds nothing, and both edit
        ' and delete end up disabled.
        If (currentVendor IsNot Nothing) Then
            For Each deviceItem As Device In currentVendor.GetDevices()
                Me.lstDevices.Items.Add(deviceItem)
            Next

            Me.btnNewDevice.Enabled = True
        Else
            Me.btnNewDevice.Enabled = False
        End If

        Dim selectedDeviceIndex As Integer = -1

        For index As Integer = 0 To lst.Items.Count - 1
            If (lst.Items.Item(index).Equals(selectedDevice)) Then
                selectedDeviceIndex = index
                Exit For
            End If
        Next

        If (selectedDeviceIndex = -1) Then
            If (lst.Items.Count > 0) Then
                lst.SelectedIndex = 0
            End If
        Else
            lst.SelectedIndex = selectedDeviceIndex
        End If

        If (lst.Items.Count = 0) Then
            Me.btnEditDevice.Enabled = False
            Me.btnDeleteDevice.Enabled = False
        Else
            Me.btnEditDevice.Enabled = True
            Me.btnDeleteDevice.Enabled = True
        End If

        ' The cascade calls RefreshRevisions with True, so a device change reaches all the way
        ' down to the command data.
        If (isCascading) Then
            UpdateDevice()
            RefreshRevisions(True)
        End If
    End Sub

    ''' <summary>
    ''' Lists the revisions of the selected device, using the same restore-or-first selection rule
    ''' as the vendor and device lists.
    ''' </summary>
    Private Sub RefreshRevisions(ByVal isCascading As Boolean)
        Dim currentDevice As Device = Me.lstDevices.SelectedItem
        Dim lst As ListBox = Me.lstRevisions
        Dim selectedRevision As Revision = lst.SelectedItem
        Me.lstRevisions.Items.Clear()

        If (currentDevice IsNot Nothing) Then
            For Each revisionItem As Revision In currentDevice.GetRevisions()
                Me.lstRevisions.Items.Add(revisionItem)
            Next

            Me.btnNewRevision.Enabled = True
        Else
            Me.btnNewRevision.Enabled = False
        End If

        Dim selectedRevisionIndex As Integer = -1

        For index As Integer = 0 To lst.Items.Count - 1
            If (lst.Items.Item(index).Equals(selectedRevision)) Then
                selectedRevisionIndex = index
                Exit For
            End If
        Next

        If (selectedRevisionIndex = -1) Then
            If (lst.Items.Count > 0) Then
                lst.SelectedIndex = 0
            End If
        Else
            lst.SelectedIndex = selectedRevisionIndex
        End If

        ' Export needs a revision to be shown, so it shares the enable state of the revision edit
        ' and delete buttons.
        If (lst.Items.Count = 0) Then
            Me.btnEditRevision.Enabled = False
            Me.btnDeleteRevision.Enabled = False
            Me.btnExportFile.Enabled = False
        Else
            Me.btnEditRevision.Enabled = True
            Me.btnDeleteRevision.Enabled = True
            Me.btnExportFile.Enabled = True
        End If

        If (isCascading) Then
            UpdateRevision()
            RefreshCommands(True)
        End If
    End Sub

    Private Sub RefreshCommands()
        RefreshCommands(True)
    End Sub

    ''' <summary>
    ''' Splits the selected revision's commands across two lists by IsIR. Each list keeps its own
    ''' previous selection where it can.
    ''' </summary>
    Private Sub RefreshCommands(ByVal isCascading As Boolean)
        Dim currentRevision As Revision = Me.lstRevisions.SelectedItem
        Dim selectedSerialCommand As Command = Me.lstSerialCommands.SelectedItem
        Dim selectedIRCommand As Command = Me.lstIRCommands.SelectedItem
        Dim selectedSerialCommandIndex, selectedIRCommandIndex As Integer

        Me.lstSerialCommands.Items.Clear()
        Me.lstIRCommands.Items.Clear()

        If (currentRevision IsNot Nothing) Then
            For Each commandItem As Command In currentRevision.GetCommands()
                ' Every command shown here gets isDriverCommand set, whether or not it was set
                ' before.
                commandItem.isDriverCommand = True

                If (commandItem.IsIR) Then
                    Me.lstIRCommands.Items.Add(commandItem)
                Else
                    Me.lstSerialCommands.Items.Add(commandItem)
                End If
            Next

            Me.btnNewSerialCommand.Enabled = True
            Me.btnNewIRCommand.Enabled = True
        Else
            Me.btnNewSerialCommand.Enabled = False
            Me.btnNewIRCommand.Enabled = False
        End If

        selectedSerialCommandIndex = -1
        selectedIRCommandIndex = -1

        For index As Integer = 0 To Me.lstSerialCommands.Items.Count - 1
            If (Me.lstSerialCommands.Items.Item(index).Equals(selectedSerialCommand)) Then
                selectedSerialCommandIndex = index
                Exit For
            End If
        Next

        For index As Integer = 0 To Me.lstIRCommands.Items.Count - 1
            If (Me.lstIRCommands.Items.Item(index).Equals(selectedIRCommand)) Then
                selectedIRCommandIndex = index
                Exit For
            End If
        Next

        If (selectedSerialCommandIndex <> -1) Then
            Me.lstSerialCommands.SelectedIndex = selectedSerialCommandIndex
        End If

        If (selectedIRCommandIndex <> -1) Then
            Me.lstIRCommands.SelectedIndex = selectedIRCommandIndex
        End If

        ' The first-item fallback only applies when neither list got its old selection back. In
        ' that case the serial list is preferred, and the IR list is used only when there are no
        ' serial commands.
        If ((selectedSerialCommandIndex = -1) And (selectedIRCommandIndex = -1)) Then
            If (Me.lstSerialCommands.Items.Count > 0) Then
                Me.lstSerialCommands.SelectedIndex = 0
            ElseIf (Me.lstIRCommands.Items.Count > 0) Then
                Me.lstIRCommands.SelectedIndex = 0
            End If
        End If

        ' Rename and delete follow the selection, not the item count. A list can hold items but
        ' have no selection when the other list holds the selection.
        If (Me.lstSerialCommands.SelectedIndex = -1) Then
            Me.btnRenameSerialCommand.Enabled = False
            Me.btnDeleteSerialCommand.Enabled = False
        Else
            Me.btnRenameSerialCommand.Enabled = True
            Me.btnDeleteSerialCommand.Enabled = True
        End If

        If (Me.lstIRCommands.SelectedIndex = -1) Then
            Me.btnRenameIRCommand.Enabled = False
            Me.btnDeleteIRCommand.Enabled = False
        Else
            Me.btnRenameIRCommand.Enabled = True
            Me.btnDeleteIRCommand.Enabled = True
        End If

        ' Cascading first clears the command text when neither list has a selection, then reloads
        ' the text for whichever command is selected.
        If (isCascading) Then
            UpdateCommand()
            RefreshCommandData()
        End If
    End Sub

    ''' <summary>
    ''' Shows the selected command's bytes as text, looking at the serial list before the IR list.
    ''' </summary>
    Private Sub RefreshCommandData()
        Dim bytesVector() As Byte = Nothing
        Dim bytesMix As String
        Dim currentCommand As Command = Nothing

        If (lstSerialCommands.SelectedIndex <> -1) Then
            currentCommand = lstSerialCommands.SelectedItem
        ElseIf (lstIRCommands.SelectedIndex <> -1) Then
            currentCommand = lstIRCommands.SelectedItem
        End If

        ' With no command selected, ProcessCommandData returns at once because it finds no
        ' command, so that branch leaves the text as it is.
        If (Not (currentCommand Is Nothing)) Then
            currentCommand.GetBytes(bytesVector)
            bytesMix = BytesVectorToMix(bytesVector)

            ' Clearing isUserInput around the assignment keeps TextChanged from resetting the
            ' format buttons and marking the data as dirty.
            isUserInput = False
            Me.txtCommandData.Text = bytesMix
            isUserInput = True
        Else
            ProcessCommandData()
        End If

        RefreshCommandPanel()
    End Sub
#End Region

#Region "Vendor"
    ''' <summary>
    ''' Checks a user-entered name. It rejects Nothing or empty text, a leading space, more than 50
    ''' characters and, when asked, any of the characters " * / \ : &lt; &gt; ? |. For example,
    ''' "Acme" passes, " Acme" fails, and "A/B" fails only when checkIllegalFileCharacters is True.
    ''' </summary>
    Private Function IsLegalName(ByVal nameText As String, ByVal checkIllegalFileCharacters As Boolean) As Boolean
        If ((nameText Is Nothing) Or (nameText = "")) Then
            Return False
        End If

        If (nameText(0) = " ") Then
            Return False
        End If

        If (checkIllegalFileCharacters) Then
            If ((nameText.Contains("""") _
                        Or nameText.Contains("*") _
                        Or nameText.Contains("/") _
                        Or nameText.Contains("\") _
                        Or nameText.Contains(":") _
                        Or nameText.Contains("<") _
                        Or nameText.Contains(">") _
                        Or nameText.Contains("?") _
                        Or nameText.Contains("|"))) Then
                Return False
            End If
        End If

        ' This limit holds even though the new-item prompts cap input at 25 characters. Revision
        ' names use MAX_REVISION_NAME_LENGTH instead.
        If (nameText.Length > 50) Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Prompts until the user cancels, leaves the field empty, or gives a legal name. It returns
    ''' True only for OK with non-empty text, and the text comes back through input.
    ''' </summary>
    Private Function ReadString(ByVal title As String, ByVal message As String, ByVal defaultValue As String, ByVal maxInputLength As Integer, ByVal checkIllegalFileCharacters As Boolean, ByRef input As String) As Boolean
        Dim result As DialogResult

        ' An illegal, non-empty entry such as "A:B" reopens the prompt. An empty entry ends the
        ' loop, and the check below then returns False.
        Do
            result = GenericInputBox.ShowDialog(title, message, defaultValue, maxInputLength, input)
            If (String.IsNullOrEmpty(input)) Then
                input = String.Empty
            End If
        Loop While (result = DialogResult.OK) And (Not IsLegalName(input, checkIllegalFileCharacters)) And (Not String.IsNullOrEmpty(input))

        If (result <> DialogResult.OK) Or (String.IsNullOrEmpty(input)) Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Creates a vendor from the name the user entered, then selects it in the rebuilt list.
    ''' </summary>
    Private Sub btnNewVendor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewVendor.Click
        Dim vendorName As String = String.Empty

        If (Not ReadString("New Vendor", "Enter new Vendor:", String.Empty, 25, True, vendorName)) Then
            Return
        End If

        ' The duplicate check uses the list's displayed text through FindStringExact, which
        ' ignores case. So "acme" is rejected when "Acme" already exists.
        If (Me.lstVendors.FindStringExact(vendorName) <> -1) Then
            MsgBox("Vendor already exists!", MsgBoxStyle.Critical)
            Return
        End If

        ' A new vendor is made by adding a DriverFile that carries only the vendor name.
        Dim newDriverFile As New DriverFile()
        newDriverFile.Vendor = vendorName
        Drivers.GetInstance.AddVendor(newDriverFile)
        RefreshVendors()
        ' The new vendor is selected by name, because the rebuilt list may not have put it at the
        ' end.
        Me.lstVendors.SelectedIndex = Me.lstVendors.FindStringExact(vendorName)
    End Sub
#End Region

#Region "Device"
    ''' <summary>
    ''' Adds a device under the selected vendor. Nothing happens when no vendor is selected.
    ''' </summary>
    Private Sub btnNewDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewDevice.Click
        If (Me.lstVendors.SelectedIndex = -1) Then
            Return
        End If

        Dim selectedVendor As Vendor = Me.lstVendors.SelectedItem
        Dim deviceName As String = String.Empty

        If (Not ReadString("New Device", "Enter new Device:", String.Empty, 25, True, deviceName)) Then
            Return
        End If

        If (Me.lstDevices.FindStringExact(deviceName) <> -1) Then
            MsgBox("Device already exists!", MsgBoxStyle.Critical)
            Return
        End If

        ' Like a new vendor, the device is added as a DriverFile. This one carries only the device
        ' name, and it is passed to the selected vendor's AddDevice.
        Dim newDriverFile As New DriverFile()
        newDriverFile.Device = deviceName
        selectedVendor.AddDevice(newDriverFile)
        RefreshDevices()
        Me.lstDevices.SelectedIndex = Me.lstDevices.FindStringExact(deviceName)
    End Sub
#End Region

#Region "Revision"
    ''' <summary>
    ''' Adds a revision under the selected device. Its date is set to today, and the new revision is
    ''' then selected.
    ''' </summary>
    Private Sub btnNewRevision_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewRevision.Click
        If (Me.lstDevices.SelectedIndex = -1) Then
            Return
        End If

        Dim selectedDevice As Device = Me.lstDevices.SelectedItem
        Dim revisionName As String = String.Empty

        If (Not ReadString("New Revision", "Enter new Revision:", String.Empty, MAX_REVISION_NAME_LENGTH, True, revisionName)) Then
            Return
        End If

        If (Me.lstRevisions.FindStringExact(revisionName) <> -1) Then
            MsgBox("Revision already exists!", MsgBoxStyle.Critical)
            Return
        End If

        Dim newDriverFile As New DriverFile()
        newDriverFile.Revision = revisionName
        newDriverFile.RevisionDate = Today
        selectedDevice.AddRevision(newDriverFile)
        RefreshRevisions(True)
        Me.lstRevisions.SelectedIndex = Me.lstRevisions.FindStringExact(revisionName)
    End Sub
#End Region

#Region "Common"
    ''' <summary>
    ''' Selects the first item that equals item and returns True. It returns False and leaves the
    ''' selection unchanged when there is no match.
    ''' </summary>
    Private Function SelectListItem(ByVal lst As ListBox, ByVal item As Object) As Boolean
        For index As Integer = 0 To lst.Items.Count - 1
            If (lst.Items.Item(index).Equals(item)) Then
                lst.SelectedIndex = index
                Return True
            End If
        Next

        Return False
    End Function
#End Region

#Region "Drivers Remove"
    ''' <summary>
    ''' The delete buttons each ask for confirmation before the matching Delete method removes the
    ''' selected item. The vendor prompt also warns that the vendor's devices go with it.
    ''' </summary>
    Private Sub btnDeleteVendor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteVendor.Click
        If (Me.lstVendors.SelectedIndex = -1) Then
            Return
        End If

        Dim itemName As String = Me.lstVendors.SelectedItem.ToString()

        If (MsgBox("Warning!" & vbCrLf & "You are about to delete the following vendor:" & vbCrLf & vbCrLf & itemName & vbCrLf & vbCrLf & "All the related devices will be deleted as well." & vbCrLf & "Are you sure?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question) = MsgBoxResult.Yes) Then
            DeleteVendor()
        End If
    End Sub

    Private Sub btnDeleteDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDevice.Click
        If (Me.lstDevices.SelectedIndex = -1) Then
            Return
        End If

        Dim itemName As String = Me.lstDevices.SelectedItem.ToString()

        If (MsgBox("Warning!" & vbCrLf & "You are about to delete the following device:" & vbCrLf & vbCrLf & itemName & vbCrLf & vbCrLf & "Are you sure?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question) = MsgBoxResult.Yes) Then
            DeleteDevice()
        End If
    End Sub

    Private Sub btnDeleteRevision_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteRevision.Click
        If (Me.lstRevisions.SelectedIndex = -1) Then
            Return
        End If

        Dim itemName As String = Me.lstRevisions.SelectedItem.ToString()

        If (MsgBox("Warning!" & vbCrLf & "You are about to delete the following revision:" & vbCrLf & vbCrLf & itemName & vbCrLf & vbCrLf & "Are you sure?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question) = MsgBoxResult.Yes) Then
            DeleteRevision()
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected vendor from the collection that GetVendors returns, then rebuilds every
    ''' level below it. The refresh falls back to the first remaining vendor.
    ''' </summary>
    Private Sub DeleteVendor()
        Dim currentVendor As Vendor = Me.lstVendors.SelectedItem

        If (currentVendor Is Nothing) Then
            Return
        End If

        Drivers.GetInstance.GetVendors().Remove(currentVendor)
        RefreshVendors()
    End Sub

    ''' <summary>
    ''' Both a vendor and a device must be selected, because the device is removed from the selected
    ''' vendor's own device collection.
    ''' </summary>
    Private Sub DeleteDevice()
        Dim currentVendor As Vendor = Me.lstVendors.SelectedItem

        If (currentVendor Is Nothing) Then
            Return
        End If

        Dim currentDevice As Device = Me.lstDevices.SelectedItem

        If (currentDevice Is Nothing) Then
            Return
        End If

        currentVendor.GetDevices().Remove(currentDevice)
        RefreshDevices()
    End Sub

    ''' <summary>
    ''' Removes the selected revision from the selected device and cascades, so the commands list
    ''' shows the next selected revision.
    ''' </summary>
    Private Sub DeleteRevision()
        Dim currentDevice As Device = Me.lstDevices.SelectedItem

        If (currentDevice Is Nothing) Then
            Return
        End If

        Dim currentRevision As Revision = Me.lstRevisions.SelectedItem

        If (currentRevision Is Nothing) Then
            Return
        End If

        currentDevice.GetRevisions().Remove(currentRevision)
        RefreshRevisions(True)
    End Sub
#End Region

#Region "Command Remove"
    ''' <summary>
    ''' Removes the selected command of the given type from the selected revision, then moves that
    ''' list's selection to the item just before the removed one.
    ''' </summary>
    Private Sub DeleteCommand(ByVal commandType As CommandTypes)
        Dim currentCommand As Command = Nothing
        Dim selectedIndex As Integer = -1
        Dim currentRevision As Revision = Nothing

        currentRevision = Me.lstRevisions.SelectedItem
        If (currentRevision Is Nothing) Then
            Return
        End If

        If (commandType = CommandTypes.SERIAL) Then
            currentCommand = Me.lstSerialCommands.SelectedItem
            selectedIndex = Me.lstSerialCommands.SelectedIndex
        ElseIf (commandType = CommandTypes.IR) Then
            currentCommand = Me.lstIRCommands.SelectedItem
            selectedIndex = Me.lstIRCommands.SelectedIndex
        End If
        If (currentCommand Is Nothing) Then
            Return
        End If

        currentRevision.GetCommands().Remove(currentCommand)
        RefreshCommands(True)

        ' For example, removing serial item 3 of 5 leaves 4 items, and index 2 is selected.
        ' Removing item 0 of 3 selects the new item 0. Removing the only item gives Min(0, -1) =
        ' -1, which leaves no selection.
        selectedIndex = Math.Max(0, selectedIndex - 1)

        If (commandType = CommandTypes.SERIAL) Then
            Me.lstSerialCommands.SelectedIndex = Math.Min(Math.Max(-1, selectedIndex), Me.lstSerialCommands.Items.Count - 1)
        ElseIf (commandType = CommandTypes.IR) Then
            Me.lstIRCommands.SelectedIndex = Math.Min(Math.Max(-1, selectedIndex), Me.lstIRCommands.Items.Count - 1)
        End If
    End Sub
#End Region

#Region "Export Revision to DriverFile"
    ''' <summary>
    ''' Writes the selected revision out as a .drv file after the user picks a path. The vendor,
    ''' device and revision passed to WriteDriverFile are combined with a Driver object built from
    ''' the revision's date and serial settings.
    ''' </summary>
    Private Sub btnExportFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportFile.Click
        Dim currentVendor As Vendor = Me.lstVendors.SelectedItem
        Dim currentDevice As Device = Me.lstDevices.SelectedItem
        Dim currentRevision As Revision = Me.lstRevisions.SelectedItem
        Dim currentCommand As Command = Me.lstSerialCommands.SelectedItem
        Dim fileName As String
        Dim droverDriver As Driver
        Dim dlg As SaveFileDialog

        ' The export is refused unless all three levels are selected and the revision has at least
        ' one command.
        If (currentVendor Is Nothing Or currentDevice Is Nothing Or currentRevision Is Nothing) Then
            MsgBox("Cannot export file:" & vbCrLf & "Must select a vendor, device and revision", MsgBoxStyle.Critical)
            Return
        End If

        If (currentRevision.GetCommands().Count = 0) Then
            MsgBox("Cannot export file:" & vbCrLf & "No commands in revision", MsgBoxStyle.Critical)
            Return
        End If

        dlg = New SaveFileDialog()
        dlg.InitialDirectory = Environment.CurrentDirectory
        ' The suggested file name comes from Drivers for this vendor, device and revision. The
        ' dialog opens in the process's current directory.
        dlg.FileName = Drivers.GetInstance.GetDriverFileName(currentVendor, currentDevice, currentRevision)
        dlg.DefaultExt = "drv"
        dlg.Filter = "Driver Files (*.drv)|*.drv"
        dlg.FilterIndex = 0

        If (dlg.ShowDialog() = DialogResult.Cancel) Then
            fileName = Nothing
        Else
            fileName = dlg.FileName
        End If

        If (fileName Is Nothing) Then
            Return
        End If

        ' The Driver object carries only the revision date and its four serial port settings.
        droverDriver = New Driver()
        droverDriver.DriverDate = currentRevision.CreationDate
        droverDriver.Serial_BaudRate = currentRevision.SerialSettings.BaudRate
        droverDriver.Serial_DataBits = currentRevision.SerialSettings.DataBits
        droverDriver.Serial_Parity = currentRevision.SerialSettings.Parity
        droverDriver.Serial_StopBits = currentRevision.SerialSettings.StopBits

        ' WriteDriverFile reports failure by returning False. Only failure produces a message, and
        ' success is silent.
        If (Drivers.GetInstance.WriteDriverFile(fileName, currentVendor, currentDevice, currentRevision, droverDriver)) Then
        Else
            MsgBox("Driver file creation failed", MsgBoxStyle.Critical)
        End If
    End Sub
#End Region

#Region "Driver Import - Remove"
    ''' <summary>
    ''' The lists are rebuilt only when BrowseFiles returns True.
    ''' </summary>
    Private Sub btnImportFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportFile.Click
        If Drivers.GetInstance().BrowseFiles() Then
            RefreshVendors()
        End If
    End Sub
#End Region

#Region "Display update methods"
    ''' <summary>
    ''' Shows the selected vendor's name, or empty text when nothing is selected.
    ''' </summary>
    Private Sub UpdateVendor()
        If (Me.lstVendors.SelectedIndex = -1) Then
            Me.lblVendorName.Text = ""
        Else
            Me.lblVendorName.Text = CType(Me.lstVendors.SelectedItem, Vendor).GetName()
        End If
    End Sub

    Private Sub UpdateDevice()
        If (Me.lstDevices.SelectedIndex = -1) Then
            Me.lblDeviceName.Text = ""
        Else
            Me.lblDeviceName.Text = CType(Me.lstDevices.SelectedItem, Device).GetName()
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected revision's date and serial settings into the editor controls. With no
    ''' revision, it hides the command and serial groups and disables driver info.
    ''' </summary>
    Private Sub UpdateRevision()
        Dim currentRevision As Revision = Me.lstRevisions.SelectedItem
        Dim selectedDate As Date
        Dim parity As String

        If (currentRevision Is Nothing) Then
            Me.lblRevisionName.Text = ""
            Me.dtpRevisionDate.Value = Me.dtpRevisionDate.MinDate

            Me.grpDriverInfo.Enabled = False
            Me.grpSerialCommands.Visible = False
            Me.grpIRCommands.Visible = False
            Me.grpSerialSettings.Visible = False
        Else
            Me.lblRevisionName.Text = currentRevision.GetName()

            ' The date is clamped into the picker's MinDate to MaxDate range, since setting
            ' DateTimePicker.Value outside that range throws.
            selectedDate = currentRevision.CreationDate
            If (Date.Compare(selectedDate, Me.dtpRevisionDate.MinDate) < 0) Then
                selectedDate = Me.dtpRevisionDate.MinDate
            End If
            If (Date.Compare(selectedDate, Me.dtpRevisionDate.MaxDate) > 0) Then
                selectedDate = Me.dtpRevisionDate.MaxDate
            End If
            Me.dtpRevisionDate.Value = selectedDate

            ' Parity is mapped to the combo box text. Any other parity value leaves the text
            ' empty, so FindStringExact returns -1 and the combo box shows no selection.
            parity = String.Empty
            If (currentRevision.SerialSettings.Parity = SerialParities.None) Then
                parity = "None"
            ElseIf (currentRevision.SerialSettings.Parity = SerialParities.Odd) Then
                parity = "Odd"
            ElseIf (currentRevision.SerialSettings.Parity = SerialParities.Even) Then
                parity = "Even"
            End If

            ' Each serial setting is looked up by its text form in the matching combo box. A value
            ' that is not listed clears that combo box's selection.
            Me.cmbSerialBaudRate.SelectedIndex = cmbSerialBaudRate.FindStringExact(currentRevision.SerialSettings.BaudRate)
            Me.cmbSerialDataBits.SelectedIndex = cmbSerialDataBits.FindStringExact(currentRevision.SerialSettings.DataBits)
            Me.cmbSerialParity.SelectedIndex = cmbSerialParity.FindStringExact(parity)
            Me.cmbSerialStopBits.SelectedIndex = cmbSerialStopBits.FindStringExact(currentRevision.SerialSettings.StopBits)

            Me.grpDriverInfo.Enabled = True
            Me.grpSerialCommands.Visible = True
            Me.grpIRCommands.Visible = True
            Me.grpSerialSettings.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Clears the command text only when neither command list has a selection. Otherwise it leaves
    ''' the text for the data refresh to set.
    ''' </summary>
    Private Sub UpdateCommand()
        If (Me.lstSerialCommands.SelectedIndex <> -1) Then
            Return
        End If

        If (Me.lstIRCommands.SelectedIndex <> -1) Then
            Return
        End If

        ClearCommandData()
    End Sub

    ''' <summary>
    ''' Reloads the text box from the selected serial command, which throws away unsaved edits. With
    ''' no serial selection, it clears the text.
    ''' </summary>
    Private Sub LoadCurrentCommandData()
        Dim bytesVector() As Byte
        Dim currentCommand As Command
        Dim currentCommandDataStr As String

        If (Me.lstSerialCommands.SelectedIndex = -1) Then
            ClearCommandData()
            Return
        End If

        currentCommand = CType(Me.lstSerialCommands.SelectedItem, Command)

        bytesVector = Nothing
        currentCommandDataStr = ""

        If (Not (currentCommand Is Nothing)) Then
            currentCommand.GetBytes(bytesVector)
        End If

        If (Not (bytesVector Is Nothing)) Then
            currentCommandDataStr = BytesVectorToMix(bytesVector)
        End If

        isUserInput = False
        Me.txtCommandData.Text = currentCommandDataStr
        isUserInput = True
    End Sub

    ''' <summary>
    ''' Enter saves the typed data to the command. Escape reloads the stored data. Both clear the
    ''' dirty flag and move focus to the command group.
    ''' </summary>
    Private Sub txtCommandData_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCommandData.KeyPress
        If (CType(e.KeyChar, String) = vbCr) Then
            UpdateCommandData()
            isCommandDataDirty = False
            Me.grpCommand.Focus()
        ElseIf (e.KeyChar = Chr(27)) Then
            LoadCurrentCommandData()
            isCommandDataDirty = False
            Me.grpCommand.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A user edit unchecks all three format buttons and marks the data as dirty. Every change,
    ''' user or programmatic, then revalidates and recolours the text.
    ''' </summary>
    Private Sub txtCommandData_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCommandData.TextChanged
        If (isUserInput) Then
            Me.rbnFormatDecimal.Checked = False
            Me.rbnFormatHex.Checked = False
            Me.rbnFormatString.Checked = False

            isCommandDataDirty = True
        End If

        ProcessCommandData()
    End Sub

    ''' <summary>
    ''' Empties the text without counting it as a user edit and without leaving the data marked as
    ''' dirty.
    ''' </summary>
    Private Sub ClearCommandData()
        isUserInput = False
        Me.txtCommandData.Text = ""
        isCommandDataDirty = False
        isUserInput = True
    End Sub

    ''' <summary>
    ''' When the text box loses focus with unsaved edits, the user is asked what to do.
    ''' </summary>
    Private Sub txtCommandData_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCommandData.Validating
        If (isCommandDataDirty) Then
            ' A Yes result saves, a No result reloads the stored data, and Cancel keeps focus in
            ' the text box by cancelling validation.
            Select Case MsgBox("Update command data?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.AbortRetryIgnore)
                Case MsgBoxResult.Yes
                    UpdateCommandData()
                    isCommandDataDirty = False
                    Me.grpCommand.Focus()

                Case MsgBoxResult.No
                    isCommandDataDirty = False
                    LoadCurrentCommandData()
                    isCommandDataDirty = False
                    Me.grpCommand.Focus()

                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Stores bytesVector on the selected serial command, or on the selected IR command when no
    ''' serial command is selected. More than 324 bytes is stored as Nothing.
    ''' </summary>
    Private Sub UpdateCommandData(ByRef bytesVector() As Byte)
        Dim currentCommand As Command
        If ((bytesVector IsNot Nothing) AndAlso (bytesVector.Length > 324)) Then
            bytesVector = Nothing
        End If

        ' Set command bytes
        If (Me.lstSerialCommands.SelectedIndex <> -1) Then
            Dim serialCommand As Command
            serialCommand = CType(Me.lstSerialCommands.SelectedItem, Command)
            serialCommand.SetBytes(bytesVector)
        ElseIf (Me.lstIRCommands.SelectedIndex <> -1) Then
            currentCommand = CType(Me.lstIRCommands.SelectedItem, Command)
            currentCommand.SetBytes(bytesVector)
        End If

        isCommandDataDirty = False
    End Sub

    ''' <summary>
    ''' Parses the text and saves it to the selected command, but only when the text is empty or
    ''' parses to at most 324 bytes.
    ''' </summary>
    Private Sub UpdateCommandData()
        Dim bytesVector() As Byte = CommandDataToBytes(Me.txtCommandData.Text)

        If ((bytesVector IsNot Nothing) AndAlso (bytesVector.Length > 324)) Then
            bytesVector = Nothing
        End If

        ' Unparsable or oversized non-empty text is not saved. The error appears only once per
        ' dirty edit, because the flag is cleared afterwards.
        If ((Not String.IsNullOrEmpty(Me.txtCommandData.Text)) And (bytesVector Is Nothing)) Then
            If (isCommandDataDirty) Then
                MsgBox("Invalid command data", MsgBoxStyle.Critical)
                isCommandDataDirty = False
            End If
        Else
            UpdateCommandData(bytesVector)
        End If
    End Sub

    ''' <summary>
    ''' Parses the text with MixList2Bytes, passing False as the second argument. A result of
    ''' Nothing means the text could not be parsed.
    ''' </summary>
    Private Function CommandDataToBytes(ByVal commandStr As String) As Byte()
        Return Drivers.GetInstance().MixList2Bytes(commandStr, False)
    End Function

    ''' <summary>
    ''' Validates the current text against the selected command and colours the text box. For serial
    ''' commands, it also shows the byte count.
    ''' </summary>
    Private Sub ProcessCommandData()
        Dim bytesVector() As Byte = Nothing
        Dim validData As Boolean = False
        Dim commandDataStr As String = Me.txtCommandData.Text
        Dim currentCommand As Command = Nothing

        If (Me.lstSerialCommands.SelectedIndex <> -1) Then
            currentCommand = CType(Me.lstSerialCommands.SelectedItem, Command)
        ElseIf (Me.lstIRCommands.SelectedIndex <> -1) Then
            currentCommand = CType(Me.lstIRCommands.SelectedItem, Command)
        End If
        If (currentCommand Is Nothing) Then
            Return
        End If
        ' IR commands are not parsed. An empty IR command has its text cleared and a grey
        ' background, and a non-empty one is shown green.
        If (currentCommand.GetIR()) Then
            If (currentCommand.IsEmpty()) Then
                ClearCommandData()
                Me.txtCommandData.BackColor = Color.LightGray
            Else
                Me.txtCommandData.BackColor = Color.LightGreen
            End If
            FormatCommandData()
            Return
        End If

        bytesVector = CommandDataToBytes(commandDataStr)

        ' The count label shows the byte count, ">324" when the limit is exceeded, or "N/A" when
        ' parsing fails. For example, text that gives 400 bytes shows ">324" and is then treated
        ' as invalid below.
        If (Not (bytesVector Is Nothing)) Then
            If (bytesVector.Length > 324) Then
                Me.lblCommandBytesCount.Text = ">" & 324
                bytesVector = Nothing
            Else
                Me.lblCommandBytesCount.Text = bytesVector.Length
            End If
        Else
            Me.lblCommandBytesCount.Text = "N/A"
        End If

        FormatCommandData()

        ' Empty text counts as valid, shows "-" and uses the normal window colour. Unparsed or
        ' oversized text turns light coral, and good data turns light green.
        If (String.IsNullOrEmpty(commandDataStr)) Then
            validData = True
            Me.txtCommandData.BackColor = Color.FromName("Window")
            Me.lblCommandBytesCount.Text = "-"
        ElseIf (bytesVector Is Nothing) Then
            validData = False
            Me.txtCommandData.BackColor = Color.LightCoral
        Else
            validData = True
            Me.txtCommandData.BackColor = Color.LightGreen
        End If
    End Sub
#End Region

#Region "Rotation"
    ''' <summary>
    ''' All three format buttons share this handler. Unchecking them in TextChanged also raises this
    ''' event, which reformats the data.
    ''' </summary>
    Private Sub rbnFormat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnFormatString.CheckedChanged, rbnFormatDecimal.CheckedChanged, rbnFormatHex.CheckedChanged
        FormatCommandData()
    End Sub
#End Region

End Class
