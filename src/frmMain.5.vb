' Runs the main window's lifetime and its command-editing actions. On load it takes a working
' directory from the registry, or from a dialog when the value is missing or the folder is gone.
' It builds every data file path from that directory, loads settings, vendors and configuration,
' reconnects to the saved connection and restores the window layout. On closing it asks for
' confirmation, then writes the connection, menu toggles, window geometry, configuration and
' settings back to disk. In between, button handlers turn the editor fields into Command objects
' and keep the active macro and lstCommands in step, index for index.
Imports System.IO
Imports Microsoft.Win32
Imports ipTextbox
Imports System.Security.Permissions

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' ExitApplication returns False when the user answers No, and Cancel then keeps the window
        ' open with nothing saved.
        If ExitApplication() = False Then
            e.Cancel = True
        End If
    End Sub

    Private Function ExitApplication() As Boolean
        ' Confirmation comes before any saving, so declining leaves settings and files untouched.
        If MsgBox("Are you sure you want to quit?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Return False
        End If
        'Save last connection
        If GetDeviceDetail() IsNot Nothing Then
            ' A connection is stored only when device details exist; otherwise Nothing is stored,
            ' and the next start passes that Nothing to ConnectDevice.
            Settings.GetInstance().SetLastConnection(CommSocket.GetInstance().connection)
        Else
            Settings.GetInstance().SetLastConnection(Nothing)
        End If
        'Save application level settings
        Settings.GetInstance().application._showDelay = ShowDelayToolStripMenuItem.Checked
        Settings.GetInstance().application._showButtonLighting = ShowButtonLightingToolStripMenuItem.Checked
        Settings.GetInstance().application._showResponseQuerying = ShowResponseQueryingToolStripMenuItem.Checked
        'Save window settings
        If Me.WindowState = FormWindowState.Minimized Then
            ' A minimized form's Location and Size are not its restored bounds, so a fresh
            ' WindowSettings replaces them rather than saving them.
            Settings.GetInstance().window = New Settings.WindowSettings
        Else
            Settings.GetInstance().window._state = Me.WindowState
            Settings.GetInstance().window._location = Me.Location
            Settings.GetInstance().window._size = Me.Size
        End If
        ' Normalize runs on both branches, so the stored window values always pass through it
        ' before Settings.Save.
        Settings.GetInstance().window.Normalize()
        'Save app files
        SaveConfiguration(defaultConfigFileName)
        Settings.Save(defaultSettingsFileName)
        Return True
    End Function
    ''' <summary>
    ''' Returns the chosen folder, or "" when the dialog is not confirmed; an empty rootFolder
    ''' starts browsing at the Desktop, otherwise that folder is preselected.
    ''' </summary>
    Private Function SelectWorkingDirectory(ByVal rootFolder As String) As String
        Dim dialog As New FolderBrowserDialog()
        dialog.Description = "Please set a working directory" + ControlChars.CrLf + "e.g. " + """My Documents\Telvilor RC Configuration"""
        If rootFolder = "" Then
            dialog.RootFolder = Environment.SpecialFolder.Desktop
        Else
            dialog.SelectedPath = rootFolder
        End If
        dialog.ShowNewFolderButton = True
        If dialog.ShowDialog() = DialogResult.OK Then
            Return dialog.SelectedPath
        End If
        Return ""
    End Function
    Sub SetWorkingDirectory(ByVal workingDirectory As String)
        WorkingDirectoryDlg.SetWorkingDirectory(workingDirectory)
    End Sub
    ''' <summary>
    ''' Returns the stored WorkingDirectory value as text, or "" when the key or the value is
    ''' absent; the single-argument OpenSubKey opens the key read-only, and it is closed before
    ''' returning.
    ''' </summary>
    Function GetWorkingDirectory() As String
        Dim regKey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\\Telvilor\\Telvilor RC Configuration")
        If regKey IsNot Nothing Then
            Dim workingDirectory As Object = regKey.GetValue("WorkingDirectory")
            Dim tmpWorkingDirectory As String
            If workingDirectory IsNot Nothing Then
                tmpWorkingDirectory = workingDirectory.ToString
            Else
                tmpWorkingDirectory = ""
            End If
            regKey.Close()
            Return tmpWorkingDirectory
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Every data path is dir &amp; "\" &amp; file name, so dir must not end with a backslash or
    ''' the paths get a doubled separator.
    ''' </summary>
    Sub SetMainDirectory(ByVal dir As String)
        'Set main directory
        mainDirectory = dir
        'Set files path
        defaultSettingsFileName = mainDirectory & "\" & defaultSettingsFile
        defaultDriversFileName = mainDirectory & "\" & defaultDriversFile
        defaultConfigFileName = mainDirectory & "\" & defaultConfigFile
        defaultSettingsFileNameOld = mainDirectory & "\" & defaultSettingsFileOld
        defaultDriversFileNameOld = mainDirectory & "\" & defaultDriversFileOld
        defaultConfigFileNameOld = mainDirectory & "\" & defaultConfigFileOld

        ' For each file type, loading prefers the new name and otherwise uses the old-name path
        ' without checking that it exists; for example, with only the old config present,
        ' defaultLoadConfigFileName points at the old file while defaultConfigFileName still names
        ' the new one.
        If File.Exists(defaultSettingsFileName) Then defaultLoadSettingsFileName = defaultSettingsFileName Else defaultLoadSettingsFileName = defaultSettingsFileNameOld
        If File.Exists(defaultDriversFileName) Then defaultLoadDriversFileName = defaultDriversFileName Else defaultLoadDriversFileName = defaultDriversFileNameOld
        If File.Exists(defaultConfigFileName) Then defaultLoadConfigFileName = defaultConfigFileName Else defaultLoadConfigFileName = defaultConfigFileNameOld

        'Change files directory for addressing default files
        Try
            ' Making the directory current lets relative file names resolve against it; any
            ' failure is swallowed and the previous current directory stays in effect.
            Directory.SetCurrentDirectory(mainDirectory)
        Catch exc As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The order matters: the working directory and file paths must exist before settings and
    ''' configuration load, and the saved window state is applied last.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        permissions.AllFiles = FileIOPermissionAccess.AllAccess

        'Get main directory
        mainDirectory = Me.GetWorkingDirectory()
        ' With no stored directory, SetDefaultWorkingDirectory is tried first and the dialog
        ' appears only if it returns False; cancelling the dialog ends the whole process through
        ' End.
        If String.IsNullOrEmpty(mainDirectory) Then
            If WorkingDirectoryDlg.SetDefaultWorkingDirectory() = False Then
                WorkingDirectoryDlg.lblTitle.Text = "Set working directory"
                If WorkingDirectoryDlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    MsgBox("Working directory is not set, application must terminate.", MsgBoxStyle.Critical)
                    End
                End If
            End If
        Else
            ' A stored directory that no longer exists also forces the dialog, with the same End
            ' on cancel.
            If Directory.Exists(mainDirectory) = False Then
                WorkingDirectoryDlg.lblTitle.Text = "Working directory doesn't exist"
                If WorkingDirectoryDlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    MsgBox("Working directory is not set, application must terminate.", MsgBoxStyle.Critical)
                    End
                End If
            End If
        End If
        ' The registry is read again instead of reusing mainDirectory, so a value written during
        ' the steps above is the one applied.
        Me.SetMainDirectory(Me.GetWorkingDirectory())

        SplashScreen.Show()
        ' DoEvents lets the splash screen paint before the blocking initialisation steps that
        ' follow.
        My.Application.DoEvents()
        Encryption.Init()

        Settings.LoadDefault()

        RefreshVendors()
        cmbxVendors.SelectedIndex = -1
        lblButtonName.Text = ""

        ' This list is the only table GetDeviceProperties searches, so a device type not added
        ' here resolves to Nothing.
        devicePropertiesList = New List(Of Globals.DeviceProperties)
        devicePropertiesList.Add(New Globals.DeviceProperties(Globals.DeviceTypes.RC6IR))
        devicePropertiesList.Add(New Globals.DeviceProperties(Globals.DeviceTypes.RC6IRE))
        devicePropertiesList.Add(New Globals.DeviceProperties(Globals.DeviceTypes.RC6IRP))
        devicePropertiesList.Add(New Globals.DeviceProperties(Globals.DeviceTypes.RC8IR))
        devicePropertiesList.Add(New Globals.DeviceProperties(Globals.DeviceTypes.RC8IRE))
        devicePropertiesList.Add(New Globals.DeviceProperties(Globals.DeviceTypes.RC8IRP))
        devicePropertiesList.Add(New Globals.DeviceProperties(Globals.DeviceTypes.RC84))
        devicePropertiesList.Add(New Globals.DeviceProperties(Globals.DeviceTypes.RC84E))
        devicePropertiesList.Add(New Globals.DeviceProperties(Globals.DeviceTypes.RC7B))
        devicePropertiesList.Add(New Globals.DeviceProperties(Globals.DeviceTypes.RC7BE))
        devicePropertiesList.Add(New Globals.DeviceProperties(Globals.DeviceTypes.RC7RL))
        devicePropertiesList.Add(New Globals.DeviceProperties(Globals.DeviceTypes.RC7RLE))
        devicePropertiesList.Add(New Globals.DeviceProperties(Globals.DeviceTypes.RC7LC))
        devicePropertiesList.Add(New Globals.DeviceProperties(Globals.DeviceTypes.RC7LCE))
        devicePropertiesList.Add(New Globals.DeviceProperties(Globals.DeviceTypes.VP23RC))

        ResetTableDevice()
        SetDefaultConfiguration()
        ' Defaults are set first; if loading the configuration fails, the device type falls back
        ' to RC8IR properties.
        If LoadConfiguration(defaultLoadConfigFileName) = False Then
            SetDeviceType(New Globals.DeviceProperties(Globals.DeviceTypes.RC8IR))
        End If
        RefreshPorts()
        lblButtonLightingON.BackColor = Globals.COLOR_LED_STATE_ON
        lblButtonLightingOFF.BackColor = Globals.COLOR_LED_STATE_OFF
        lblButtonLightingNoChange.BackColor = Globals.COLOR_LED_STATE_DONT_CHANGE
        ClearAllParameters()
        pnlMacroPane.Enabled = False
        pnlButtonProps.Enabled = False
        pnlButtonProps.Visible = False
        DisconnectDevice()
        ' GetLastConnection may return Nothing when no device was present at the last exit.
        Call ConnectDevice(Settings.GetInstance().GetLastConnection)
        If Drivers.GetInstance.GetVendors Is Nothing OrElse Drivers.GetInstance.GetVendors.Count = 0 Then
        End If
        RefreshDisplayResponseOptions()
        rbnDelaySeconds.Checked = True

        'some settings can be adjusted after this events and will not be valid here
        If Settings.GetInstance().window._state = FormWindowState.Maximized Then
            ' Any saved state other than Maximized opens the window as Normal.
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
        Me.Location = Settings.GetInstance().window._location
        Me.Size = Settings.GetInstance().window._size
        Me.ToggleShowDelay(Settings.GetInstance().application._showDelay)
        Me.ToggleShowButtonLighting(Settings.GetInstance().application._showButtonLighting)
        Me.ToggleShowResponseQuerying(Settings.GetInstance().application._showResponseQuerying)

        SplashScreen.Close()
        Me.Focus()
    End Sub
    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' This check runs on Shown, after the main window is on screen, so the notice dialog opens
        ' over it.
        If Drivers.GetInstance.GetVendors Is Nothing OrElse Drivers.GetInstance.GetVendors.Count = 0 Then
            NoDriversNoticeDlg.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Clears the table's styles and adds 16 × 4 = 64 AutoSize column styles and 64 AutoSize row
    ''' styles.
    ''' </summary>
    Private Sub ResetTable(ByRef table As TableLayoutPanel)
        table.ColumnStyles.Clear()
        Dim colCount As Integer, rowCount As Integer
        For colCount = 1 To 16 Step 1
            table.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
            table.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
            table.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
            table.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
        Next
        table.RowStyles.Clear()
        For rowCount = 1 To 16 Step 1
            table.RowStyles.Add(New RowStyle(SizeType.AutoSize))
            table.RowStyles.Add(New RowStyle(SizeType.AutoSize))
            table.RowStyles.Add(New RowStyle(SizeType.AutoSize))
            table.RowStyles.Add(New RowStyle(SizeType.AutoSize))
        Next
    End Sub
    Private Sub ResetTableDevice()
        ResetTable(tblDevice)
    End Sub

    Private Function VisualToLogicalIndex(ByVal index As Integer)
        ' CByte accepts only 0–255 and throws outside that range; 0 is returned when no button
        ' matches, the same value as a real index 0.
        Dim button As RCButton = RCDevice.GetInstance.GetButtonByVisualIndex(CByte(index))
        If button IsNot Nothing Then
            Return button.LogicalIndex
        Else
            Return 0
        End If
    End Function
    Private Function LogicalToVisualIndex(ByVal index As Integer)
        ' Mirror of VisualToLogicalIndex with the same 0 result when no button matches.
        Dim button As RCButton = RCDevice.GetInstance.GetButtonByLogicalIndex(CByte(index))
        If button IsNot Nothing Then
            Return button.VisualIndex
        Else
            Return 0
        End If
    End Function

    Private Function GetTypeByDeviceDetail(ByVal details As Globals.DeviceDetail) As Globals.DeviceTypes
        Return Globals.GetTypeByDeviceFactorySettings(details.motherboard, details.type)
    End Function
    Private Function GetDeviceProperties(ByVal type As Globals.DeviceTypes) As Globals.DeviceProperties
        Dim count As Integer
        ' Linear search that returns the first entry with a matching Type, or Nothing.
        For count = 0 To devicePropertiesList.Count - 1 Step 1
            If devicePropertiesList(count).Type = type Then
                Return devicePropertiesList(count)
            End If
        Next
        Return Nothing
    End Function
    Public Function GetCurrentDeviceProperties() As Globals.DeviceProperties
        ' With no current device detail there is no type to look up, so Nothing is returned;
        ' otherwise the motherboard and type fields are mapped to a DeviceTypes value and looked
        ' up.
        If currentDeviceDetail Is Nothing Then
            Return Nothing
        End If
        Dim type As Globals.DeviceTypes = GetTypeByDeviceDetail(currentDeviceDetail)
        Return GetDeviceProperties(type)
    End Function

    Private Sub chkWait4Resp_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkWaitForResponse.CheckedChanged
        ' The specific-response controls follow the wait checkbox, so unticking it disables them
        ' too; the message and editCommand are then rebuilt from the fields.
        chkSpecificResponse.Enabled = Me.chkWaitForResponse.Checked
        cmbxSpecificResponse.Enabled = chkSpecificResponse.Enabled
        txtResponseDelay.Enabled = Me.chkWaitForResponse.Checked
        lblResponseExitCondition.Enabled = Me.chkWaitForResponse.Checked
        UpdateResponseQueryMessage()
        UpdateCommandWithParametersQuiet(editCommand)
    End Sub
    Private Sub UpdateResponseQueryMessage()
        ' Picks one of three texts: specific response, any response, or no response.
        If chkWaitForResponse.Checked Then
            If chkSpecificResponse.Checked Then
                lblResponseExitCondition.Text = ResponseQuerySpecificResponseText
            Else
                lblResponseExitCondition.Text = ResponseQueryResponseText
            End If
        Else
            lblResponseExitCondition.Text = ResponseQueryNoResponseText
        End If
    End Sub

    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' The True argument clears the fields before a new command is appended at the end.
        ClearAllParameters(True)
        InsertCommand(-1)
        txtCommandDescription.Focus()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDuplicate.Click
        ' Duplicate appends a command built from the current field values unchanged.
        InsertCommand(-1)
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If lstCommands.SelectedIndex = -1 Then Exit Sub
        ModifyCommand(lstCommands.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Button12 triggers the same delete as btnDelete.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click, Button12.Click
        If lstCommands.SelectedIndex = -1 Then Exit Sub
        DeleteCommand(lstCommands.SelectedIndex)
    End Sub

    ''' <summary>
    ''' isNewCommand matters only for the 15-command limit, so modifying a command in a full list
    ''' still passes.
    ''' </summary>
    Private Function ValidateParameters(ByVal isNewCommand As Boolean) As Boolean
        If GetActiveMacro() Is Nothing Then
            MsgBox("Macro not selected", MsgBoxStyle.Critical)
            Return False
        End If
        If isNewCommand And (lstCommands.Items.Count >= 15) Then
            MsgBox("Max. " & 15.ToString & " commands in button", MsgBoxStyle.Critical)
            Return False
        End If
        If chkWaitForResponse.Checked And chkSpecificResponse.Checked Then
            ' A specific response must convert to bytes through MixList2Bytes; Nothing means the
            ' text could not be parsed.
            If Drivers.GetInstance().MixList2Bytes(cmbxSpecificResponse.Text.Trim, False) Is Nothing Then
                MsgBox("Illegal response string", MsgBoxStyle.Critical)
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' index -1 appends; any other index inserts at the same position in both the macro and the
    ''' list, keeping their indexes aligned.
    ''' </summary>
    Private Sub InsertCommand(ByVal index As Integer)
        If Not ValidateParameters(True) Then Exit Sub
        Dim macro As RCMacro = GetActiveMacro()
        If macro Is Nothing Then Exit Sub
        Dim command As New Command(txtCommandDescription.Text)
        Me.UpdateCommandWithParameters(command)
        If index = -1 Then
            macro.AddCommand(command)
            Dim pos As Integer = lstCommands.Items.Add(command)
            lstCommands.SelectedIndex = pos
        Else
            macro.AddCommand(index, command)
            lstCommands.Items.Insert(index, command)
            lstCommands.SelectedIndex = index
        End If
        RefreshActiveMacroSource()
    End Sub
    Private Sub ModifyCommand(ByVal index As Integer)
        If Not ValidateParameters(False) Then Exit Sub
        Dim macro As RCMacro = GetActiveMacro()
        If macro Is Nothing Then Exit Sub
        ' The command is edited in place inside the macro, so the list is rebuilt to show the new
        ' text and the selection is restored.
        Dim command As Command = macro.GetCommand(index)
        If command Is Nothing Then Exit Sub
        UpdateCommandWithParameters(command)
        RefreshCommandsList()
        lstCommands.SelectedIndex = index
    End Sub
    Private Sub DeleteCommand(ByVal index As Integer)
        Dim macro As RCMacro = GetActiveMacro()
        If macro Is Nothing Then Exit Sub
        If index <> -1 Then
            ' The item is removed from the list and from the macro at the same index; selection
            ' then moves to the item that slid into that place, or to the new last item.
            lstCommands.Items.RemoveAt(index)
            macro.RemoveCommand(index)
            If index < lstCommands.Items.Count Then
                lstCommands.SelectedIndex = index
            Else
                ' On an empty list Count - 1 is -1, which clears the selection.
                lstCommands.SelectedIndex = lstCommands.Items.Count - 1
            End If
        End If
        RefreshActiveMacroSource()
    End Sub

    Private Function GetCurrentCommand() As Command
        Return lstCommands.SelectedItem
    End Function

    Private Function GetCurrentCommandBytes() As Byte()
        Dim bytes As Byte() = Nothing
        Dim command As Command = GetCurrentCommand()
        If command IsNot Nothing Then
            ' GetBytes fills bytes through its argument; bytes stays Nothing when no command is
            ' selected.
            command.GetBytes(bytes)
        End If
        Return bytes
    End Function

    Private Function UpdateCommandWithParametersQuiet(ByVal cmd As Command) As Boolean
        ' Nothing changes and False is returned when automatic field validation is off or no
        ' command is given.
        If Me.autoCommandFieldsValidation = False Then Return False
        If cmd Is Nothing Then Return False
        ' 32-byte buffers that GetLedsData fills with the LED mask and values.
        Dim responseMasked() As Byte = New Byte(31) {}
        Dim responseValues() As Byte = New Byte(31) {}
        Dim specificResponse() As Byte = Nothing

        '1. Set Response
        If chkWaitForResponse.Checked Then 'user selected "Wait for response"
            If chkSpecificResponse.Checked Then 'user expects specific response
                specificResponse = Drivers.GetInstance().MixList2Bytes(cmbxSpecificResponse.Text.Trim, False)
                ' Byte.Parse accepts only whole numbers 0–255, so other delay text raises an
                ' exception here; a mismatching response exits the macro.
                cmd.SetResponse(Globals.BranchCases.Response_Mismatch, Globals.BranchAction.EXIT_MACRO, specificResponse, Byte.Parse(txtResponseDelay.Text))
            Else 'user expects any response
                ' Any response is accepted, and only the absence of a response exits the macro.
                cmd.SetResponse(Globals.BranchCases.No_Response, Globals.BranchAction.EXIT_MACRO, Nothing, Byte.Parse(txtResponseDelay.Text))
            End If
        Else 'user does not want to wait for response
            ' Without waiting there is no branch, and the response delay is fixed at 1.
            cmd.SetResponse(Globals.BranchCases.None, Globals.BranchAction.None, Nothing, 1)
        End If
        '2. Set Command Bytes
        Dim selectedCommand As Command = cmbxCommands.SelectedItem
        ' The command bytes are copied from the command picked in cmbxCommands; with no pick they
        ' are cleared to Nothing.
        If selectedCommand Is Nothing Then
            cmd.SetBytes(Nothing)
        Else
            Dim bytes As Byte() = Nothing
            selectedCommand.GetBytes(bytes)
            cmd.SetBytes(bytes)
        End If
        '3. Set Description
        cmd.SetName(txtCommandDescription.Text)
        cmd.SetVendor(cmbxVendors.Text)
        cmd.SetDevice(cmbxDevices.Text)
        cmd.SetRevision(cmbxRevisions.Text)
        cmd.SetCommand(cmbxCommands.Text)
        '4. Set Delay
        Dim convertedDelay As Double
        ' Unparseable text becomes 0; seconds are multiplied by 100, otherwise the value is
        ' divided by 10, rounding away from zero, e.g. 1.5 s gives 150 and 25 gives 2.5, which
        ' rounds to 3.
        If Double.TryParse(txtDelay.Text, convertedDelay) = False Then
            convertedDelay = 0
        Else
            If rbnDelaySeconds.Checked Then
                convertedDelay = Math.Round(convertedDelay * 100, MidpointRounding.AwayFromZero)
            Else
                convertedDelay = Math.Round(convertedDelay / 10, MidpointRounding.AwayFromZero)
            End If
        End If
        Dim intDelay As Integer
        ' The rounded Double prints as whole-number text such as "150"; values beyond Integer
        ' range fail TryParse and become 0.
        If Integer.TryParse(CStr(convertedDelay), intDelay) = False Then
            intDelay = 0
        End If
        cmd.SetDelay(intDelay)
        '5. Set LEDs
        GetLedsData(responseMasked, responseValues)
        cmd.SetLeds(responseMasked, responseValues)
        '6. Set port
        Dim port As Globals.PortMap = cmbxPorts.SelectedItem
        cmd.SetPort(port.portName)
        Dim command As Command = cmbxCommands.SelectedItem
        If Not command Is Nothing Then
            ' IR status comes from the picked library command and is False when none is picked.
            cmd.IsIR = command.IsIR
        Else
            cmd.IsIR = False
        End If
        Dim p As Globals.Ports = CType(cmd.GetPort, Globals.Ports)
        ' For ports whose enum name starts with RELAY, vendor, device and revision are cleared
        ' after being set above.
        If p.ToString.StartsWith("RELAY") Then
            cmd.SetVendor("")
            cmd.SetDevice("")
            cmd.SetRevision("")
        End If
        Dim selectedCmd As Command = lstCommands.SelectedItem
        ' cmd is already updated; without a selected list item the list refresh is skipped and
        ' False is returned.
        If selectedCmd Is Nothing Then Return False
        RefreshCommandsList(True)
        Return True
    End Function

End Class
