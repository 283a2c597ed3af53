Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.pnlDevice = New System.Windows.Forms.Panel
        Me.tblDevice = New System.Windows.Forms.TableLayoutPanel
        Me.lblDeviceAnchor = New System.Windows.Forms.Label
        Me.ContextMenuDeviceButton = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.SwapButtonMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SwapLabelMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.TestButtonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStripMain = New System.Windows.Forms.StatusStrip
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusProgressBar = New System.Windows.Forms.ToolStripProgressBar
        Me.lstCommands = New System.Windows.Forms.ListBox
        Me.grpRCCommand = New System.Windows.Forms.GroupBox
        Me.btnUpdatePortDefaultDriver = New System.Windows.Forms.Button
        Me.lblPortDefaultDriver = New System.Windows.Forms.Label
        Me.rchCommandBytes = New System.Windows.Forms.RichTextBox
        Me.lblRevisionsList = New System.Windows.Forms.Label
        Me.cmbxRevisions = New System.Windows.Forms.ComboBox
        Me.txtCommandDescription = New System.Windows.Forms.TextBox
        Me.cmbxVendors = New System.Windows.Forms.ComboBox
        Me.cmbxPorts = New System.Windows.Forms.ComboBox
        Me.lblPortDefaultDriverLabel = New System.Windows.Forms.Label
        Me.lblCommandBytes = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblDriverCommandsList = New System.Windows.Forms.Label
        Me.lblDevicesList = New System.Windows.Forms.Label
        Me.lblVendorsList = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbxCommands = New System.Windows.Forms.ComboBox
        Me.cmbxDevices = New System.Windows.Forms.ComboBox
        Me.cmbxSelectToggleIndex = New System.Windows.Forms.ComboBox
        Me.cmbxSelectToggleButton = New System.Windows.Forms.ComboBox
        Me.lblSelectToggleIndex = New System.Windows.Forms.Label
        Me.lblSelectToggleButton = New System.Windows.Forms.Label
        Me.btnDuplicate = New System.Windows.Forms.Button
        Me.grpDelay = New System.Windows.Forms.GroupBox
        Me.rbnDelayMilliseconds = New System.Windows.Forms.RadioButton
        Me.txtDelay = New System.Windows.Forms.TextBox
        Me.rbnDelaySeconds = New System.Windows.Forms.RadioButton
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnAssign = New System.Windows.Forms.Button
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewConfigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator
        Me.ManageDriversToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetWorkingDirectoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyMacroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteMacroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearMacroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ClearButtonLabelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PortMappingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.ShowDelayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowButtonLightingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowResponseQueryingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeviceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DiscoverToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.ConnectToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DisconnectToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.SetDeviceDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.AssignConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReadConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.UpgradeAppletToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.LockPanelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UnlockPanelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DebugToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.FactorySettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReadFromButtonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DebugToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FormatConverterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TestWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TestWindow2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TestWindow4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetMACToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportForeignDriversToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeviceTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DriversTreeViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SiteManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.btnCommandUp = New System.Windows.Forms.Button
        Me.btnCommandDown = New System.Windows.Forms.Button
        Me.grpResponse = New System.Windows.Forms.GroupBox
        Me.btnHelpSpecificResponse = New System.Windows.Forms.Button
        Me.cmbxSpecificResponse = New System.Windows.Forms.ComboBox
        Me.ContextMenuSpecificResponseFormat = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DisplayResponseAsToolStripMenuItem = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.HexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DecimalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.chkSpecificResponse = New System.Windows.Forms.CheckBox
        Me.lblResponseExitCondition = New System.Windows.Forms.Label
        Me.chkWaitForResponse = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtResponseDelay = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.btnModify = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.btnReadConfiguration = New System.Windows.Forms.Button
        Me.btnApplyConfiguration = New System.Windows.Forms.Button
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel
        Me.lblDeviceType = New System.Windows.Forms.Label
        Me.btnChangeDeviceType = New System.Windows.Forms.Button
        Me.lblDeviceDescriptionCaption = New System.Windows.Forms.Label
        Me.lblDeviceConnectionCaption = New System.Windows.Forms.Label
        Me.lblDeviceTypeCaption = New System.Windows.Forms.Label
        Me.lblDeviceConnection = New System.Windows.Forms.Label
        Me.lblDeviceDescription = New System.Windows.Forms.Label
        Me.tabsDevice = New System.Windows.Forms.TabControl
        Me.tabDeviceFrontPanel = New System.Windows.Forms.TabPage
        Me.tblDeviceBorderArea = New System.Windows.Forms.TableLayoutPanel
        Me.tblDeviceArea = New System.Windows.Forms.TableLayoutPanel
        Me.pnlScrollDevice = New System.Windows.Forms.Panel
        Me.hsbDevice = New System.Windows.Forms.HScrollBar
        Me.pnlButtonProps = New System.Windows.Forms.Panel
        Me.Label17 = New System.Windows.Forms.Label
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtButtonLabel = New System.Windows.Forms.TextBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.chkAutoToggle = New System.Windows.Forms.CheckBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblToggleStates = New System.Windows.Forms.Label
        Me.cmbxButtonMode = New System.Windows.Forms.ComboBox
        Me.nudToggleStates = New System.Windows.Forms.NumericUpDown
        Me.tabDeviceSpecialMacros = New System.Windows.Forms.TabPage
        Me.treeSpecialMacros = New System.Windows.Forms.TreeView
        Me.tblSpecialMacrosParameters = New System.Windows.Forms.TableLayoutPanel
        Me.lblSpecialMacroDescription = New System.Windows.Forms.Label
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel
        Me.pnlInactivityTimeout = New System.Windows.Forms.Panel
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.nudInactivityTimeoutHours = New System.Windows.Forms.NumericUpDown
        Me.nudInactivityTimeoutMinutes = New System.Windows.Forms.NumericUpDown
        Me.nudInactivityTimeoutSeconds = New System.Windows.Forms.NumericUpDown
        Me.pnlDigitalIn = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbDigitalInEvent = New System.Windows.Forms.ComboBox
        Me.nudDigitalInMinTimeout = New System.Windows.Forms.NumericUpDown
        Me.pnlCustomMacro = New System.Windows.Forms.Panel
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtCustomMacroDescription = New System.Windows.Forms.TextBox
        Me.cmbxDeviceType = New System.Windows.Forms.ComboBox
        Me.pnlMacroPane = New System.Windows.Forms.Panel
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.tblToggleButtons = New System.Windows.Forms.TableLayoutPanel
        Me.rbnToggle4 = New System.Windows.Forms.RadioButton
        Me.rbnToggle1 = New System.Windows.Forms.RadioButton
        Me.rbnToggle3 = New System.Windows.Forms.RadioButton
        Me.rbnToggle2 = New System.Windows.Forms.RadioButton
        Me.lblMacro = New System.Windows.Forms.Label
        Me.tblAdvancedPanels = New System.Windows.Forms.TableLayoutPanel
        Me.pnlAdvanced = New System.Windows.Forms.Panel
        Me.tblAdvancedControls = New System.Windows.Forms.TableLayoutPanel
        Me.grpButtonLighting = New System.Windows.Forms.GroupBox
        Me.btnResetButtonLighting = New System.Windows.Forms.Button
        Me.lblButtonLightingNoChange = New System.Windows.Forms.Label
        Me.lblButtonLightingOFF = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblButtonLightingON = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlButtonLighting = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnRead = New System.Windows.Forms.Button
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel
        Me.Label16 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.lblButtonName = New System.Windows.Forms.Label
        Me.pnlDevicePane = New System.Windows.Forms.Panel
        Me.lblConnection = New System.Windows.Forms.Label
        Me.lblDevice = New System.Windows.Forms.Label
        Me.Button10 = New System.Windows.Forms.Button
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.mnuSeperator = New System.Windows.Forms.MenuStrip
        Me.lblDimensions = New System.Windows.Forms.Label
        Me.ContextMenuCommands = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CommandsCompareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CommandsFindIdenticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuClear = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AdvancedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolTipContextDeviceButton = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTipRCCommand = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlDevice.SuspendLayout()
        Me.tblDevice.SuspendLayout()
        Me.ContextMenuDeviceButton.SuspendLayout()
        Me.StatusStripMain.SuspendLayout()
        Me.grpRCCommand.SuspendLayout()
        Me.grpDelay.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.grpResponse.SuspendLayout()
        Me.ContextMenuSpecificResponseFormat.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.tabsDevice.SuspendLayout()
        Me.tabDeviceFrontPanel.SuspendLayout()
        Me.tblDeviceBorderArea.SuspendLayout()
        Me.tblDeviceArea.SuspendLayout()
        Me.pnlScrollDevice.SuspendLayout()
        Me.pnlButtonProps.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.nudToggleStates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDeviceSpecialMacros.SuspendLayout()
        Me.tblSpecialMacrosParameters.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.pnlInactivityTimeout.SuspendLayout()
        CType(Me.nudInactivityTimeoutHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudInactivityTimeoutMinutes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudInactivityTimeoutSeconds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDigitalIn.SuspendLayout()
        CType(Me.nudDigitalInMinTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCustomMacro.SuspendLayout()
        Me.pnlMacroPane.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.tblToggleButtons.SuspendLayout()
        Me.tblAdvancedPanels.SuspendLayout()
        Me.pnlAdvanced.SuspendLayout()
        Me.tblAdvancedControls.SuspendLayout()
        Me.grpButtonLighting.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.pnlDevicePane.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.ContextMenuCommands.SuspendLayout()
        Me.ContextMenuClear.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlDevice
        '
        Me.pnlDevice.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlDevice.BackColor = System.Drawing.Color.DimGray
        Me.pnlDevice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlDevice.Controls.Add(Me.tblDevice)
        Me.pnlDevice.Location = New System.Drawing.Point(3, 3)
        Me.pnlDevice.Name = "pnlDevice"
        Me.pnlDevice.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlDevice.Size = New System.Drawing.Size(73, 43)
        Me.pnlDevice.TabIndex = 0
        '
        'tblDevice
        '
        Me.tblDevice.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tblDevice.ColumnCount = 1
        Me.tblDevice.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblDevice.Controls.Add(Me.lblDeviceAnchor, 0, 0)
        Me.tblDevice.Location = New System.Drawing.Point(13, 13)
        Me.tblDevice.Name = "tblDevice"
        Me.tblDevice.RowCount = 1
        Me.tblDevice.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblDevice.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 13.0!))
        Me.tblDevice.Size = New System.Drawing.Size(43, 13)
        Me.tblDevice.TabIndex = 34
        '
        'lblDeviceAnchor
        '
        Me.lblDeviceAnchor.AutoSize = True
        Me.lblDeviceAnchor.ForeColor = System.Drawing.Color.White
        Me.lblDeviceAnchor.Location = New System.Drawing.Point(3, 0)
        Me.lblDeviceAnchor.Name = "lblDeviceAnchor"
        Me.lblDeviceAnchor.Size = New System.Drawing.Size(37, 13)
        Me.lblDeviceAnchor.TabIndex = 0
        Me.lblDeviceAnchor.Text = "          "
        '
        'ContextMenuDeviceButton
        '
        Me.ContextMenuDeviceButton.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ClearToolStripMenuItem, Me.ToolStripSeparator10, Me.SwapButtonMenuItem, Me.SwapLabelMenuItem, Me.ToolStripSeparator9, Me.TestButtonToolStripMenuItem})
        Me.ContextMenuDeviceButton.Name = "ContextMenuStrip1"
        Me.ContextMenuDeviceButton.ShowImageMargin = False
        Me.ContextMenuDeviceButton.Size = New System.Drawing.Size(121, 148)
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.CopyToolStripMenuItem.Text = "Copy Button"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.PasteToolStripMenuItem.Text = "Paste Button"
        '
        'ClearToolStripMenuItem
        '
        Me.ClearToolStripMenuItem.Name = "ClearToolStripMenuItem"
        Me.ClearToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.ClearToolStripMenuItem.Text = "Clear Button"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(117, 6)
        '
        'SwapButtonMenuItem
        '
        Me.SwapButtonMenuItem.Name = "SwapButtonMenuItem"
        Me.SwapButtonMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.SwapButtonMenuItem.Text = "Swap Buttons"
        Me.SwapButtonMenuItem.ToolTipText = "Swap Buttons (Macro and Label)"
        '
        'SwapLabelMenuItem
        '
        Me.SwapLabelMenuItem.Name = "SwapLabelMenuItem"
        Me.SwapLabelMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.SwapLabelMenuItem.Text = "Swap Labels"
        Me.SwapLabelMenuItem.ToolTipText = "Swap Labels (Label only)"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(117, 6)
        '
        'TestButtonToolStripMenuItem
        '
        Me.TestButtonToolStripMenuItem.Name = "TestButtonToolStripMenuItem"
        Me.TestButtonToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.TestButtonToolStripMenuItem.Text = "Test (activate)"
        '
        'StatusStripMain
        '
        Me.StatusStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel, Me.StatusProgressBar})
        Me.StatusStripMain.Location = New System.Drawing.Point(0, 718)
        Me.StatusStripMain.Name = "StatusStripMain"
        Me.StatusStripMain.Size = New System.Drawing.Size(1170, 22)
        Me.StatusStripMain.SizingGrip = False
        Me.StatusStripMain.TabIndex = 5
        Me.StatusStripMain.Text = "StatusStrip1"
        '
        'StatusLabel
        '
        Me.StatusLabel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(38, 17)
        Me.StatusLabel.Text = "Ready"
        '
        'StatusProgressBar
        '
        Me.StatusProgressBar.MarqueeAnimationSpeed = 50
        Me.StatusProgressBar.Name = "StatusProgressBar"
        Me.StatusProgressBar.Size = New System.Drawing.Size(100, 16)
        Me.StatusProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.StatusProgressBar.Visible = False
        '
        'lstCommands
        '
        Me.lstCommands.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lstCommands.FormattingEnabled = True
        Me.lstCommands.ItemHeight = 14
        Me.lstCommands.Location = New System.Drawing.Point(3, 21)
        Me.lstCommands.Name = "lstCommands"
        Me.lstCommands.Size = New System.Drawing.Size(501, 116)
        Me.lstCommands.TabIndex = 0
        '
        'grpRCCommand
        '
        Me.grpRCCommand.Controls.Add(Me.btnUpdatePortDefaultDriver)
        Me.grpRCCommand.Controls.Add(Me.lblPortDefaultDriver)
        Me.grpRCCommand.Controls.Add(Me.rchCommandBytes)
        Me.grpRCCommand.Controls.Add(Me.lblRevisionsList)
        Me.grpRCCommand.Controls.Add(Me.cmbxRevisions)
        Me.grpRCCommand.Controls.Add(Me.txtCommandDescription)
        Me.grpRCCommand.Controls.Add(Me.cmbxVendors)
        Me.grpRCCommand.Controls.Add(Me.cmbxPorts)
        Me.grpRCCommand.Controls.Add(Me.lblPortDefaultDriverLabel)
        Me.grpRCCommand.Controls.Add(Me.lblCommandBytes)
        Me.grpRCCommand.Controls.Add(Me.Label4)
        Me.grpRCCommand.Controls.Add(Me.lblDriverCommandsList)
        Me.grpRCCommand.Controls.Add(Me.lblDevicesList)
        Me.grpRCCommand.Controls.Add(Me.lblVendorsList)
        Me.grpRCCommand.Controls.Add(Me.Label6)
        Me.grpRCCommand.Controls.Add(Me.cmbxCommands)
        Me.grpRCCommand.Controls.Add(Me.cmbxDevices)
        Me.grpRCCommand.Location = New System.Drawing.Point(8, 218)
        Me.grpRCCommand.Name = "grpRCCommand"
        Me.grpRCCommand.Size = New System.Drawing.Size(516, 137)
        Me.grpRCCommand.TabIndex = 1
        Me.grpRCCommand.TabStop = False
        Me.grpRCCommand.Text = "RC command"
        '
        'btnUpdatePortDefaultDriver
        '
        Me.btnUpdatePortDefaultDriver.Location = New System.Drawing.Point(197, 104)
        Me.btnUpdatePortDefaultDriver.Name = "btnUpdatePortDefaultDriver"
        Me.btnUpdatePortDefaultDriver.Size = New System.Drawing.Size(60, 23)
        Me.btnUpdatePortDefaultDriver.TabIndex = 34
        Me.btnUpdatePortDefaultDriver.Text = "Update"
        Me.btnUpdatePortDefaultDriver.UseVisualStyleBackColor = True
        '
        'lblPortDefaultDriver
        '
        Me.lblPortDefaultDriver.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPortDefaultDriver.Location = New System.Drawing.Point(11, 106)
        Me.lblPortDefaultDriver.Name = "lblPortDefaultDriver"
        Me.lblPortDefaultDriver.Size = New System.Drawing.Size(180, 21)
        Me.lblPortDefaultDriver.TabIndex = 33
        Me.lblPortDefaultDriver.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rchCommandBytes
        '
        Me.rchCommandBytes.BackColor = System.Drawing.SystemColors.Control
        Me.rchCommandBytes.Location = New System.Drawing.Point(263, 106)
        Me.rchCommandBytes.Multiline = False
        Me.rchCommandBytes.Name = "rchCommandBytes"
        Me.rchCommandBytes.ReadOnly = True
        Me.rchCommandBytes.Size = New System.Drawing.Size(246, 21)
        Me.rchCommandBytes.TabIndex = 6
        Me.rchCommandBytes.TabStop = False
        Me.rchCommandBytes.Text = ""
        Me.rchCommandBytes.WordWrap = False
        '
        'lblRevisionsList
        '
        Me.lblRevisionsList.AutoSize = True
        Me.lblRevisionsList.Location = New System.Drawing.Point(260, 50)
        Me.lblRevisionsList.Name = "lblRevisionsList"
        Me.lblRevisionsList.Size = New System.Drawing.Size(48, 13)
        Me.lblRevisionsList.TabIndex = 32
        Me.lblRevisionsList.Text = "Revision"
        '
        'cmbxRevisions
        '
        Me.cmbxRevisions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxRevisions.DropDownWidth = 150
        Me.cmbxRevisions.FormattingEnabled = True
        Me.cmbxRevisions.Location = New System.Drawing.Point(263, 66)
        Me.cmbxRevisions.Name = "cmbxRevisions"
        Me.cmbxRevisions.Size = New System.Drawing.Size(120, 21)
        Me.cmbxRevisions.Sorted = True
        Me.cmbxRevisions.TabIndex = 4
        '
        'txtCommandDescription
        '
        Me.txtCommandDescription.Location = New System.Drawing.Point(72, 23)
        Me.txtCommandDescription.MaxLength = 25
        Me.txtCommandDescription.Name = "txtCommandDescription"
        Me.txtCommandDescription.Size = New System.Drawing.Size(311, 20)
        Me.txtCommandDescription.TabIndex = 0
        '
        'cmbxVendors
        '
        Me.cmbxVendors.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxVendors.DropDownWidth = 150
        Me.cmbxVendors.FormattingEnabled = True
        Me.cmbxVendors.Location = New System.Drawing.Point(11, 66)
        Me.cmbxVendors.Name = "cmbxVendors"
        Me.cmbxVendors.Size = New System.Drawing.Size(120, 21)
        Me.cmbxVendors.Sorted = True
        Me.cmbxVendors.TabIndex = 2
        '
        'cmbxPorts
        '
        Me.cmbxPorts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxPorts.FormattingEnabled = True
        Me.cmbxPorts.Location = New System.Drawing.Point(389, 23)
        Me.cmbxPorts.Name = "cmbxPorts"
        Me.cmbxPorts.Size = New System.Drawing.Size(120, 21)
        Me.cmbxPorts.TabIndex = 1
        '
        'lblPortDefaultDriverLabel
        '
        Me.lblPortDefaultDriverLabel.AutoSize = True
        Me.lblPortDefaultDriverLabel.Location = New System.Drawing.Point(8, 90)
        Me.lblPortDefaultDriverLabel.Name = "lblPortDefaultDriverLabel"
        Me.lblPortDefaultDriverLabel.Size = New System.Drawing.Size(90, 13)
        Me.lblPortDefaultDriverLabel.TabIndex = 3
        Me.lblPortDefaultDriverLabel.Text = "Port default driver"
        '
        'lblCommandBytes
        '
        Me.lblCommandBytes.AutoSize = True
        Me.lblCommandBytes.Location = New System.Drawing.Point(260, 90)
        Me.lblCommandBytes.Name = "lblCommandBytes"
        Me.lblCommandBytes.Size = New System.Drawing.Size(112, 13)
        Me.lblCommandBytes.TabIndex = 3
        Me.lblCommandBytes.Text = "Driver command bytes"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(386, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Port"
        '
        'lblDriverCommandsList
        '
        Me.lblDriverCommandsList.AutoSize = True
        Me.lblDriverCommandsList.Location = New System.Drawing.Point(386, 50)
        Me.lblDriverCommandsList.Name = "lblDriverCommandsList"
        Me.lblDriverCommandsList.Size = New System.Drawing.Size(84, 13)
        Me.lblDriverCommandsList.TabIndex = 3
        Me.lblDriverCommandsList.Text = "Driver command"
        '
        'lblDevicesList
        '
        Me.lblDevicesList.AutoSize = True
        Me.lblDevicesList.Location = New System.Drawing.Point(134, 50)
        Me.lblDevicesList.Name = "lblDevicesList"
        Me.lblDevicesList.Size = New System.Drawing.Size(41, 13)
        Me.lblDevicesList.TabIndex = 3
        Me.lblDevicesList.Text = "Device"
        '
        'lblVendorsList
        '
        Me.lblVendorsList.AutoSize = True
        Me.lblVendorsList.Location = New System.Drawing.Point(8, 50)
        Me.lblVendorsList.Name = "lblVendorsList"
        Me.lblVendorsList.Size = New System.Drawing.Size(41, 13)
        Me.lblVendorsList.TabIndex = 3
        Me.lblVendorsList.Text = "Vendor"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Description"
        '
        'cmbxCommands
        '
        Me.cmbxCommands.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxCommands.DropDownWidth = 180
        Me.cmbxCommands.FormattingEnabled = True
        Me.cmbxCommands.Location = New System.Drawing.Point(389, 66)
        Me.cmbxCommands.Name = "cmbxCommands"
        Me.cmbxCommands.Size = New System.Drawing.Size(120, 21)
        Me.cmbxCommands.Sorted = True
        Me.cmbxCommands.TabIndex = 5
        '
        'cmbxDevices
        '
        Me.cmbxDevices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxDevices.DropDownWidth = 150
        Me.cmbxDevices.FormattingEnabled = True
        Me.cmbxDevices.Location = New System.Drawing.Point(137, 66)
        Me.cmbxDevices.Name = "cmbxDevices"
        Me.cmbxDevices.Size = New System.Drawing.Size(120, 21)
        Me.cmbxDevices.Sorted = True
        Me.cmbxDevices.TabIndex = 3
        '
        'cmbxSelectToggleIndex
        '
        Me.cmbxSelectToggleIndex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxSelectToggleIndex.FormattingEnabled = True
        Me.cmbxSelectToggleIndex.Location = New System.Drawing.Point(1050, 156)
        Me.cmbxSelectToggleIndex.Name = "cmbxSelectToggleIndex"
        Me.cmbxSelectToggleIndex.Size = New System.Drawing.Size(120, 21)
        Me.cmbxSelectToggleIndex.TabIndex = 33
        '
        'cmbxSelectToggleButton
        '
        Me.cmbxSelectToggleButton.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxSelectToggleButton.FormattingEnabled = True
        Me.cmbxSelectToggleButton.Location = New System.Drawing.Point(924, 156)
        Me.cmbxSelectToggleButton.Name = "cmbxSelectToggleButton"
        Me.cmbxSelectToggleButton.Size = New System.Drawing.Size(120, 21)
        Me.cmbxSelectToggleButton.TabIndex = 33
        '
        'lblSelectToggleIndex
        '
        Me.lblSelectToggleIndex.AutoSize = True
        Me.lblSelectToggleIndex.Location = New System.Drawing.Point(1047, 140)
        Me.lblSelectToggleIndex.Name = "lblSelectToggleIndex"
        Me.lblSelectToggleIndex.Size = New System.Drawing.Size(69, 13)
        Me.lblSelectToggleIndex.TabIndex = 32
        Me.lblSelectToggleIndex.Text = "Toggle Index"
        '
        'lblSelectToggleButton
        '
        Me.lblSelectToggleButton.AutoSize = True
        Me.lblSelectToggleButton.Location = New System.Drawing.Point(921, 140)
        Me.lblSelectToggleButton.Name = "lblSelectToggleButton"
        Me.lblSelectToggleButton.Size = New System.Drawing.Size(38, 13)
        Me.lblSelectToggleButton.TabIndex = 32
        Me.lblSelectToggleButton.Text = "Button"
        '
        'btnDuplicate
        '
        Me.btnDuplicate.BackColor = System.Drawing.SystemColors.Control
        Me.btnDuplicate.Enabled = False
        Me.btnDuplicate.Location = New System.Drawing.Point(69, 3)
        Me.btnDuplicate.Name = "btnDuplicate"
        Me.btnDuplicate.Size = New System.Drawing.Size(60, 23)
        Me.btnDuplicate.TabIndex = 2
        Me.btnDuplicate.Text = "Duplicate"
        Me.btnDuplicate.UseVisualStyleBackColor = False
        '
        'grpDelay
        '
        Me.grpDelay.Controls.Add(Me.rbnDelayMilliseconds)
        Me.grpDelay.Controls.Add(Me.txtDelay)
        Me.grpDelay.Controls.Add(Me.rbnDelaySeconds)
        Me.grpDelay.Location = New System.Drawing.Point(3, 3)
        Me.grpDelay.Name = "grpDelay"
        Me.grpDelay.Size = New System.Drawing.Size(141, 50)
        Me.grpDelay.TabIndex = 0
        Me.grpDelay.TabStop = False
        Me.grpDelay.Text = "Delay after command"
        '
        'rbnDelayMilliseconds
        '
        Me.rbnDelayMilliseconds.AutoSize = True
        Me.rbnDelayMilliseconds.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.rbnDelayMilliseconds.Location = New System.Drawing.Point(59, 31)
        Me.rbnDelayMilliseconds.Margin = New System.Windows.Forms.Padding(0)
        Me.rbnDelayMilliseconds.Name = "rbnDelayMilliseconds"
        Me.rbnDelayMilliseconds.Size = New System.Drawing.Size(75, 16)
        Me.rbnDelayMilliseconds.TabIndex = 2
        Me.rbnDelayMilliseconds.TabStop = True
        Me.rbnDelayMilliseconds.Text = "Milliseconds"
        Me.rbnDelayMilliseconds.UseVisualStyleBackColor = True
        '
        'txtDelay
        '
        Me.txtDelay.Location = New System.Drawing.Point(6, 21)
        Me.txtDelay.MaxLength = 6
        Me.txtDelay.Name = "txtDelay"
        Me.txtDelay.Size = New System.Drawing.Size(43, 20)
        Me.txtDelay.TabIndex = 0
        Me.txtDelay.Text = "0"
        Me.txtDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rbnDelaySeconds
        '
        Me.rbnDelaySeconds.AutoSize = True
        Me.rbnDelaySeconds.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.rbnDelaySeconds.Location = New System.Drawing.Point(59, 16)
        Me.rbnDelaySeconds.Margin = New System.Windows.Forms.Padding(0)
        Me.rbnDelaySeconds.Name = "rbnDelaySeconds"
        Me.rbnDelaySeconds.Size = New System.Drawing.Size(59, 16)
        Me.rbnDelaySeconds.TabIndex = 1
        Me.rbnDelaySeconds.TabStop = True
        Me.rbnDelaySeconds.Text = "Seconds"
        Me.rbnDelaySeconds.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.SystemColors.Control
        Me.btnDelete.Enabled = False
        Me.btnDelete.Location = New System.Drawing.Point(154, 3)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(22, 3, 62, 3)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(60, 23)
        Me.btnDelete.TabIndex = 3
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnAssign
        '
        Me.btnAssign.BackColor = System.Drawing.SystemColors.Control
        Me.btnAssign.Location = New System.Drawing.Point(13, 33)
        Me.btnAssign.Name = "btnAssign"
        Me.btnAssign.Size = New System.Drawing.Size(121, 23)
        Me.btnAssign.TabIndex = 0
        Me.btnAssign.Text = "Assign to Device"
        Me.btnAssign.UseVisualStyleBackColor = False
        Me.btnAssign.Visible = False
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ConfigurationToolStripMenuItem, Me.DeviceToolStripMenuItem, Me.HelpToolStripMenuItem, Me.DebugToolStripMenuItem1, Me.DebugToolStripMenuItem})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(1170, 24)
        Me.mnuMain.TabIndex = 20
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewConfigToolStripMenuItem, Me.ToolStripSeparator5, Me.SaveToolStripMenuItem, Me.LoadToolStripMenuItem, Me.AToolStripMenuItem, Me.ManageDriversToolStripMenuItem, Me.SetWorkingDirectoryToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NewConfigToolStripMenuItem
        '
        Me.NewConfigToolStripMenuItem.Name = "NewConfigToolStripMenuItem"
        Me.NewConfigToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewConfigToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.NewConfigToolStripMenuItem.Text = "&New Configuration"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(213, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.SaveToolStripMenuItem.Text = "&Save Configuration..."
        '
        'LoadToolStripMenuItem
        '
        Me.LoadToolStripMenuItem.Name = "LoadToolStripMenuItem"
        Me.LoadToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.LoadToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.LoadToolStripMenuItem.Text = "&Load Configuration..."
        '
        'AToolStripMenuItem
        '
        Me.AToolStripMenuItem.Name = "AToolStripMenuItem"
        Me.AToolStripMenuItem.Size = New System.Drawing.Size(213, 6)
        '
        'ManageDriversToolStripMenuItem
        '
        Me.ManageDriversToolStripMenuItem.Name = "ManageDriversToolStripMenuItem"
        Me.ManageDriversToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.ManageDriversToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.ManageDriversToolStripMenuItem.Text = "&Driver Manager..."
        '
        'SetWorkingDirectoryToolStripMenuItem
        '
        Me.SetWorkingDirectoryToolStripMenuItem.Name = "SetWorkingDirectoryToolStripMenuItem"
        Me.SetWorkingDirectoryToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.SetWorkingDirectoryToolStripMenuItem.Text = "Change &Working Directory..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(213, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyMacroToolStripMenuItem, Me.PasteMacroToolStripMenuItem, Me.ClearMacroToolStripMenuItem, Me.ToolStripSeparator2, Me.ClearButtonLabelsToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'CopyMacroToolStripMenuItem
        '
        Me.CopyMacroToolStripMenuItem.Name = "CopyMacroToolStripMenuItem"
        Me.CopyMacroToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyMacroToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.CopyMacroToolStripMenuItem.Text = "&Copy Macro"
        '
        'PasteMacroToolStripMenuItem
        '
        Me.PasteMacroToolStripMenuItem.Name = "PasteMacroToolStripMenuItem"
        Me.PasteMacroToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PasteMacroToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.PasteMacroToolStripMenuItem.Text = "&Paste Macro"
        '
        'ClearMacroToolStripMenuItem
        '
        Me.ClearMacroToolStripMenuItem.Name = "ClearMacroToolStripMenuItem"
        Me.ClearMacroToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ClearMacroToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.ClearMacroToolStripMenuItem.Text = "Clear &Macro"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(198, 6)
        '
        'ClearButtonLabelsToolStripMenuItem
        '
        Me.ClearButtonLabelsToolStripMenuItem.Name = "ClearButtonLabelsToolStripMenuItem"
        Me.ClearButtonLabelsToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.ClearButtonLabelsToolStripMenuItem.Text = "Clear &Button Labels"
        '
        'ConfigurationToolStripMenuItem
        '
        Me.ConfigurationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PortMappingsToolStripMenuItem, Me.ToolStripSeparator12, Me.ShowDelayToolStripMenuItem, Me.ShowButtonLightingToolStripMenuItem, Me.ShowResponseQueryingToolStripMenuItem})
        Me.ConfigurationToolStripMenuItem.Name = "ConfigurationToolStripMenuItem"
        Me.ConfigurationToolStripMenuItem.Size = New System.Drawing.Size(84, 20)
        Me.ConfigurationToolStripMenuItem.Text = "&Configuration"
        '
        'PortMappingsToolStripMenuItem
        '
        Me.PortMappingsToolStripMenuItem.Name = "PortMappingsToolStripMenuItem"
        Me.PortMappingsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.PortMappingsToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.PortMappingsToolStripMenuItem.Text = "&Port Manager..."
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(264, 6)
        '
        'ShowDelayToolStripMenuItem
        '
        Me.ShowDelayToolStripMenuItem.CheckOnClick = True
        Me.ShowDelayToolStripMenuItem.Name = "ShowDelayToolStripMenuItem"
        Me.ShowDelayToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.ShowDelayToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.ShowDelayToolStripMenuItem.Text = "Show &Delay"
        '
        'ShowButtonLightingToolStripMenuItem
        '
        Me.ShowButtonLightingToolStripMenuItem.CheckOnClick = True
        Me.ShowButtonLightingToolStripMenuItem.Name = "ShowButtonLightingToolStripMenuItem"
        Me.ShowButtonLightingToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.ShowButtonLightingToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.ShowButtonLightingToolStripMenuItem.Text = "Show Button &Lighting"
        '
        'ShowResponseQueryingToolStripMenuItem
        '
        Me.ShowResponseQueryingToolStripMenuItem.CheckOnClick = True
        Me.ShowResponseQueryingToolStripMenuItem.Name = "ShowResponseQueryingToolStripMenuItem"
        Me.ShowResponseQueryingToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.ShowResponseQueryingToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.ShowResponseQueryingToolStripMenuItem.Text = "Show Response &Querying"
        '
        'DeviceToolStripMenuItem
        '
        Me.DeviceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DiscoverToolStripMenuItem, Me.AToolStripMenuItem2, Me.ConnectToolStripMenuItem1, Me.DisconnectToolStripMenuItem1, Me.ToolStripSeparator11, Me.SetDeviceDetailsToolStripMenuItem, Me.ToolStripSeparator3, Me.AssignConfigurationToolStripMenuItem, Me.ReadConfigurationToolStripMenuItem, Me.ToolStripSeparator4, Me.UpgradeAppletToolStripMenuItem, Me.ToolStripSeparator6, Me.LockPanelToolStripMenuItem, Me.UnlockPanelToolStripMenuItem})
        Me.DeviceToolStripMenuItem.Name = "DeviceToolStripMenuItem"
        Me.DeviceToolStripMenuItem.Size = New System.Drawing.Size(51, 20)
        Me.DeviceToolStripMenuItem.Text = "&Device"
        '
        'DiscoverToolStripMenuItem
        '
        Me.DiscoverToolStripMenuItem.Name = "DiscoverToolStripMenuItem"
        Me.DiscoverToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.DiscoverToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.DiscoverToolStripMenuItem.Text = "Disco&ver..."
        '
        'AToolStripMenuItem2
        '
        Me.AToolStripMenuItem2.Name = "AToolStripMenuItem2"
        Me.AToolStripMenuItem2.Size = New System.Drawing.Size(184, 6)
        '
        'ConnectToolStripMenuItem1
        '
        Me.ConnectToolStripMenuItem1.Name = "ConnectToolStripMenuItem1"
        Me.ConnectToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.ConnectToolStripMenuItem1.Size = New System.Drawing.Size(187, 22)
        Me.ConnectToolStripMenuItem1.Text = "&Connect..."
        '
        'DisconnectToolStripMenuItem1
        '
        Me.DisconnectToolStripMenuItem1.Name = "DisconnectToolStripMenuItem1"
        Me.DisconnectToolStripMenuItem1.Size = New System.Drawing.Size(187, 22)
        Me.DisconnectToolStripMenuItem1.Text = "&Disconnect"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(184, 6)
        '
        'SetDeviceDetailsToolStripMenuItem
        '
        Me.SetDeviceDetailsToolStripMenuItem.Name = "SetDeviceDetailsToolStripMenuItem"
        Me.SetDeviceDetailsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.SetDeviceDetailsToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.SetDeviceDetailsToolStripMenuItem.Text = "&Properties..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(184, 6)
        '
        'AssignConfigurationToolStripMenuItem
        '
        Me.AssignConfigurationToolStripMenuItem.Name = "AssignConfigurationToolStripMenuItem"
        Me.AssignConfigurationToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.AssignConfigurationToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.AssignConfigurationToolStripMenuItem.Text = "&Write Configuration"
        '
        'ReadConfigurationToolStripMenuItem
        '
        Me.ReadConfigurationToolStripMenuItem.Name = "ReadConfigurationToolStripMenuItem"
        Me.ReadConfigurationToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.ReadConfigurationToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ReadConfigurationToolStripMenuItem.Text = "&Read Configuration"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(184, 6)
        '
        'UpgradeAppletToolStripMenuItem
        '
        Me.UpgradeAppletToolStripMenuItem.Name = "UpgradeAppletToolStripMenuItem"
        Me.UpgradeAppletToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.UpgradeAppletToolStripMenuItem.Text = "Upgrade Applet"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(184, 6)
        '
        'LockPanelToolStripMenuItem
        '
        Me.LockPanelToolStripMenuItem.Name = "LockPanelToolStripMenuItem"
        Me.LockPanelToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.LockPanelToolStripMenuItem.Text = "&Lock Panel"
        '
        'UnlockPanelToolStripMenuItem
        '
        Me.UnlockPanelToolStripMenuItem.Name = "UnlockPanelToolStripMenuItem"
        Me.UnlockPanelToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.UnlockPanelToolStripMenuItem.Text = "&Unlock Panel"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckForUpdatesToolStripMenuItem, Me.ToolStripSeparator8, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for &Updates"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(222, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.AboutToolStripMenuItem.Text = "&About Telvilor RC Configuration"
        '
        'DebugToolStripMenuItem1
        '
        Me.DebugToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FactorySettingsToolStripMenuItem, Me.ReadFromButtonToolStripMenuItem})
        Me.DebugToolStripMenuItem1.Name = "DebugToolStripMenuItem1"
        Me.DebugToolStripMenuItem1.Size = New System.Drawing.Size(50, 20)
        Me.DebugToolStripMenuItem1.Text = "Debug"
        Me.DebugToolStripMenuItem1.Visible = False
        '
        'FactorySettingsToolStripMenuItem
        '
        Me.FactorySettingsToolStripMenuItem.Name = "FactorySettingsToolStripMenuItem"
        Me.FactorySettingsToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.FactorySettingsToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.FactorySettingsToolStripMenuItem.Text = "&Factory Settings..."
        '
        'ReadFromButtonToolStripMenuItem
        '
        Me.ReadFromButtonToolStripMenuItem.Name = "ReadFromButtonToolStripMenuItem"
        Me.ReadFromButtonToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.ReadFromButtonToolStripMenuItem.Text = "Read Button Macro Commands"
        '
        'DebugToolStripMenuItem
        '
        Me.DebugToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FormatConverterToolStripMenuItem, Me.TestWindowToolStripMenuItem, Me.TestWindow2ToolStripMenuItem, Me.ToolStripMenuItem1, Me.TestWindow4ToolStripMenuItem, Me.SetMACToolStripMenuItem, Me.PrintToolStripMenuItem, Me.ImportForeignDriversToolStripMenuItem, Me.DeviceTypeToolStripMenuItem, Me.DriversTreeViewToolStripMenuItem, Me.SiteManagerToolStripMenuItem})
        Me.DebugToolStripMenuItem.Name = "DebugToolStripMenuItem"
        Me.DebugToolStripMenuItem.Size = New System.Drawing.Size(86, 20)
        Me.DebugToolStripMenuItem.Text = "Hidden Debu&g"
        Me.DebugToolStripMenuItem.Visible = False
        '
        'FormatConverterToolStripMenuItem
        '
        Me.FormatConverterToolStripMenuItem.Name = "FormatConverterToolStripMenuItem"
        Me.FormatConverterToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.FormatConverterToolStripMenuItem.Text = "&Format Converter"
        Me.FormatConverterToolStripMenuItem.Visible = False
        '
        'TestWindowToolStripMenuItem
        '
        Me.TestWindowToolStripMenuItem.Name = "TestWindowToolStripMenuItem"
        Me.TestWindowToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.TestWindowToolStripMenuItem.Text = "Test Window"
        '
        'TestWindow2ToolStripMenuItem
        '
        Me.TestWindow2ToolStripMenuItem.Name = "TestWindow2ToolStripMenuItem"
        Me.TestWindow2ToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.TestWindow2ToolStripMenuItem.Text = "Test Window 2"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(182, 22)
        Me.ToolStripMenuItem1.Text = "Test Window 3"
        '
        'TestWindow4ToolStripMenuItem
        '
        Me.TestWindow4ToolStripMenuItem.Name = "TestWindow4ToolStripMenuItem"
        Me.TestWindow4ToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.TestWindow4ToolStripMenuItem.Text = "Test Window 4"
        '
        'SetMACToolStripMenuItem
        '
        Me.SetMACToolStripMenuItem.Name = "SetMACToolStripMenuItem"
        Me.SetMACToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.SetMACToolStripMenuItem.Text = "Set MAC"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.PrintToolStripMenuItem.Text = "Print..."
        '
        'ImportForeignDriversToolStripMenuItem
        '
        Me.ImportForeignDriversToolStripMenuItem.Name = "ImportForeignDriversToolStripMenuItem"
        Me.ImportForeignDriversToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ImportForeignDriversToolStripMenuItem.Text = "Import Foreign Drivers"
        '
        'DeviceTypeToolStripMenuItem
        '
        Me.DeviceTypeToolStripMenuItem.Name = "DeviceTypeToolStripMenuItem"
        Me.DeviceTypeToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.DeviceTypeToolStripMenuItem.Text = "Device Type Dialog"
        '
        'DriversTreeViewToolStripMenuItem
        '
        Me.DriversTreeViewToolStripMenuItem.Name = "DriversTreeViewToolStripMenuItem"
        Me.DriversTreeViewToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.DriversTreeViewToolStripMenuItem.Text = "Drivers Tree View"
        '
        'SiteManagerToolStripMenuItem
        '
        Me.SiteManagerToolStripMenuItem.Name = "SiteManagerToolStripMenuItem"
        Me.SiteManagerToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.SiteManagerToolStripMenuItem.Text = "Site &Manager"
        '
        'btnCommandUp
        '
        Me.btnCommandUp.BackColor = System.Drawing.SystemColors.Control
        Me.btnCommandUp.Image = CType(resources.GetObject("btnCommandUp.Image"), System.Drawing.Image)
        Me.btnCommandUp.Location = New System.Drawing.Point(442, 3)
        Me.btnCommandUp.Margin = New System.Windows.Forms.Padding(166, 3, 3, 3)
        Me.btnCommandUp.Name = "btnCommandUp"
        Me.btnCommandUp.Size = New System.Drawing.Size(25, 23)
        Me.btnCommandUp.TabIndex = 4
        Me.btnCommandUp.UseVisualStyleBackColor = False
        '
        'btnCommandDown
        '
        Me.btnCommandDown.BackColor = System.Drawing.SystemColors.Control
        Me.btnCommandDown.Image = CType(resources.GetObject("btnCommandDown.Image"), System.Drawing.Image)
        Me.btnCommandDown.Location = New System.Drawing.Point(473, 3)
        Me.btnCommandDown.Name = "btnCommandDown"
        Me.btnCommandDown.Size = New System.Drawing.Size(25, 23)
        Me.btnCommandDown.TabIndex = 5
        Me.btnCommandDown.UseVisualStyleBackColor = False
        '
        'grpResponse
        '
        Me.tblAdvancedControls.SetColumnSpan(Me.grpResponse, 2)
        Me.grpResponse.Controls.Add(Me.btnHelpSpecificResponse)
        Me.grpResponse.Controls.Add(Me.cmbxSpecificResponse)
        Me.grpResponse.Controls.Add(Me.chkSpecificResponse)
        Me.grpResponse.Controls.Add(Me.lblResponseExitCondition)
        Me.grpResponse.Controls.Add(Me.chkWaitForResponse)
        Me.grpResponse.Controls.Add(Me.Label8)
        Me.grpResponse.Controls.Add(Me.txtResponseDelay)
        Me.grpResponse.Controls.Add(Me.Label7)
        Me.grpResponse.Enabled = False
        Me.grpResponse.Location = New System.Drawing.Point(3, 197)
        Me.grpResponse.Name = "grpResponse"
        Me.grpResponse.Size = New System.Drawing.Size(516, 92)
        Me.grpResponse.TabIndex = 2
        Me.grpResponse.TabStop = False
        Me.grpResponse.Text = "Response querying"
        '
        'btnHelpSpecificResponse
        '
        Me.btnHelpSpecificResponse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnHelpSpecificResponse.Location = New System.Drawing.Point(488, 40)
        Me.btnHelpSpecificResponse.Name = "btnHelpSpecificResponse"
        Me.btnHelpSpecificResponse.Size = New System.Drawing.Size(22, 21)
        Me.btnHelpSpecificResponse.TabIndex = 32
        Me.btnHelpSpecificResponse.Text = "?"
        Me.btnHelpSpecificResponse.UseVisualStyleBackColor = True
        '
        'cmbxSpecificResponse
        '
        Me.cmbxSpecificResponse.ContextMenuStrip = Me.ContextMenuSpecificResponseFormat
        Me.cmbxSpecificResponse.Enabled = False
        Me.cmbxSpecificResponse.FormattingEnabled = True
        Me.cmbxSpecificResponse.Location = New System.Drawing.Point(179, 40)
        Me.cmbxSpecificResponse.Name = "cmbxSpecificResponse"
        Me.cmbxSpecificResponse.Size = New System.Drawing.Size(303, 21)
        Me.cmbxSpecificResponse.TabIndex = 3
        '
        'ContextMenuSpecificResponseFormat
        '
        Me.ContextMenuSpecificResponseFormat.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DisplayResponseAsToolStripMenuItem, Me.ToolStripSeparator7, Me.HexToolStripMenuItem, Me.DecimalToolStripMenuItem, Me.StringToolStripMenuItem})
        Me.ContextMenuSpecificResponseFormat.Name = "ContextMenuStrip2"
        Me.ContextMenuSpecificResponseFormat.ShowImageMargin = False
        Me.ContextMenuSpecificResponseFormat.Size = New System.Drawing.Size(180, 92)
        '
        'DisplayResponseAsToolStripMenuItem
        '
        Me.DisplayResponseAsToolStripMenuItem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DisplayResponseAsToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DisplayResponseAsToolStripMenuItem.Name = "DisplayResponseAsToolStripMenuItem"
        Me.DisplayResponseAsToolStripMenuItem.ReadOnly = True
        Me.DisplayResponseAsToolStripMenuItem.Size = New System.Drawing.Size(144, 14)
        Me.DisplayResponseAsToolStripMenuItem.Text = "Display response as..."
        Me.DisplayResponseAsToolStripMenuItem.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(176, 6)
        '
        'HexToolStripMenuItem
        '
        Me.HexToolStripMenuItem.Name = "HexToolStripMenuItem"
        Me.HexToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.HexToolStripMenuItem.Text = "Hex"
        '
        'DecimalToolStripMenuItem
        '
        Me.DecimalToolStripMenuItem.Name = "DecimalToolStripMenuItem"
        Me.DecimalToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.DecimalToolStripMenuItem.Text = "Decimal"
        '
        'StringToolStripMenuItem
        '
        Me.StringToolStripMenuItem.Name = "StringToolStripMenuItem"
        Me.StringToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.StringToolStripMenuItem.Text = "String"
        '
        'chkSpecificResponse
        '
        Me.chkSpecificResponse.AutoSize = True
        Me.chkSpecificResponse.Enabled = False
        Me.chkSpecificResponse.Location = New System.Drawing.Point(16, 42)
        Me.chkSpecificResponse.Name = "chkSpecificResponse"
        Me.chkSpecificResponse.Size = New System.Drawing.Size(157, 17)
        Me.chkSpecificResponse.TabIndex = 2
        Me.chkSpecificResponse.Text = "Check for specific response"
        Me.chkSpecificResponse.UseVisualStyleBackColor = True
        '
        'lblResponseExitCondition
        '
        Me.lblResponseExitCondition.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResponseExitCondition.Enabled = False
        Me.lblResponseExitCondition.Location = New System.Drawing.Point(6, 67)
        Me.lblResponseExitCondition.Name = "lblResponseExitCondition"
        Me.lblResponseExitCondition.Size = New System.Drawing.Size(504, 15)
        Me.lblResponseExitCondition.TabIndex = 31
        Me.lblResponseExitCondition.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkWaitForResponse
        '
        Me.chkWaitForResponse.AutoSize = True
        Me.chkWaitForResponse.Location = New System.Drawing.Point(6, 19)
        Me.chkWaitForResponse.Name = "chkWaitForResponse"
        Me.chkWaitForResponse.Size = New System.Drawing.Size(109, 17)
        Me.chkWaitForResponse.TabIndex = 0
        Me.chkWaitForResponse.Text = "Wait for response"
        Me.chkWaitForResponse.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(225, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Seconds"
        '
        'txtResponseDelay
        '
        Me.txtResponseDelay.Enabled = False
        Me.txtResponseDelay.Location = New System.Drawing.Point(179, 17)
        Me.txtResponseDelay.MaxLength = 3
        Me.txtResponseDelay.Name = "txtResponseDelay"
        Me.txtResponseDelay.Size = New System.Drawing.Size(40, 20)
        Me.txtResponseDelay.TabIndex = 1
        Me.txtResponseDelay.Text = "1"
        Me.txtResponseDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(143, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Max."
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 2000
        Me.ToolTip1.InitialDelay = 250
        Me.ToolTip1.ReshowDelay = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 7
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.btnModify, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCommandDown, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCommandUp, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnDuplicate, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnDelete, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnNew, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 138)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(501, 29)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'btnModify
        '
        Me.btnModify.Enabled = False
        Me.btnModify.Location = New System.Drawing.Point(69, 3)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(1, 23)
        Me.btnModify.TabIndex = 4
        Me.btnModify.Text = "Modify"
        Me.btnModify.UseVisualStyleBackColor = True
        Me.btnModify.Visible = False
        '
        'btnNew
        '
        Me.btnNew.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnNew.BackColor = System.Drawing.SystemColors.Control
        Me.btnNew.Enabled = False
        Me.btnNew.Location = New System.Drawing.Point(3, 3)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(60, 23)
        Me.btnNew.TabIndex = 0
        Me.btnNew.Text = "New"
        Me.btnNew.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox4.Controls.Add(Me.TableLayoutPanel6)
        Me.GroupBox4.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox4.Controls.Add(Me.tabsDevice)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 33)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(334, 614)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Outset
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Panel7, 0, 0)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(6, 567)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(322, 41)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'Panel7
        '
        Me.Panel7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel7.AutoSize = True
        Me.Panel7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel7.Controls.Add(Me.btnReadConfiguration)
        Me.Panel7.Controls.Add(Me.btnApplyConfiguration)
        Me.Panel7.Location = New System.Drawing.Point(9, 5)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(303, 31)
        Me.Panel7.TabIndex = 40
        '
        'btnReadConfiguration
        '
        Me.btnReadConfiguration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnReadConfiguration.Location = New System.Drawing.Point(160, 3)
        Me.btnReadConfiguration.Name = "btnReadConfiguration"
        Me.btnReadConfiguration.Size = New System.Drawing.Size(140, 25)
        Me.btnReadConfiguration.TabIndex = 1
        Me.btnReadConfiguration.Text = "Read Configuration"
        Me.btnReadConfiguration.UseVisualStyleBackColor = False
        '
        'btnApplyConfiguration
        '
        Me.btnApplyConfiguration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnApplyConfiguration.Location = New System.Drawing.Point(3, 3)
        Me.btnApplyConfiguration.Name = "btnApplyConfiguration"
        Me.btnApplyConfiguration.Size = New System.Drawing.Size(140, 25)
        Me.btnApplyConfiguration.TabIndex = 0
        Me.btnApplyConfiguration.Text = "Write Configuration"
        Me.btnApplyConfiguration.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel7, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblDeviceDescriptionCaption, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblDeviceConnectionCaption, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblDeviceTypeCaption, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblDeviceConnection, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblDeviceDescription, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(6, 12)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(309, 78)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.AutoSize = True
        Me.TableLayoutPanel7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel7.Controls.Add(Me.lblDeviceType, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.btnChangeDeviceType, 1, 0)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(67, 52)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(242, 26)
        Me.TableLayoutPanel7.TabIndex = 43
        '
        'lblDeviceType
        '
        Me.lblDeviceType.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblDeviceType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDeviceType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblDeviceType.Location = New System.Drawing.Point(3, 3)
        Me.lblDeviceType.Margin = New System.Windows.Forms.Padding(3)
        Me.lblDeviceType.Name = "lblDeviceType"
        Me.lblDeviceType.Size = New System.Drawing.Size(169, 20)
        Me.lblDeviceType.TabIndex = 0
        Me.lblDeviceType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnChangeDeviceType
        '
        Me.btnChangeDeviceType.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnChangeDeviceType.Location = New System.Drawing.Point(178, 1)
        Me.btnChangeDeviceType.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.btnChangeDeviceType.Name = "btnChangeDeviceType"
        Me.btnChangeDeviceType.Size = New System.Drawing.Size(61, 23)
        Me.btnChangeDeviceType.TabIndex = 0
        Me.btnChangeDeviceType.Text = "Change..."
        Me.btnChangeDeviceType.UseVisualStyleBackColor = True
        '
        'lblDeviceDescriptionCaption
        '
        Me.lblDeviceDescriptionCaption.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblDeviceDescriptionCaption.AutoSize = True
        Me.lblDeviceDescriptionCaption.Location = New System.Drawing.Point(16, 6)
        Me.lblDeviceDescriptionCaption.Name = "lblDeviceDescriptionCaption"
        Me.lblDeviceDescriptionCaption.Size = New System.Drawing.Size(35, 13)
        Me.lblDeviceDescriptionCaption.TabIndex = 1
        Me.lblDeviceDescriptionCaption.Text = "Name"
        '
        'lblDeviceConnectionCaption
        '
        Me.lblDeviceConnectionCaption.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblDeviceConnectionCaption.AutoSize = True
        Me.lblDeviceConnectionCaption.Location = New System.Drawing.Point(3, 32)
        Me.lblDeviceConnectionCaption.Name = "lblDeviceConnectionCaption"
        Me.lblDeviceConnectionCaption.Size = New System.Drawing.Size(61, 13)
        Me.lblDeviceConnectionCaption.TabIndex = 1
        Me.lblDeviceConnectionCaption.Text = "Connection"
        '
        'lblDeviceTypeCaption
        '
        Me.lblDeviceTypeCaption.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblDeviceTypeCaption.AutoSize = True
        Me.lblDeviceTypeCaption.Location = New System.Drawing.Point(18, 58)
        Me.lblDeviceTypeCaption.Name = "lblDeviceTypeCaption"
        Me.lblDeviceTypeCaption.Size = New System.Drawing.Size(31, 13)
        Me.lblDeviceTypeCaption.TabIndex = 1
        Me.lblDeviceTypeCaption.Text = "Type"
        '
        'lblDeviceConnection
        '
        Me.lblDeviceConnection.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDeviceConnection.Location = New System.Drawing.Point(70, 29)
        Me.lblDeviceConnection.Margin = New System.Windows.Forms.Padding(3)
        Me.lblDeviceConnection.Name = "lblDeviceConnection"
        Me.lblDeviceConnection.Size = New System.Drawing.Size(169, 20)
        Me.lblDeviceConnection.TabIndex = 3
        Me.lblDeviceConnection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDeviceDescription
        '
        Me.lblDeviceDescription.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDeviceDescription.Location = New System.Drawing.Point(70, 3)
        Me.lblDeviceDescription.Margin = New System.Windows.Forms.Padding(3)
        Me.lblDeviceDescription.Name = "lblDeviceDescription"
        Me.lblDeviceDescription.Size = New System.Drawing.Size(169, 20)
        Me.lblDeviceDescription.TabIndex = 4
        Me.lblDeviceDescription.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDeviceDescription.UseMnemonic = False
        '
        'tabsDevice
        '
        Me.tabsDevice.Controls.Add(Me.tabDeviceFrontPanel)
        Me.tabsDevice.Controls.Add(Me.tabDeviceSpecialMacros)
        Me.tabsDevice.Location = New System.Drawing.Point(6, 96)
        Me.tabsDevice.Name = "tabsDevice"
        Me.tabsDevice.SelectedIndex = 0
        Me.tabsDevice.Size = New System.Drawing.Size(322, 472)
        Me.tabsDevice.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tabsDevice.TabIndex = 1
        '
        'tabDeviceFrontPanel
        '
        Me.tabDeviceFrontPanel.Controls.Add(Me.tblDeviceBorderArea)
        Me.tabDeviceFrontPanel.Controls.Add(Me.hsbDevice)
        Me.tabDeviceFrontPanel.Controls.Add(Me.pnlButtonProps)
        Me.tabDeviceFrontPanel.Location = New System.Drawing.Point(4, 22)
        Me.tabDeviceFrontPanel.Name = "tabDeviceFrontPanel"
        Me.tabDeviceFrontPanel.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDeviceFrontPanel.Size = New System.Drawing.Size(314, 446)
        Me.tabDeviceFrontPanel.TabIndex = 0
        Me.tabDeviceFrontPanel.Text = "Front Panel"
        Me.tabDeviceFrontPanel.UseVisualStyleBackColor = True
        '
        'tblDeviceBorderArea
        '
        Me.tblDeviceBorderArea.AutoSize = True
        Me.tblDeviceBorderArea.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tblDeviceBorderArea.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tblDeviceBorderArea.ColumnCount = 1
        Me.tblDeviceBorderArea.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblDeviceBorderArea.Controls.Add(Me.tblDeviceArea, 0, 0)
        Me.tblDeviceBorderArea.Location = New System.Drawing.Point(6, 6)
        Me.tblDeviceBorderArea.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.tblDeviceBorderArea.Name = "tblDeviceBorderArea"
        Me.tblDeviceBorderArea.RowCount = 1
        Me.tblDeviceBorderArea.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblDeviceBorderArea.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 301.0!))
        Me.tblDeviceBorderArea.Size = New System.Drawing.Size(302, 302)
        Me.tblDeviceBorderArea.TabIndex = 39
        '
        'tblDeviceArea
        '
        Me.tblDeviceArea.BackColor = System.Drawing.Color.LightGray
        Me.tblDeviceArea.ColumnCount = 1
        Me.tblDeviceArea.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblDeviceArea.Controls.Add(Me.pnlScrollDevice, 0, 0)
        Me.tblDeviceArea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblDeviceArea.Location = New System.Drawing.Point(1, 1)
        Me.tblDeviceArea.Margin = New System.Windows.Forms.Padding(0)
        Me.tblDeviceArea.MaximumSize = New System.Drawing.Size(300, 300)
        Me.tblDeviceArea.MinimumSize = New System.Drawing.Size(300, 300)
        Me.tblDeviceArea.Name = "tblDeviceArea"
        Me.tblDeviceArea.RowCount = 1
        Me.tblDeviceArea.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblDeviceArea.Size = New System.Drawing.Size(300, 300)
        Me.tblDeviceArea.TabIndex = 0
        '
        'pnlScrollDevice
        '
        Me.pnlScrollDevice.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pnlScrollDevice.AutoScroll = True
        Me.pnlScrollDevice.AutoScrollMargin = New System.Drawing.Size(3, 3)
        Me.pnlScrollDevice.Controls.Add(Me.pnlDevice)
        Me.pnlScrollDevice.Location = New System.Drawing.Point(0, 0)
        Me.pnlScrollDevice.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlScrollDevice.Name = "pnlScrollDevice"
        Me.pnlScrollDevice.Size = New System.Drawing.Size(300, 300)
        Me.pnlScrollDevice.TabIndex = 0
        '
        'hsbDevice
        '
        Me.hsbDevice.Location = New System.Drawing.Point(5, 308)
        Me.hsbDevice.Name = "hsbDevice"
        Me.hsbDevice.Size = New System.Drawing.Size(303, 16)
        Me.hsbDevice.TabIndex = 43
        '
        'pnlButtonProps
        '
        Me.pnlButtonProps.Controls.Add(Me.Label17)
        Me.pnlButtonProps.Controls.Add(Me.TableLayoutPanel10)
        Me.pnlButtonProps.Location = New System.Drawing.Point(3, 328)
        Me.pnlButtonProps.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.pnlButtonProps.Name = "pnlButtonProps"
        Me.pnlButtonProps.Size = New System.Drawing.Size(308, 115)
        Me.pnlButtonProps.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label17.Location = New System.Drawing.Point(3, 5)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(63, 20)
        Me.Label17.TabIndex = 43
        Me.Label17.Text = "Button"
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Inset
        Me.TableLayoutPanel10.ColumnCount = 1
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel12, 0, 0)
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(2, 28)
        Me.TableLayoutPanel10.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(303, 82)
        Me.TableLayoutPanel10.TabIndex = 0
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TableLayoutPanel12.AutoSize = True
        Me.TableLayoutPanel12.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel12.ColumnCount = 2
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 98.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 183.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.Panel6, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Panel3, 1, 0)
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(11, 5)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 1
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(281, 72)
        Me.TableLayoutPanel12.TabIndex = 44
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label19)
        Me.Panel6.Controls.Add(Me.txtButtonLabel)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(98, 72)
        Me.Panel6.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(3, 5)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(33, 13)
        Me.Label19.TabIndex = 44
        Me.Label19.Text = "Label"
        '
        'txtButtonLabel
        '
        Me.txtButtonLabel.AcceptsReturn = True
        Me.txtButtonLabel.Location = New System.Drawing.Point(3, 21)
        Me.txtButtonLabel.MaxLength = 20
        Me.txtButtonLabel.Multiline = True
        Me.txtButtonLabel.Name = "txtButtonLabel"
        Me.txtButtonLabel.Size = New System.Drawing.Size(82, 48)
        Me.txtButtonLabel.TabIndex = 0
        Me.txtButtonLabel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtButtonLabel.WordWrap = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.chkAutoToggle)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.lblToggleStates)
        Me.Panel3.Controls.Add(Me.cmbxButtonMode)
        Me.Panel3.Controls.Add(Me.nudToggleStates)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(98, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(183, 72)
        Me.Panel3.TabIndex = 1
        '
        'chkAutoToggle
        '
        Me.chkAutoToggle.AutoSize = True
        Me.chkAutoToggle.Location = New System.Drawing.Point(107, 43)
        Me.chkAutoToggle.Name = "chkAutoToggle"
        Me.chkAutoToggle.Size = New System.Drawing.Size(73, 30)
        Me.chkAutoToggle.TabIndex = 45
        Me.chkAutoToggle.Text = "Automatic" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Advance"
        Me.chkAutoToggle.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 5)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(49, 13)
        Me.Label18.TabIndex = 44
        Me.Label18.Text = "Behavior"
        '
        'lblToggleStates
        '
        Me.lblToggleStates.AutoSize = True
        Me.lblToggleStates.Location = New System.Drawing.Point(10, 45)
        Me.lblToggleStates.Name = "lblToggleStates"
        Me.lblToggleStates.Size = New System.Drawing.Size(40, 26)
        Me.lblToggleStates.TabIndex = 1
        Me.lblToggleStates.Text = "Toggle" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "States"
        Me.lblToggleStates.Visible = False
        '
        'cmbxButtonMode
        '
        Me.cmbxButtonMode.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmbxButtonMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxButtonMode.DropDownWidth = 105
        Me.cmbxButtonMode.FormattingEnabled = True
        Me.cmbxButtonMode.Items.AddRange(New Object() {"Activate on Release (default)", "Activate on Press and Hold", "Toggle 1-2-3-4", "Toggle Press-Release", "Disabled"})
        Me.cmbxButtonMode.Location = New System.Drawing.Point(10, 21)
        Me.cmbxButtonMode.Name = "cmbxButtonMode"
        Me.cmbxButtonMode.Size = New System.Drawing.Size(170, 21)
        Me.cmbxButtonMode.TabIndex = 0
        '
        'nudToggleStates
        '
        Me.nudToggleStates.BackColor = System.Drawing.SystemColors.Window
        Me.nudToggleStates.Location = New System.Drawing.Point(56, 48)
        Me.nudToggleStates.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudToggleStates.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudToggleStates.Name = "nudToggleStates"
        Me.nudToggleStates.Size = New System.Drawing.Size(41, 20)
        Me.nudToggleStates.TabIndex = 2
        Me.nudToggleStates.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudToggleStates.Value = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudToggleStates.Visible = False
        '
        'tabDeviceSpecialMacros
        '
        Me.tabDeviceSpecialMacros.Controls.Add(Me.treeSpecialMacros)
        Me.tabDeviceSpecialMacros.Controls.Add(Me.tblSpecialMacrosParameters)
        Me.tabDeviceSpecialMacros.Location = New System.Drawing.Point(4, 22)
        Me.tabDeviceSpecialMacros.Name = "tabDeviceSpecialMacros"
        Me.tabDeviceSpecialMacros.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDeviceSpecialMacros.Size = New System.Drawing.Size(314, 446)
        Me.tabDeviceSpecialMacros.TabIndex = 1
        Me.tabDeviceSpecialMacros.Text = "Event Macros"
        Me.tabDeviceSpecialMacros.UseVisualStyleBackColor = True
        '
        'treeSpecialMacros
        '
        Me.treeSpecialMacros.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.treeSpecialMacros.FullRowSelect = True
        Me.treeSpecialMacros.HideSelection = False
        Me.treeSpecialMacros.Location = New System.Drawing.Point(6, 6)
        Me.treeSpecialMacros.Name = "treeSpecialMacros"
        Me.treeSpecialMacros.ShowRootLines = False
        Me.treeSpecialMacros.Size = New System.Drawing.Size(302, 199)
        Me.treeSpecialMacros.TabIndex = 0
        '
        'tblSpecialMacrosParameters
        '
        Me.tblSpecialMacrosParameters.AutoSize = True
        Me.tblSpecialMacrosParameters.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tblSpecialMacrosParameters.BackColor = System.Drawing.Color.LightGray
        Me.tblSpecialMacrosParameters.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Inset
        Me.tblSpecialMacrosParameters.ColumnCount = 1
        Me.tblSpecialMacrosParameters.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblSpecialMacrosParameters.Controls.Add(Me.lblSpecialMacroDescription, 0, 0)
        Me.tblSpecialMacrosParameters.Controls.Add(Me.TableLayoutPanel14, 0, 2)
        Me.tblSpecialMacrosParameters.Location = New System.Drawing.Point(6, 211)
        Me.tblSpecialMacrosParameters.Name = "tblSpecialMacrosParameters"
        Me.tblSpecialMacrosParameters.RowCount = 3
        Me.tblSpecialMacrosParameters.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblSpecialMacrosParameters.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblSpecialMacrosParameters.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblSpecialMacrosParameters.Size = New System.Drawing.Size(303, 284)
        Me.tblSpecialMacrosParameters.TabIndex = 47
        '
        'lblSpecialMacroDescription
        '
        Me.lblSpecialMacroDescription.Location = New System.Drawing.Point(5, 5)
        Me.lblSpecialMacroDescription.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.lblSpecialMacroDescription.Name = "lblSpecialMacroDescription"
        Me.lblSpecialMacroDescription.Size = New System.Drawing.Size(293, 45)
        Me.lblSpecialMacroDescription.TabIndex = 48
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.AutoSize = True
        Me.TableLayoutPanel14.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel14.ColumnCount = 1
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.pnlInactivityTimeout, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.pnlDigitalIn, 0, 1)
        Me.TableLayoutPanel14.Controls.Add(Me.pnlCustomMacro, 0, 2)
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(5, 57)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 3
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(217, 222)
        Me.TableLayoutPanel14.TabIndex = 43
        '
        'pnlInactivityTimeout
        '
        Me.pnlInactivityTimeout.Controls.Add(Me.Label20)
        Me.pnlInactivityTimeout.Controls.Add(Me.Label15)
        Me.pnlInactivityTimeout.Controls.Add(Me.Label14)
        Me.pnlInactivityTimeout.Controls.Add(Me.nudInactivityTimeoutHours)
        Me.pnlInactivityTimeout.Controls.Add(Me.nudInactivityTimeoutMinutes)
        Me.pnlInactivityTimeout.Controls.Add(Me.nudInactivityTimeoutSeconds)
        Me.pnlInactivityTimeout.Location = New System.Drawing.Point(3, 3)
        Me.pnlInactivityTimeout.Name = "pnlInactivityTimeout"
        Me.pnlInactivityTimeout.Size = New System.Drawing.Size(211, 54)
        Me.pnlInactivityTimeout.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(98, 6)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(49, 13)
        Me.Label20.TabIndex = 47
        Me.Label20.Text = "Seconds"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(52, 6)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(44, 13)
        Me.Label15.TabIndex = 47
        Me.Label15.Text = "Minutes"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 6)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 13)
        Me.Label14.TabIndex = 47
        Me.Label14.Text = "Hours"
        '
        'nudInactivityTimeoutHours
        '
        Me.nudInactivityTimeoutHours.Location = New System.Drawing.Point(9, 22)
        Me.nudInactivityTimeoutHours.Maximum = New Decimal(New Integer() {17, 0, 0, 0})
        Me.nudInactivityTimeoutHours.Name = "nudInactivityTimeoutHours"
        Me.nudInactivityTimeoutHours.Size = New System.Drawing.Size(40, 20)
        Me.nudInactivityTimeoutHours.TabIndex = 0
        Me.nudInactivityTimeoutHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudInactivityTimeoutMinutes
        '
        Me.nudInactivityTimeoutMinutes.Location = New System.Drawing.Point(55, 22)
        Me.nudInactivityTimeoutMinutes.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudInactivityTimeoutMinutes.Name = "nudInactivityTimeoutMinutes"
        Me.nudInactivityTimeoutMinutes.Size = New System.Drawing.Size(40, 20)
        Me.nudInactivityTimeoutMinutes.TabIndex = 1
        Me.nudInactivityTimeoutMinutes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudInactivityTimeoutSeconds
        '
        Me.nudInactivityTimeoutSeconds.Location = New System.Drawing.Point(101, 22)
        Me.nudInactivityTimeoutSeconds.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudInactivityTimeoutSeconds.Name = "nudInactivityTimeoutSeconds"
        Me.nudInactivityTimeoutSeconds.Size = New System.Drawing.Size(40, 20)
        Me.nudInactivityTimeoutSeconds.TabIndex = 2
        Me.nudInactivityTimeoutSeconds.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlDigitalIn
        '
        Me.pnlDigitalIn.Controls.Add(Me.Label10)
        Me.pnlDigitalIn.Controls.Add(Me.Label2)
        Me.pnlDigitalIn.Controls.Add(Me.cmbDigitalInEvent)
        Me.pnlDigitalIn.Controls.Add(Me.nudDigitalInMinTimeout)
        Me.pnlDigitalIn.Location = New System.Drawing.Point(3, 63)
        Me.pnlDigitalIn.Name = "pnlDigitalIn"
        Me.pnlDigitalIn.Size = New System.Drawing.Size(211, 96)
        Me.pnlDigitalIn.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(84, 13)
        Me.Label10.TabIndex = 47
        Me.Label10.Text = "Triggering event"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 13)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "Min. timeout between triggers (seconds)"
        '
        'cmbDigitalInEvent
        '
        Me.cmbDigitalInEvent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDigitalInEvent.FormattingEnabled = True
        Me.cmbDigitalInEvent.Items.AddRange(New Object() {"High to Low", "Low to High"})
        Me.cmbDigitalInEvent.Location = New System.Drawing.Point(9, 22)
        Me.cmbDigitalInEvent.Name = "cmbDigitalInEvent"
        Me.cmbDigitalInEvent.Size = New System.Drawing.Size(90, 21)
        Me.cmbDigitalInEvent.TabIndex = 0
        '
        'nudDigitalInMinTimeout
        '
        Me.nudDigitalInMinTimeout.Location = New System.Drawing.Point(9, 64)
        Me.nudDigitalInMinTimeout.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.nudDigitalInMinTimeout.Name = "nudDigitalInMinTimeout"
        Me.nudDigitalInMinTimeout.Size = New System.Drawing.Size(90, 20)
        Me.nudDigitalInMinTimeout.TabIndex = 1
        Me.nudDigitalInMinTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlCustomMacro
        '
        Me.pnlCustomMacro.Controls.Add(Me.Label13)
        Me.pnlCustomMacro.Controls.Add(Me.txtCustomMacroDescription)
        Me.pnlCustomMacro.Location = New System.Drawing.Point(3, 165)
        Me.pnlCustomMacro.Name = "pnlCustomMacro"
        Me.pnlCustomMacro.Size = New System.Drawing.Size(211, 54)
        Me.pnlCustomMacro.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.TabIndex = 47
        Me.Label13.Text = "Description"
        '
        'txtCustomMacroDescription
        '
        Me.txtCustomMacroDescription.Location = New System.Drawing.Point(9, 22)
        Me.txtCustomMacroDescription.Name = "txtCustomMacroDescription"
        Me.txtCustomMacroDescription.Size = New System.Drawing.Size(154, 20)
        Me.txtCustomMacroDescription.TabIndex = 46
        '
        'cmbxDeviceType
        '
        Me.cmbxDeviceType.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cmbxDeviceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxDeviceType.Location = New System.Drawing.Point(7, 1036)
        Me.cmbxDeviceType.Name = "cmbxDeviceType"
        Me.cmbxDeviceType.Size = New System.Drawing.Size(237, 21)
        Me.cmbxDeviceType.TabIndex = 0
        Me.cmbxDeviceType.Visible = False
        '
        'pnlMacroPane
        '
        Me.pnlMacroPane.Controls.Add(Me.TableLayoutPanel5)
        Me.pnlMacroPane.Controls.Add(Me.tblAdvancedPanels)
        Me.pnlMacroPane.Controls.Add(Me.Panel5)
        Me.pnlMacroPane.Controls.Add(Me.grpRCCommand)
        Me.pnlMacroPane.Location = New System.Drawing.Point(364, 30)
        Me.pnlMacroPane.Name = "pnlMacroPane"
        Me.pnlMacroPane.Size = New System.Drawing.Size(548, 672)
        Me.pnlMacroPane.TabIndex = 1
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.AutoSize = True
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel5.Controls.Add(Me.tblToggleButtons, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblMacro, 0, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(8, 5)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(516, 27)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'tblToggleButtons
        '
        Me.tblToggleButtons.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tblToggleButtons.AutoSize = True
        Me.tblToggleButtons.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tblToggleButtons.ColumnCount = 4
        Me.tblToggleButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblToggleButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblToggleButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblToggleButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblToggleButtons.Controls.Add(Me.rbnToggle4, 3, 0)
        Me.tblToggleButtons.Controls.Add(Me.rbnToggle1, 0, 0)
        Me.tblToggleButtons.Controls.Add(Me.rbnToggle3, 2, 0)
        Me.tblToggleButtons.Controls.Add(Me.rbnToggle2, 1, 0)
        Me.tblToggleButtons.Location = New System.Drawing.Point(161, 2)
        Me.tblToggleButtons.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.tblToggleButtons.Name = "tblToggleButtons"
        Me.tblToggleButtons.RowCount = 1
        Me.tblToggleButtons.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblToggleButtons.Size = New System.Drawing.Size(116, 23)
        Me.tblToggleButtons.TabIndex = 45
        '
        'rbnToggle4
        '
        Me.rbnToggle4.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnToggle4.AutoSize = True
        Me.rbnToggle4.Location = New System.Drawing.Point(90, 0)
        Me.rbnToggle4.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.rbnToggle4.Name = "rbnToggle4"
        Me.rbnToggle4.Size = New System.Drawing.Size(23, 23)
        Me.rbnToggle4.TabIndex = 3
        Me.rbnToggle4.TabStop = True
        Me.rbnToggle4.Tag = "4"
        Me.rbnToggle4.Text = "4"
        Me.rbnToggle4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbnToggle4.UseVisualStyleBackColor = False
        Me.rbnToggle4.Visible = False
        '
        'rbnToggle1
        '
        Me.rbnToggle1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnToggle1.AutoSize = True
        Me.rbnToggle1.Location = New System.Drawing.Point(3, 0)
        Me.rbnToggle1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.rbnToggle1.Name = "rbnToggle1"
        Me.rbnToggle1.Size = New System.Drawing.Size(23, 23)
        Me.rbnToggle1.TabIndex = 0
        Me.rbnToggle1.TabStop = True
        Me.rbnToggle1.Tag = "1"
        Me.rbnToggle1.Text = "1"
        Me.rbnToggle1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbnToggle1.UseVisualStyleBackColor = False
        Me.rbnToggle1.Visible = False
        '
        'rbnToggle3
        '
        Me.rbnToggle3.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnToggle3.AutoSize = True
        Me.rbnToggle3.Location = New System.Drawing.Point(61, 0)
        Me.rbnToggle3.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.rbnToggle3.Name = "rbnToggle3"
        Me.rbnToggle3.Size = New System.Drawing.Size(23, 23)
        Me.rbnToggle3.TabIndex = 2
        Me.rbnToggle3.TabStop = True
        Me.rbnToggle3.Tag = "3"
        Me.rbnToggle3.Text = "3"
        Me.rbnToggle3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbnToggle3.UseVisualStyleBackColor = False
        Me.rbnToggle3.Visible = False
        '
        'rbnToggle2
        '
        Me.rbnToggle2.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnToggle2.AutoSize = True
        Me.rbnToggle2.Location = New System.Drawing.Point(32, 0)
        Me.rbnToggle2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.rbnToggle2.Name = "rbnToggle2"
        Me.rbnToggle2.Size = New System.Drawing.Size(23, 23)
        Me.rbnToggle2.TabIndex = 1
        Me.rbnToggle2.TabStop = True
        Me.rbnToggle2.Tag = "2"
        Me.rbnToggle2.Text = "2"
        Me.rbnToggle2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbnToggle2.UseVisualStyleBackColor = False
        Me.rbnToggle2.Visible = False
        '
        'lblMacro
        '
        Me.lblMacro.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMacro.AutoSize = True
        Me.lblMacro.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblMacro.Location = New System.Drawing.Point(3, 2)
        Me.lblMacro.Name = "lblMacro"
        Me.lblMacro.Size = New System.Drawing.Size(152, 25)
        Me.lblMacro.TabIndex = 38
        Me.lblMacro.Text = "Button Macro"
        '
        'tblAdvancedPanels
        '
        Me.tblAdvancedPanels.ColumnCount = 1
        Me.tblAdvancedPanels.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblAdvancedPanels.Controls.Add(Me.pnlAdvanced, 0, 1)
        Me.tblAdvancedPanels.Location = New System.Drawing.Point(2, 358)
        Me.tblAdvancedPanels.Name = "tblAdvancedPanels"
        Me.tblAdvancedPanels.RowCount = 2
        Me.tblAdvancedPanels.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblAdvancedPanels.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblAdvancedPanels.Size = New System.Drawing.Size(541, 304)
        Me.tblAdvancedPanels.TabIndex = 2
        '
        'pnlAdvanced
        '
        Me.pnlAdvanced.Controls.Add(Me.tblAdvancedControls)
        Me.pnlAdvanced.Location = New System.Drawing.Point(0, 0)
        Me.pnlAdvanced.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlAdvanced.Name = "pnlAdvanced"
        Me.pnlAdvanced.Size = New System.Drawing.Size(534, 297)
        Me.pnlAdvanced.TabIndex = 0
        '
        'tblAdvancedControls
        '
        Me.tblAdvancedControls.AutoSize = True
        Me.tblAdvancedControls.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tblAdvancedControls.ColumnCount = 2
        Me.tblAdvancedControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblAdvancedControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblAdvancedControls.Controls.Add(Me.grpButtonLighting, 1, 0)
        Me.tblAdvancedControls.Controls.Add(Me.grpDelay, 0, 0)
        Me.tblAdvancedControls.Controls.Add(Me.grpResponse, 0, 1)
        Me.tblAdvancedControls.Location = New System.Drawing.Point(3, 0)
        Me.tblAdvancedControls.Margin = New System.Windows.Forms.Padding(0)
        Me.tblAdvancedControls.MinimumSize = New System.Drawing.Size(522, 0)
        Me.tblAdvancedControls.Name = "tblAdvancedControls"
        Me.tblAdvancedControls.RowCount = 2
        Me.tblAdvancedControls.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblAdvancedControls.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblAdvancedControls.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblAdvancedControls.Size = New System.Drawing.Size(522, 292)
        Me.tblAdvancedControls.TabIndex = 0
        '
        'grpButtonLighting
        '
        Me.grpButtonLighting.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.grpButtonLighting.Controls.Add(Me.btnResetButtonLighting)
        Me.grpButtonLighting.Controls.Add(Me.lblButtonLightingNoChange)
        Me.grpButtonLighting.Controls.Add(Me.lblButtonLightingOFF)
        Me.grpButtonLighting.Controls.Add(Me.Label12)
        Me.grpButtonLighting.Controls.Add(Me.lblButtonLightingON)
        Me.grpButtonLighting.Controls.Add(Me.Label9)
        Me.grpButtonLighting.Controls.Add(Me.Label1)
        Me.grpButtonLighting.Controls.Add(Me.pnlButtonLighting)
        Me.grpButtonLighting.Location = New System.Drawing.Point(150, 3)
        Me.grpButtonLighting.Name = "grpButtonLighting"
        Me.grpButtonLighting.Size = New System.Drawing.Size(369, 188)
        Me.grpButtonLighting.TabIndex = 1
        Me.grpButtonLighting.TabStop = False
        Me.grpButtonLighting.Text = "Button lighting"
        '
        'btnResetButtonLighting
        '
        Me.btnResetButtonLighting.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnResetButtonLighting.Location = New System.Drawing.Point(316, 167)
        Me.btnResetButtonLighting.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.btnResetButtonLighting.Name = "btnResetButtonLighting"
        Me.btnResetButtonLighting.Size = New System.Drawing.Size(47, 18)
        Me.btnResetButtonLighting.TabIndex = 1
        Me.btnResetButtonLighting.Text = "Reset"
        Me.btnResetButtonLighting.UseVisualStyleBackColor = True
        '
        'lblButtonLightingNoChange
        '
        Me.lblButtonLightingNoChange.BackColor = System.Drawing.Color.LightGray
        Me.lblButtonLightingNoChange.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblButtonLightingNoChange.Location = New System.Drawing.Point(130, 172)
        Me.lblButtonLightingNoChange.Name = "lblButtonLightingNoChange"
        Me.lblButtonLightingNoChange.Size = New System.Drawing.Size(10, 10)
        Me.lblButtonLightingNoChange.TabIndex = 45
        '
        'lblButtonLightingOFF
        '
        Me.lblButtonLightingOFF.BackColor = System.Drawing.Color.Gray
        Me.lblButtonLightingOFF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblButtonLightingOFF.Location = New System.Drawing.Point(68, 172)
        Me.lblButtonLightingOFF.Name = "lblButtonLightingOFF"
        Me.lblButtonLightingOFF.Size = New System.Drawing.Size(10, 10)
        Me.lblButtonLightingOFF.TabIndex = 45
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(146, 169)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(61, 13)
        Me.Label12.TabIndex = 43
        Me.Label12.Text = "No Change"
        '
        'lblButtonLightingON
        '
        Me.lblButtonLightingON.BackColor = System.Drawing.Color.Yellow
        Me.lblButtonLightingON.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblButtonLightingON.Location = New System.Drawing.Point(6, 172)
        Me.lblButtonLightingON.Name = "lblButtonLightingON"
        Me.lblButtonLightingON.Size = New System.Drawing.Size(10, 10)
        Me.lblButtonLightingON.TabIndex = 45
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(84, 169)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 0, 20, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 13)
        Me.Label9.TabIndex = 43
        Me.Label9.Text = "OFF"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 169)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 0, 20, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "ON"
        '
        'pnlButtonLighting
        '
        Me.pnlButtonLighting.AutoScroll = True
        Me.pnlButtonLighting.AutoScrollMargin = New System.Drawing.Size(20, 0)
        Me.pnlButtonLighting.BackColor = System.Drawing.Color.LightGray
        Me.pnlButtonLighting.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlButtonLighting.Location = New System.Drawing.Point(6, 16)
        Me.pnlButtonLighting.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.pnlButtonLighting.Name = "pnlButtonLighting"
        Me.pnlButtonLighting.Size = New System.Drawing.Size(357, 150)
        Me.pnlButtonLighting.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.TableLayoutPanel11)
        Me.Panel5.Location = New System.Drawing.Point(5, 34)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(538, 180)
        Me.Panel5.TabIndex = 1
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutPanel11.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Inset
        Me.TableLayoutPanel11.ColumnCount = 1
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel11.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(3, 4)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 1
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(516, 175)
        Me.TableLayoutPanel11.TabIndex = 43
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel1.AutoSize = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel9)
        Me.Panel1.Controls.Add(Me.lstCommands)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel8)
        Me.Panel1.Location = New System.Drawing.Point(5, 3)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(507, 168)
        Me.Panel1.TabIndex = 0
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.AutoSize = True
        Me.TableLayoutPanel9.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel9.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel9.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Inset
        Me.TableLayoutPanel9.ColumnCount = 3
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel9.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label5, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label11, 2, 0)
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(3, 4)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(501, 17)
        Me.TableLayoutPanel9.TabIndex = 45
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label3.Location = New System.Drawing.Point(2, 2)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0, 0, 245, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "Description"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label5.Location = New System.Drawing.Point(309, 2)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "Delay"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label11.Location = New System.Drawing.Point(351, 2)
        Me.Label11.Margin = New System.Windows.Forms.Padding(0, 0, 122, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(26, 13)
        Me.Label11.TabIndex = 44
        Me.Label11.Text = "Port"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.AutoSize = True
        Me.TableLayoutPanel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel8.ColumnCount = 1
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 135)
        Me.TableLayoutPanel8.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(0, 0)
        Me.TableLayoutPanel8.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Silver
        Me.Panel2.Controls.Add(Me.btnAssign)
        Me.Panel2.Controls.Add(Me.btnRead)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel13)
        Me.Panel2.Location = New System.Drawing.Point(924, 284)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(147, 171)
        Me.Panel2.TabIndex = 43
        Me.Panel2.Visible = False
        '
        'btnRead
        '
        Me.btnRead.BackColor = System.Drawing.SystemColors.Control
        Me.btnRead.Location = New System.Drawing.Point(13, 62)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(121, 23)
        Me.btnRead.TabIndex = 0
        Me.btnRead.Text = "Read from Device"
        Me.btnRead.UseVisualStyleBackColor = False
        Me.btnRead.Visible = False
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel13.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Inset
        Me.TableLayoutPanel13.ColumnCount = 1
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.Controls.Add(Me.Label16, 0, 0)
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(3, 5)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 1
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(141, 17)
        Me.TableLayoutPanel13.TabIndex = 43
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Location = New System.Drawing.Point(22, 2)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(97, 13)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Macro(s) Functions"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(918, 679)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(140, 23)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Test Run Command"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel4)
        Me.GroupBox2.Location = New System.Drawing.Point(924, 187)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(140, 81)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Macros"
        Me.GroupBox2.Visible = False
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(6, 19)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(0, 0)
        Me.TableLayoutPanel4.TabIndex = 34
        '
        'lblButtonName
        '
        Me.lblButtonName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblButtonName.AutoSize = True
        Me.lblButtonName.BackColor = System.Drawing.Color.Beige
        Me.lblButtonName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblButtonName.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblButtonName.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblButtonName.Location = New System.Drawing.Point(924, 616)
        Me.lblButtonName.Name = "lblButtonName"
        Me.lblButtonName.Size = New System.Drawing.Size(168, 27)
        Me.lblButtonName.TabIndex = 39
        Me.lblButtonName.Text = "(lblButtonName)"
        Me.lblButtonName.Visible = False
        '
        'pnlDevicePane
        '
        Me.pnlDevicePane.Controls.Add(Me.lblConnection)
        Me.pnlDevicePane.Controls.Add(Me.lblDevice)
        Me.pnlDevicePane.Controls.Add(Me.GroupBox4)
        Me.pnlDevicePane.Location = New System.Drawing.Point(4, 30)
        Me.pnlDevicePane.Name = "pnlDevicePane"
        Me.pnlDevicePane.Size = New System.Drawing.Size(354, 672)
        Me.pnlDevicePane.TabIndex = 0
        '
        'lblConnection
        '
        Me.lblConnection.AutoSize = True
        Me.lblConnection.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblConnection.Location = New System.Drawing.Point(98, 14)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(112, 16)
        Me.lblConnection.TabIndex = 39
        Me.lblConnection.Text = "(lblConnection)"
        Me.lblConnection.Visible = False
        '
        'lblDevice
        '
        Me.lblDevice.AutoSize = True
        Me.lblDevice.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblDevice.Location = New System.Drawing.Point(8, 7)
        Me.lblDevice.Name = "lblDevice"
        Me.lblDevice.Size = New System.Drawing.Size(84, 25)
        Me.lblDevice.TabIndex = 39
        Me.lblDevice.Text = "Device"
        '
        'Button10
        '
        Me.Button10.Enabled = False
        Me.Button10.Location = New System.Drawing.Point(246, 337)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(140, 23)
        Me.Button10.TabIndex = 34
        Me.Button10.Text = "Clear Advanced Settings"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(200, 100)
        Me.Panel4.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 9
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.Controls.Add(Me.Button12, 3, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Button12
        '
        Me.Button12.Enabled = False
        Me.Button12.Location = New System.Drawing.Point(3, 3)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(70, 23)
        Me.Button12.TabIndex = 13
        Me.Button12.Text = "Delete"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(405, 3)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(106, 23)
        Me.Button13.TabIndex = 14
        Me.Button13.Text = "Assign To Button"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'mnuSeperator
        '
        Me.mnuSeperator.AutoSize = False
        Me.mnuSeperator.Location = New System.Drawing.Point(0, 24)
        Me.mnuSeperator.Name = "mnuSeperator"
        Me.mnuSeperator.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.mnuSeperator.Size = New System.Drawing.Size(1170, 2)
        Me.mnuSeperator.TabIndex = 41
        Me.mnuSeperator.Text = "MenuStrip1"
        '
        'lblDimensions
        '
        Me.lblDimensions.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDimensions.Location = New System.Drawing.Point(-1, 25)
        Me.lblDimensions.Margin = New System.Windows.Forms.Padding(0)
        Me.lblDimensions.Name = "lblDimensions"
        Me.lblDimensions.Size = New System.Drawing.Size(4, 693)
        Me.lblDimensions.TabIndex = 42
        Me.lblDimensions.Visible = False
        '
        'ContextMenuCommands
        '
        Me.ContextMenuCommands.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandsCompareToolStripMenuItem, Me.CommandsFindIdenticalToolStripMenuItem})
        Me.ContextMenuCommands.Name = "ContextMenuCommands"
        Me.ContextMenuCommands.ShowImageMargin = False
        Me.ContextMenuCommands.Size = New System.Drawing.Size(114, 48)
        '
        'CommandsCompareToolStripMenuItem
        '
        Me.CommandsCompareToolStripMenuItem.Name = "CommandsCompareToolStripMenuItem"
        Me.CommandsCompareToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.CommandsCompareToolStripMenuItem.Text = "Compare"
        '
        'CommandsFindIdenticalToolStripMenuItem
        '
        Me.CommandsFindIdenticalToolStripMenuItem.Name = "CommandsFindIdenticalToolStripMenuItem"
        Me.CommandsFindIdenticalToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.CommandsFindIdenticalToolStripMenuItem.Text = "Find Identical"
        '
        'ContextMenuClear
        '
        Me.ContextMenuClear.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllToolStripMenuItem, Me.AdvancedToolStripMenuItem})
        Me.ContextMenuClear.Name = "ContextMenuClear"
        Me.ContextMenuClear.ShowImageMargin = False
        Me.ContextMenuClear.Size = New System.Drawing.Size(98, 48)
        '
        'AllToolStripMenuItem
        '
        Me.AllToolStripMenuItem.Name = "AllToolStripMenuItem"
        Me.AllToolStripMenuItem.Size = New System.Drawing.Size(97, 22)
        Me.AllToolStripMenuItem.Text = "All"
        '
        'AdvancedToolStripMenuItem
        '
        Me.AdvancedToolStripMenuItem.Name = "AdvancedToolStripMenuItem"
        Me.AdvancedToolStripMenuItem.Size = New System.Drawing.Size(97, 22)
        Me.AdvancedToolStripMenuItem.Text = "Advanced"
        '
        'ToolTipRCCommand
        '
        Me.ToolTipRCCommand.AutoPopDelay = 100
        Me.ToolTipRCCommand.InitialDelay = 0
        Me.ToolTipRCCommand.ReshowDelay = 0
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1066, 745)
        Me.Controls.Add(Me.cmbxSelectToggleIndex)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.cmbxSelectToggleButton)
        Me.Controls.Add(Me.pnlMacroPane)
        Me.Controls.Add(Me.mnuSeperator)
        Me.Controls.Add(Me.lblSelectToggleIndex)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lblSelectToggleButton)
        Me.Controls.Add(Me.pnlDevicePane)
        Me.Controls.Add(Me.StatusStripMain)
        Me.Controls.Add(Me.lblButtonName)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.cmbxDeviceType)
        Me.Controls.Add(Me.lblDimensions)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "frmMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Telvilor RC Configuration"
        Me.pnlDevice.ResumeLayout(False)
        Me.tblDevice.ResumeLayout(False)
        Me.tblDevice.PerformLayout()
        Me.ContextMenuDeviceButton.ResumeLayout(False)
        Me.StatusStripMain.ResumeLayout(False)
        Me.StatusStripMain.PerformLayout()
        Me.grpRCCommand.ResumeLayout(False)
        Me.grpRCCommand.PerformLayout()
        Me.grpDelay.ResumeLayout(False)
        Me.grpDelay.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.grpResponse.ResumeLayout(False)
        Me.grpResponse.PerformLayout()
        Me.ContextMenuSpecificResponseFormat.ResumeLayout(False)
        Me.ContextMenuSpecificResponseFormat.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.tabsDevice.ResumeLayout(False)
        Me.tabDeviceFrontPanel.ResumeLayout(False)
        Me.tabDeviceFrontPanel.PerformLayout()
        Me.tblDeviceBorderArea.ResumeLayout(False)
        Me.tblDeviceArea.ResumeLayout(False)
        Me.pnlScrollDevice.ResumeLayout(False)
        Me.pnlButtonProps.ResumeLayout(False)
        Me.pnlButtonProps.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.nudToggleStates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDeviceSpecialMacros.ResumeLayout(False)
        Me.tabDeviceSpecialMacros.PerformLayout()
        Me.tblSpecialMacrosParameters.ResumeLayout(False)
        Me.tblSpecialMacrosParameters.PerformLayout()
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.pnlInactivityTimeout.ResumeLayout(False)
        Me.pnlInactivityTimeout.PerformLayout()
        CType(Me.nudInactivityTimeoutHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudInactivityTimeoutMinutes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudInactivityTimeoutSeconds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDigitalIn.ResumeLayout(False)
        Me.pnlDigitalIn.PerformLayout()
        CType(Me.nudDigitalInMinTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCustomMacro.ResumeLayout(False)
        Me.pnlCustomMacro.PerformLayout()
        Me.pnlMacroPane.ResumeLayout(False)
        Me.pnlMacroPane.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.tblToggleButtons.ResumeLayout(False)
        Me.tblToggleButtons.PerformLayout()
        Me.tblAdvancedPanels.ResumeLayout(False)
        Me.pnlAdvanced.ResumeLayout(False)
        Me.pnlAdvanced.PerformLayout()
        Me.tblAdvancedControls.ResumeLayout(False)
        Me.grpButtonLighting.ResumeLayout(False)
        Me.grpButtonLighting.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.pnlDevicePane.ResumeLayout(False)
        Me.pnlDevicePane.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.ContextMenuCommands.ResumeLayout(False)
        Me.ContextMenuClear.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
