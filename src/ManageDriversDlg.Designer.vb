Partial Class ManageDriversDlg
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ManageDriversDlg))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnApply = New System.Windows.Forms.Button
        Me.lstVendors = New System.Windows.Forms.ListBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnEditVendor = New System.Windows.Forms.Button
        Me.btnDeleteVendor = New System.Windows.Forms.Button
        Me.btnNewVendor = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnEditDevice = New System.Windows.Forms.Button
        Me.btnNewDevice = New System.Windows.Forms.Button
        Me.btnDeleteDevice = New System.Windows.Forms.Button
        Me.lstDevices = New System.Windows.Forms.ListBox
        Me.lstSerialCommands = New System.Windows.Forms.ListBox
        Me.btnExportFile = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.btnEditRevision = New System.Windows.Forms.Button
        Me.btnNewRevision = New System.Windows.Forms.Button
        Me.lstRevisions = New System.Windows.Forms.ListBox
        Me.btnDeleteRevision = New System.Windows.Forms.Button
        Me.btnImportFile = New System.Windows.Forms.Button
        Me.dtpRevisionDate = New System.Windows.Forms.DateTimePicker
        Me.grpCommandFormat = New System.Windows.Forms.GroupBox
        Me.rbnFormatString = New System.Windows.Forms.RadioButton
        Me.rbnFormatDecimal = New System.Windows.Forms.RadioButton
        Me.rbnFormatHex = New System.Windows.Forms.RadioButton
        Me.btnHelpCommandFormat = New System.Windows.Forms.Button
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel
        Me.btnRefreshIR = New System.Windows.Forms.Button
        Me.txtCommandData = New System.Windows.Forms.TextBox
        Me.rbnIR = New System.Windows.Forms.RadioButton
        Me.rbnRegular = New System.Windows.Forms.RadioButton
        Me.txt_lost = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me.btnChangeRevision = New System.Windows.Forms.Button
        Me.lblRevisionName = New System.Windows.Forms.Label
        Me.lblVendorName = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblDeviceName = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblDeviceType = New System.Windows.Forms.Label
        Me.btnChangeVendor = New System.Windows.Forms.Button
        Me.btnChangeDevice = New System.Windows.Forms.Button
        Me.btnChangeDeviceType = New System.Windows.Forms.Button
        Me.grpSerialSettings = New System.Windows.Forms.GroupBox
        Me.lblSerialUnsupported = New System.Windows.Forms.Label
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel
        Me.cmbSerialBaudRate = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.cmbSerialDataBits = New System.Windows.Forms.ComboBox
        Me.cmbSerialParity = New System.Windows.Forms.ComboBox
        Me.cmbSerialStopBits = New System.Windows.Forms.ComboBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.lstIRCommands = New System.Windows.Forms.ListBox
        Me.grpSerialCommands = New System.Windows.Forms.GroupBox
        Me.btnRenameSerialCommand = New System.Windows.Forms.Button
        Me.btnDeleteSerialCommand = New System.Windows.Forms.Button
        Me.btnNewSerialCommand = New System.Windows.Forms.Button
        Me.grpIRCommands = New System.Windows.Forms.GroupBox
        Me.btnRenameIRCommand = New System.Windows.Forms.Button
        Me.btnDeleteIRCommand = New System.Windows.Forms.Button
        Me.btnNewIRCommand = New System.Windows.Forms.Button
        Me.grpCommand = New System.Windows.Forms.GroupBox
        Me.lblCommandBytesCount = New System.Windows.Forms.Label
        Me.lblCommandType = New System.Windows.Forms.Label
        Me.lblCommandTypeLabel = New System.Windows.Forms.Label
        Me.lblCommandBytesCountLabel = New System.Windows.Forms.Label
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.pnlSerialCommand = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.pnlIRCommand = New System.Windows.Forms.Panel
        Me.pbReadIr = New System.Windows.Forms.ProgressBar
        Me.chkReadIRFromDevice = New System.Windows.Forms.CheckBox
        Me.pnlDeviceIRButtons = New System.Windows.Forms.Panel
        Me.grpDriverInfo = New System.Windows.Forms.GroupBox
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.tmrBlinkingButtons = New System.Windows.Forms.Timer(Me.components)
        Me.btnTestSerialCommand = New System.Windows.Forms.Button
        Me.cmbTestSerialCommandPort = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.grpCommandFormat.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.grpSerialSettings.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSerialCommands.SuspendLayout()
        Me.grpIRCommands.SuspendLayout()
        Me.grpCommand.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.pnlSerialCommand.SuspendLayout()
        Me.pnlIRCommand.SuspendLayout()
        Me.grpDriverInfo.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.btnOK, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnApply, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(599, 574)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(219, 29)
        Me.TableLayoutPanel1.TabIndex = 10
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOK.Location = New System.Drawing.Point(3, 3)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(67, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCancel.Location = New System.Drawing.Point(76, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        '
        'btnApply
        '
        Me.btnApply.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnApply.Location = New System.Drawing.Point(149, 3)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(67, 23)
        Me.btnApply.TabIndex = 2
        Me.btnApply.Text = "Apply"
        '
        'lstVendors
        '
        Me.lstVendors.FormattingEnabled = True
        Me.lstVendors.Location = New System.Drawing.Point(6, 19)
        Me.lstVendors.Name = "lstVendors"
        Me.lstVendors.ScrollAlwaysVisible = True
        Me.lstVendors.Size = New System.Drawing.Size(177, 108)
        Me.lstVendors.Sorted = True
        Me.lstVendors.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.Controls.Add(Me.btnEditVendor)
        Me.GroupBox1.Controls.Add(Me.btnDeleteVendor)
        Me.GroupBox1.Controls.Add(Me.btnNewVendor)
        Me.GroupBox1.Controls.Add(Me.lstVendors)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(189, 175)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Vendors"
        '
        'btnEditVendor
        '
        Me.btnEditVendor.Location = New System.Drawing.Point(67, 133)
        Me.btnEditVendor.Name = "btnEditVendor"
        Me.btnEditVendor.Size = New System.Drawing.Size(55, 23)
        Me.btnEditVendor.TabIndex = 2
        Me.btnEditVendor.Text = "Rename"
        Me.btnEditVendor.UseVisualStyleBackColor = True
        '
        'btnDeleteVendor
        '
        Me.btnDeleteVendor.Location = New System.Drawing.Point(128, 133)
        Me.btnDeleteVendor.Name = "btnDeleteVendor"
        Me.btnDeleteVendor.Size = New System.Drawing.Size(55, 23)
        Me.btnDeleteVendor.TabIndex = 3
        Me.btnDeleteVendor.Text = "Delete"
        Me.btnDeleteVendor.UseVisualStyleBackColor = True
        '
        'btnNewVendor
        '
        Me.btnNewVendor.Location = New System.Drawing.Point(6, 133)
        Me.btnNewVendor.Name = "btnNewVendor"
        Me.btnNewVendor.Size = New System.Drawing.Size(55, 23)
        Me.btnNewVendor.TabIndex = 1
        Me.btnNewVendor.Text = "New"
        Me.btnNewVendor.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.AutoSize = True
        Me.GroupBox2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox2.Controls.Add(Me.btnEditDevice)
        Me.GroupBox2.Controls.Add(Me.btnNewDevice)
        Me.GroupBox2.Controls.Add(Me.btnDeleteDevice)
        Me.GroupBox2.Controls.Add(Me.lstDevices)
        Me.GroupBox2.Location = New System.Drawing.Point(207, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(189, 175)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Devices"
        '
        'btnEditDevice
        '
        Me.btnEditDevice.Location = New System.Drawing.Point(67, 133)
        Me.btnEditDevice.Name = "btnEditDevice"
        Me.btnEditDevice.Size = New System.Drawing.Size(55, 23)
        Me.btnEditDevice.TabIndex = 2
        Me.btnEditDevice.Text = "Rename"
        Me.btnEditDevice.UseVisualStyleBackColor = True
        '
        'btnNewDevice
        '
        Me.btnNewDevice.Enabled = False
        Me.btnNewDevice.Location = New System.Drawing.Point(6, 133)
        Me.btnNewDevice.Name = "btnNewDevice"
        Me.btnNewDevice.Size = New System.Drawing.Size(55, 23)
        Me.btnNewDevice.TabIndex = 1
        Me.btnNewDevice.Text = "New"
        Me.btnNewDevice.UseVisualStyleBackColor = True
        '
        'btnDeleteDevice
        '
        Me.btnDeleteDevice.Location = New System.Drawing.Point(128, 133)
        Me.btnDeleteDevice.Name = "btnDeleteDevice"
        Me.btnDeleteDevice.Size = New System.Drawing.Size(55, 23)
        Me.btnDeleteDevice.TabIndex = 3
        Me.btnDeleteDevice.Text = "Delete"
        Me.btnDeleteDevice.UseVisualStyleBackColor = True
        '
        'lstDevices
        '
        Me.lstDevices.FormattingEnabled = True
        Me.lstDevices.Location = New System.Drawing.Point(6, 19)
        Me.lstDevices.Name = "lstDevices"
        Me.lstDevices.ScrollAlwaysVisible = True
        Me.lstDevices.Size = New System.Drawing.Size(177, 108)
        Me.lstDevices.Sorted = True
        Me.lstDevices.TabIndex = 0
        '
        'lstSerialCommands
        '
        Me.lstSerialCommands.FormattingEnabled = True
        Me.lstSerialCommands.Location = New System.Drawing.Point(6, 19)
        Me.lstSerialCommands.Name = "lstSerialCommands"
        Me.lstSerialCommands.ScrollAlwaysVisible = True
        Me.lstSerialCommands.Size = New System.Drawing.Size(177, 108)
        Me.lstSerialCommands.Sorted = True
        Me.lstSerialCommands.TabIndex = 0
        '
        'btnExportFile
        '
        Me.btnExportFile.Location = New System.Drawing.Point(3, 32)
        Me.btnExportFile.Name = "btnExportFile"
        Me.btnExportFile.Size = New System.Drawing.Size(156, 23)
        Me.btnExportFile.TabIndex = 2
        Me.btnExportFile.Text = "Export Driver..."
        Me.btnExportFile.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.AutoSize = True
        Me.GroupBox5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox5.Controls.Add(Me.btnEditRevision)
        Me.GroupBox5.Controls.Add(Me.btnNewRevision)
        Me.GroupBox5.Controls.Add(Me.lstRevisions)
        Me.GroupBox5.Controls.Add(Me.btnDeleteRevision)
        Me.GroupBox5.Location = New System.Drawing.Point(402, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(189, 175)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Revisions"
        '
        'btnEditRevision
        '
        Me.btnEditRevision.Location = New System.Drawing.Point(67, 133)
        Me.btnEditRevision.Name = "btnEditRevision"
        Me.btnEditRevision.Size = New System.Drawing.Size(55, 23)
        Me.btnEditRevision.TabIndex = 2
        Me.btnEditRevision.Text = "Rename"
        Me.btnEditRevision.UseVisualStyleBackColor = True
        '
        'btnNewRevision
        '
        Me.btnNewRevision.Enabled = False
        Me.btnNewRevision.Location = New System.Drawing.Point(6, 133)
        Me.btnNewRevision.Name = "btnNewRevision"
        Me.btnNewRevision.Size = New System.Drawing.Size(55, 23)
        Me.btnNewRevision.TabIndex = 1
        Me.btnNewRevision.Text = "New"
        Me.btnNewRevision.UseVisualStyleBackColor = True
        '
        'lstRevisions
        '
        Me.lstRevisions.FormattingEnabled = True
        Me.lstRevisions.Location = New System.Drawing.Point(6, 19)
        Me.lstRevisions.Name = "lstRevisions"
        Me.lstRevisions.ScrollAlwaysVisible = True
        Me.lstRevisions.Size = New System.Drawing.Size(177, 108)
        Me.lstRevisions.TabIndex = 0
        '
        'btnDeleteRevision
        '
        Me.btnDeleteRevision.Location = New System.Drawing.Point(128, 133)
        Me.btnDeleteRevision.Name = "btnDeleteRevision"
        Me.btnDeleteRevision.Size = New System.Drawing.Size(55, 23)
        Me.btnDeleteRevision.TabIndex = 3
        Me.btnDeleteRevision.Text = "Delete"
        Me.btnDeleteRevision.UseVisualStyleBackColor = True
        '
        'btnImportFile
        '
        Me.btnImportFile.Location = New System.Drawing.Point(3, 3)
        Me.btnImportFile.Name = "btnImportFile"
        Me.btnImportFile.Size = New System.Drawing.Size(156, 23)
        Me.btnImportFile.TabIndex = 1
        Me.btnImportFile.Text = "Import Drivers..."
        Me.btnImportFile.UseVisualStyleBackColor = True
        '
        'dtpRevisionDate
        '
        Me.dtpRevisionDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpRevisionDate.Location = New System.Drawing.Point(83, 123)
        Me.dtpRevisionDate.MaxDate = New Date(2999, 12, 31, 0, 0, 0, 0)
        Me.dtpRevisionDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtpRevisionDate.Name = "dtpRevisionDate"
        Me.dtpRevisionDate.Size = New System.Drawing.Size(120, 20)
        Me.dtpRevisionDate.TabIndex = 0
        '
        'grpCommandFormat
        '
        Me.grpCommandFormat.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grpCommandFormat.Controls.Add(Me.rbnFormatString)
        Me.grpCommandFormat.Controls.Add(Me.rbnFormatDecimal)
        Me.grpCommandFormat.Controls.Add(Me.rbnFormatHex)
        Me.grpCommandFormat.Location = New System.Drawing.Point(215, 96)
        Me.grpCommandFormat.Name = "grpCommandFormat"
        Me.grpCommandFormat.Size = New System.Drawing.Size(187, 44)
        Me.grpCommandFormat.TabIndex = 4
        Me.grpCommandFormat.TabStop = False
        Me.grpCommandFormat.Text = "Display command string as"
        '
        'rbnFormatString
        '
        Me.rbnFormatString.AutoSize = True
        Me.rbnFormatString.Checked = True
        Me.rbnFormatString.Location = New System.Drawing.Point(125, 19)
        Me.rbnFormatString.Name = "rbnFormatString"
        Me.rbnFormatString.Size = New System.Drawing.Size(52, 17)
        Me.rbnFormatString.TabIndex = 2
        Me.rbnFormatString.TabStop = True
        Me.rbnFormatString.Text = "ASCII"
        Me.rbnFormatString.UseVisualStyleBackColor = True
        '
        'rbnFormatDecimal
        '
        Me.rbnFormatDecimal.AutoSize = True
        Me.rbnFormatDecimal.Location = New System.Drawing.Point(56, 19)
        Me.rbnFormatDecimal.Name = "rbnFormatDecimal"
        Me.rbnFormatDecimal.Size = New System.Drawing.Size(63, 17)
        Me.rbnFormatDecimal.TabIndex = 1
        Me.rbnFormatDecimal.Text = "Decimal"
        Me.rbnFormatDecimal.UseVisualStyleBackColor = True
        '
        'rbnFormatHex
        '
        Me.rbnFormatHex.AutoSize = True
        Me.rbnFormatHex.Location = New System.Drawing.Point(6, 19)
        Me.rbnFormatHex.Name = "rbnFormatHex"
        Me.rbnFormatHex.Size = New System.Drawing.Size(44, 17)
        Me.rbnFormatHex.TabIndex = 0
        Me.rbnFormatHex.Text = "Hex"
        Me.rbnFormatHex.UseVisualStyleBackColor = True
        '
        'btnHelpCommandFormat
        '
        Me.btnHelpCommandFormat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnHelpCommandFormat.Location = New System.Drawing.Point(12, 574)
        Me.btnHelpCommandFormat.Name = "btnHelpCommandFormat"
        Me.btnHelpCommandFormat.Size = New System.Drawing.Size(22, 21)
        Me.btnHelpCommandFormat.TabIndex = 1
        Me.btnHelpCommandFormat.Text = "?"
        Me.btnHelpCommandFormat.UseVisualStyleBackColor = True
        Me.btnHelpCommandFormat.Visible = False
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.AutoSize = True
        Me.TableLayoutPanel7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(135, 56)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(0, 0)
        Me.TableLayoutPanel7.TabIndex = 16
        '
        'btnRefreshIR
        '
        Me.btnRefreshIR.Location = New System.Drawing.Point(333, 104)
        Me.btnRefreshIR.Name = "btnRefreshIR"
        Me.btnRefreshIR.Size = New System.Drawing.Size(65, 23)
        Me.btnRefreshIR.TabIndex = 13
        Me.btnRefreshIR.Text = "Refresh"
        Me.btnRefreshIR.UseVisualStyleBackColor = True
        '
        'txtCommandData
        '
        Me.txtCommandData.Location = New System.Drawing.Point(6, 37)
        Me.txtCommandData.Name = "txtCommandData"
        Me.txtCommandData.Size = New System.Drawing.Size(405, 20)
        Me.txtCommandData.TabIndex = 0
        '
        'rbnIR
        '
        Me.rbnIR.AutoSize = True
        Me.rbnIR.Enabled = False
        Me.rbnIR.Location = New System.Drawing.Point(102, 45)
        Me.rbnIR.Name = "rbnIR"
        Me.rbnIR.Size = New System.Drawing.Size(36, 17)
        Me.rbnIR.TabIndex = 6
        Me.rbnIR.Text = "IR"
        Me.rbnIR.UseVisualStyleBackColor = True
        '
        'rbnRegular
        '
        Me.rbnRegular.AutoSize = True
        Me.rbnRegular.Enabled = False
        Me.rbnRegular.Location = New System.Drawing.Point(6, 45)
        Me.rbnRegular.Name = "rbnRegular"
        Me.rbnRegular.Size = New System.Drawing.Size(62, 17)
        Me.rbnRegular.TabIndex = 6
        Me.rbnRegular.Text = "Regular"
        Me.rbnRegular.UseVisualStyleBackColor = True
        '
        'txt_lost
        '
        Me.txt_lost.Location = New System.Drawing.Point(6, 19)
        Me.txt_lost.Name = "txt_lost"
        Me.txt_lost.ReadOnly = True
        Me.txt_lost.Size = New System.Drawing.Size(354, 20)
        Me.txt_lost.TabIndex = 5
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(125, 87)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(0, 0)
        Me.TableLayoutPanel2.TabIndex = 12
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(6, 19)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(354, 20)
        Me.TextBox3.TabIndex = 5
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.Controls.Add(Me.btnExportFile, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.btnImportFile, 0, 1)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(26, 10)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(162, 58)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(214, 78)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox4.Controls.Add(Me.TableLayoutPanel4)
        Me.GroupBox4.Location = New System.Drawing.Point(599, 466)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(220, 97)
        Me.GroupBox4.TabIndex = 9
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Drivers"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Vendor"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.AutoSize = True
        Me.TableLayoutPanel6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel6.ColumnCount = 3
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel6.Controls.Add(Me.dtpRevisionDate, 1, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.btnChangeRevision, 2, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.lblRevisionName, 1, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.lblVendorName, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label24, 0, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.Label22, 0, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.lblDeviceName, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label6, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label9, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.lblDeviceType, 1, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.btnChangeVendor, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btnChangeDevice, 2, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.btnChangeDeviceType, 2, 3)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(6, 19)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 7
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(277, 146)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'btnChangeRevision
        '
        Me.btnChangeRevision.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnChangeRevision.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnChangeRevision.Location = New System.Drawing.Point(209, 97)
        Me.btnChangeRevision.Name = "btnChangeRevision"
        Me.btnChangeRevision.Size = New System.Drawing.Size(65, 20)
        Me.btnChangeRevision.TabIndex = 2
        Me.btnChangeRevision.Text = "Change..."
        Me.btnChangeRevision.UseVisualStyleBackColor = True
        Me.btnChangeRevision.Visible = False
        '
        'lblRevisionName
        '
        Me.lblRevisionName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblRevisionName.BackColor = System.Drawing.SystemColors.Window
        Me.lblRevisionName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRevisionName.Location = New System.Drawing.Point(83, 97)
        Me.lblRevisionName.Name = "lblRevisionName"
        Me.lblRevisionName.Size = New System.Drawing.Size(120, 20)
        Me.lblRevisionName.TabIndex = 1
        Me.lblRevisionName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVendorName
        '
        Me.lblVendorName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblVendorName.BackColor = System.Drawing.SystemColors.Window
        Me.lblVendorName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVendorName.Location = New System.Drawing.Point(83, 3)
        Me.lblVendorName.Name = "lblVendorName"
        Me.lblVendorName.Size = New System.Drawing.Size(120, 20)
        Me.lblVendorName.TabIndex = 1
        Me.lblVendorName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(3, 126)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(74, 13)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "Revision Date"
        '
        'Label22
        '
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(16, 100)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(48, 13)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "Revision"
        '
        'lblDeviceName
        '
        Me.lblDeviceName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDeviceName.BackColor = System.Drawing.SystemColors.Window
        Me.lblDeviceName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDeviceName.Location = New System.Drawing.Point(83, 37)
        Me.lblDeviceName.Name = "lblDeviceName"
        Me.lblDeviceName.Size = New System.Drawing.Size(120, 20)
        Me.lblDeviceName.TabIndex = 1
        Me.lblDeviceName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Device Model"
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 66)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Device Type"
        Me.Label9.Visible = False
        '
        'lblDeviceType
        '
        Me.lblDeviceType.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDeviceType.BackColor = System.Drawing.SystemColors.Window
        Me.lblDeviceType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDeviceType.Location = New System.Drawing.Point(83, 63)
        Me.lblDeviceType.Name = "lblDeviceType"
        Me.lblDeviceType.Size = New System.Drawing.Size(120, 20)
        Me.lblDeviceType.TabIndex = 1
        Me.lblDeviceType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDeviceType.Visible = False
        '
        'btnChangeVendor
        '
        Me.btnChangeVendor.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnChangeVendor.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnChangeVendor.Location = New System.Drawing.Point(209, 3)
        Me.btnChangeVendor.Name = "btnChangeVendor"
        Me.btnChangeVendor.Size = New System.Drawing.Size(65, 20)
        Me.btnChangeVendor.TabIndex = 2
        Me.btnChangeVendor.Text = "Change..."
        Me.btnChangeVendor.UseVisualStyleBackColor = True
        Me.btnChangeVendor.Visible = False
        '
        'btnChangeDevice
        '
        Me.btnChangeDevice.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnChangeDevice.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnChangeDevice.Location = New System.Drawing.Point(209, 37)
        Me.btnChangeDevice.Name = "btnChangeDevice"
        Me.btnChangeDevice.Size = New System.Drawing.Size(65, 20)
        Me.btnChangeDevice.TabIndex = 2
        Me.btnChangeDevice.Text = "Change..."
        Me.btnChangeDevice.UseVisualStyleBackColor = True
        Me.btnChangeDevice.Visible = False
        '
        'btnChangeDeviceType
        '
        Me.btnChangeDeviceType.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnChangeDeviceType.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnChangeDeviceType.Location = New System.Drawing.Point(209, 63)
        Me.btnChangeDeviceType.Name = "btnChangeDeviceType"
        Me.btnChangeDeviceType.Size = New System.Drawing.Size(65, 20)
        Me.btnChangeDeviceType.TabIndex = 2
        Me.btnChangeDeviceType.Text = "Change..."
        Me.btnChangeDeviceType.UseVisualStyleBackColor = True
        Me.btnChangeDeviceType.Visible = False
        '
        'grpSerialSettings
        '
        Me.grpSerialSettings.Controls.Add(Me.lblSerialUnsupported)
        Me.grpSerialSettings.Controls.Add(Me.TableLayoutPanel8)
        Me.grpSerialSettings.Location = New System.Drawing.Point(12, 395)
        Me.grpSerialSettings.Name = "grpSerialSettings"
        Me.grpSerialSettings.Size = New System.Drawing.Size(189, 168)
        Me.grpSerialSettings.TabIndex = 6
        Me.grpSerialSettings.TabStop = False
        Me.grpSerialSettings.Text = "Serial Settings"
        '
        'lblSerialUnsupported
        '
        Me.lblSerialUnsupported.BackColor = System.Drawing.Color.LightCoral
        Me.lblSerialUnsupported.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSerialUnsupported.Location = New System.Drawing.Point(73, 130)
        Me.lblSerialUnsupported.Name = "lblSerialUnsupported"
        Me.lblSerialUnsupported.Size = New System.Drawing.Size(80, 17)
        Me.lblSerialUnsupported.TabIndex = 17
        Me.lblSerialUnsupported.Text = "Unsupported"
        Me.lblSerialUnsupported.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSerialUnsupported.Visible = False
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.AutoSize = True
        Me.TableLayoutPanel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel8.Controls.Add(Me.cmbSerialBaudRate, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label12, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label16, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Label17, 0, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.Label19, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.cmbSerialDataBits, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.cmbSerialParity, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.cmbSerialStopBits, 1, 3)
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(6, 19)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 4
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(150, 108)
        Me.TableLayoutPanel8.TabIndex = 2
        '
        'cmbSerialBaudRate
        '
        Me.cmbSerialBaudRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSerialBaudRate.FormattingEnabled = True
        Me.cmbSerialBaudRate.Location = New System.Drawing.Point(67, 3)
        Me.cmbSerialBaudRate.Name = "cmbSerialBaudRate"
        Me.cmbSerialBaudRate.Size = New System.Drawing.Size(80, 21)
        Me.cmbSerialBaudRate.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 7)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Baud Rate"
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(7, 34)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 13)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Data Bits"
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(7, 88)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(49, 13)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Stop Bits"
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(13, 61)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(33, 13)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "Parity"
        '
        'cmbSerialDataBits
        '
        Me.cmbSerialDataBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSerialDataBits.FormattingEnabled = True
        Me.cmbSerialDataBits.Location = New System.Drawing.Point(67, 30)
        Me.cmbSerialDataBits.Name = "cmbSerialDataBits"
        Me.cmbSerialDataBits.Size = New System.Drawing.Size(80, 21)
        Me.cmbSerialDataBits.TabIndex = 1
        '
        'cmbSerialParity
        '
        Me.cmbSerialParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSerialParity.FormattingEnabled = True
        Me.cmbSerialParity.Location = New System.Drawing.Point(67, 57)
        Me.cmbSerialParity.Name = "cmbSerialParity"
        Me.cmbSerialParity.Size = New System.Drawing.Size(80, 21)
        Me.cmbSerialParity.TabIndex = 2
        '
        'cmbSerialStopBits
        '
        Me.cmbSerialStopBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSerialStopBits.FormattingEnabled = True
        Me.cmbSerialStopBits.Location = New System.Drawing.Point(67, 84)
        Me.cmbSerialStopBits.Name = "cmbSerialStopBits"
        Me.cmbSerialStopBits.Size = New System.Drawing.Size(80, 21)
        Me.cmbSerialStopBits.TabIndex = 3
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.TableLayoutPanel9)
        Me.GroupBox13.Location = New System.Drawing.Point(207, 395)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(189, 168)
        Me.GroupBox13.TabIndex = 7
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "IR Settings"
        Me.GroupBox13.Visible = False
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.AutoSize = True
        Me.TableLayoutPanel9.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel9.Controls.Add(Me.NumericUpDown1, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.NumericUpDown2, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label18, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label23, 0, 1)
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(6, 19)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 2
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(163, 52)
        Me.TableLayoutPanel9.TabIndex = 2
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(100, 29)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown1.TabIndex = 1
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown1.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(100, 3)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown2.TabIndex = 0
        Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown2.ThousandsSeparator = True
        Me.NumericUpDown2.Value = New Decimal(New Integer() {38000, 0, 0, 0})
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 6)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(90, 13)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Carrier Frequency"
        '
        'Label23
        '
        Me.Label23.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(3, 32)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(91, 13)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "Carrier Duty Cycle"
        '
        'lstIRCommands
        '
        Me.lstIRCommands.FormattingEnabled = True
        Me.lstIRCommands.Location = New System.Drawing.Point(6, 19)
        Me.lstIRCommands.Name = "lstIRCommands"
        Me.lstIRCommands.ScrollAlwaysVisible = True
        Me.lstIRCommands.Size = New System.Drawing.Size(177, 108)
        Me.lstIRCommands.Sorted = True
        Me.lstIRCommands.TabIndex = 0
        '
        'grpSerialCommands
        '
        Me.grpSerialCommands.AutoSize = True
        Me.grpSerialCommands.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grpSerialCommands.Controls.Add(Me.btnRenameSerialCommand)
        Me.grpSerialCommands.Controls.Add(Me.btnDeleteSerialCommand)
        Me.grpSerialCommands.Controls.Add(Me.btnNewSerialCommand)
        Me.grpSerialCommands.Controls.Add(Me.lstSerialCommands)
        Me.grpSerialCommands.Location = New System.Drawing.Point(12, 214)
        Me.grpSerialCommands.Name = "grpSerialCommands"
        Me.grpSerialCommands.Size = New System.Drawing.Size(189, 175)
        Me.grpSerialCommands.TabIndex = 4
        Me.grpSerialCommands.TabStop = False
        Me.grpSerialCommands.Text = "Serial Commands"
        '
        'btnRenameSerialCommand
        '
        Me.btnRenameSerialCommand.Location = New System.Drawing.Point(67, 133)
        Me.btnRenameSerialCommand.Name = "btnRenameSerialCommand"
        Me.btnRenameSerialCommand.Size = New System.Drawing.Size(55, 23)
        Me.btnRenameSerialCommand.TabIndex = 2
        Me.btnRenameSerialCommand.Text = "Rename"
        Me.btnRenameSerialCommand.UseVisualStyleBackColor = True
        '
        'btnDeleteSerialCommand
        '
        Me.btnDeleteSerialCommand.Location = New System.Drawing.Point(128, 133)
        Me.btnDeleteSerialCommand.Name = "btnDeleteSerialCommand"
        Me.btnDeleteSerialCommand.Size = New System.Drawing.Size(55, 23)
        Me.btnDeleteSerialCommand.TabIndex = 3
        Me.btnDeleteSerialCommand.Text = "Delete"
        Me.btnDeleteSerialCommand.UseVisualStyleBackColor = True
        '
        'btnNewSerialCommand
        '
        Me.btnNewSerialCommand.Location = New System.Drawing.Point(6, 133)
        Me.btnNewSerialCommand.Name = "btnNewSerialCommand"
        Me.btnNewSerialCommand.Size = New System.Drawing.Size(55, 23)
        Me.btnNewSerialCommand.TabIndex = 1
        Me.btnNewSerialCommand.Text = "New"
        Me.btnNewSerialCommand.UseVisualStyleBackColor = True
        '
        'grpIRCommands
        '
        Me.grpIRCommands.AutoSize = True
        Me.grpIRCommands.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grpIRCommands.Controls.Add(Me.btnRenameIRCommand)
        Me.grpIRCommands.Controls.Add(Me.lstIRCommands)
        Me.grpIRCommands.Controls.Add(Me.btnDeleteIRCommand)
        Me.grpIRCommands.Controls.Add(Me.btnNewIRCommand)
        Me.grpIRCommands.Location = New System.Drawing.Point(207, 214)
        Me.grpIRCommands.Name = "grpIRCommands"
        Me.grpIRCommands.Size = New System.Drawing.Size(189, 175)
        Me.grpIRCommands.TabIndex = 5
        Me.grpIRCommands.TabStop = False
        Me.grpIRCommands.Text = "IR Commands"
        '
        'btnRenameIRCommand
        '
        Me.btnRenameIRCommand.Location = New System.Drawing.Point(67, 133)
        Me.btnRenameIRCommand.Name = "btnRenameIRCommand"
        Me.btnRenameIRCommand.Size = New System.Drawing.Size(55, 23)
        Me.btnRenameIRCommand.TabIndex = 2
        Me.btnRenameIRCommand.Text = "Rename"
        Me.btnRenameIRCommand.UseVisualStyleBackColor = True
        '
        'btnDeleteIRCommand
        '
        Me.btnDeleteIRCommand.Location = New System.Drawing.Point(128, 133)
        Me.btnDeleteIRCommand.Name = "btnDeleteIRCommand"
        Me.btnDeleteIRCommand.Size = New System.Drawing.Size(55, 23)
        Me.btnDeleteIRCommand.TabIndex = 3
        Me.btnDeleteIRCommand.Text = "Delete"
        Me.btnDeleteIRCommand.UseVisualStyleBackColor = True
        '
        'btnNewIRCommand
        '
        Me.btnNewIRCommand.Location = New System.Drawing.Point(6, 133)
        Me.btnNewIRCommand.Name = "btnNewIRCommand"
        Me.btnNewIRCommand.Size = New System.Drawing.Size(55, 23)
        Me.btnNewIRCommand.TabIndex = 1
        Me.btnNewIRCommand.Text = "New"
        Me.btnNewIRCommand.UseVisualStyleBackColor = True
        '
        'grpCommand
        '
        Me.grpCommand.Controls.Add(Me.lblCommandBytesCount)
        Me.grpCommand.Controls.Add(Me.lblCommandType)
        Me.grpCommand.Controls.Add(Me.lblCommandTypeLabel)
        Me.grpCommand.Controls.Add(Me.lblCommandBytesCountLabel)
        Me.grpCommand.Controls.Add(Me.TableLayoutPanel5)
        Me.grpCommand.Controls.Add(Me.txtCommandData)
        Me.grpCommand.Location = New System.Drawing.Point(402, 214)
        Me.grpCommand.Name = "grpCommand"
        Me.grpCommand.Size = New System.Drawing.Size(417, 246)
        Me.grpCommand.TabIndex = 8
        Me.grpCommand.TabStop = False
        Me.grpCommand.Text = "Command"
        '
        'lblCommandBytesCount
        '
        Me.lblCommandBytesCount.BackColor = System.Drawing.Color.LightGray
        Me.lblCommandBytesCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCommandBytesCount.Location = New System.Drawing.Point(371, 19)
        Me.lblCommandBytesCount.Name = "lblCommandBytesCount"
        Me.lblCommandBytesCount.Size = New System.Drawing.Size(40, 13)
        Me.lblCommandBytesCount.TabIndex = 20
        Me.lblCommandBytesCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCommandType
        '
        Me.lblCommandType.BackColor = System.Drawing.Color.LightGray
        Me.lblCommandType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCommandType.Location = New System.Drawing.Point(43, 19)
        Me.lblCommandType.Name = "lblCommandType"
        Me.lblCommandType.Size = New System.Drawing.Size(40, 13)
        Me.lblCommandType.TabIndex = 20
        Me.lblCommandType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCommandTypeLabel
        '
        Me.lblCommandTypeLabel.AutoSize = True
        Me.lblCommandTypeLabel.Location = New System.Drawing.Point(6, 20)
        Me.lblCommandTypeLabel.Name = "lblCommandTypeLabel"
        Me.lblCommandTypeLabel.Size = New System.Drawing.Size(31, 13)
        Me.lblCommandTypeLabel.TabIndex = 20
        Me.lblCommandTypeLabel.Text = "Type"
        '
        'lblCommandBytesCountLabel
        '
        Me.lblCommandBytesCountLabel.AutoSize = True
        Me.lblCommandBytesCountLabel.Location = New System.Drawing.Point(302, 20)
        Me.lblCommandBytesCountLabel.Name = "lblCommandBytesCountLabel"
        Me.lblCommandBytesCountLabel.Size = New System.Drawing.Size(63, 13)
        Me.lblCommandBytesCountLabel.TabIndex = 19
        Me.lblCommandBytesCountLabel.Text = "Bytes count"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.AutoSize = True
        Me.TableLayoutPanel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel5.Controls.Add(Me.pnlSerialCommand, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.pnlIRCommand, 0, 1)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 63)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(411, 279)
        Me.TableLayoutPanel5.TabIndex = 17
        '
        'pnlSerialCommand
        '
        Me.pnlSerialCommand.Controls.Add(Me.GroupBox3)
        Me.pnlSerialCommand.Controls.Add(Me.grpCommandFormat)
        Me.pnlSerialCommand.Controls.Add(Me.Label7)
        Me.pnlSerialCommand.Location = New System.Drawing.Point(3, 3)
        Me.pnlSerialCommand.Name = "pnlSerialCommand"
        Me.pnlSerialCommand.Size = New System.Drawing.Size(405, 143)
        Me.pnlSerialCommand.TabIndex = 18
        Me.pnlSerialCommand.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(346, 91)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'pnlIRCommand
        '
        Me.pnlIRCommand.AutoSize = True
        Me.pnlIRCommand.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlIRCommand.Controls.Add(Me.pbReadIr)
        Me.pnlIRCommand.Controls.Add(Me.chkReadIRFromDevice)
        Me.pnlIRCommand.Controls.Add(Me.pnlDeviceIRButtons)
        Me.pnlIRCommand.Controls.Add(Me.btnRefreshIR)
        Me.pnlIRCommand.Location = New System.Drawing.Point(0, 149)
        Me.pnlIRCommand.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlIRCommand.Name = "pnlIRCommand"
        Me.pnlIRCommand.Size = New System.Drawing.Size(401, 130)
        Me.pnlIRCommand.TabIndex = 18
        Me.pnlIRCommand.Visible = False
        '
        'pbReadIr
        '
        Me.pbReadIr.Location = New System.Drawing.Point(333, 43)
        Me.pbReadIr.Name = "pbReadIr"
        Me.pbReadIr.Size = New System.Drawing.Size(65, 23)
        Me.pbReadIr.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbReadIr.TabIndex = 17
        Me.pbReadIr.Visible = False
        '
        'chkReadIRFromDevice
        '
        Me.chkReadIRFromDevice.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkReadIRFromDevice.Location = New System.Drawing.Point(333, 3)
        Me.chkReadIRFromDevice.Name = "chkReadIRFromDevice"
        Me.chkReadIRFromDevice.Size = New System.Drawing.Size(65, 33)
        Me.chkReadIRFromDevice.TabIndex = 16
        Me.chkReadIRFromDevice.Text = "Read IR"
        Me.chkReadIRFromDevice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkReadIRFromDevice.UseVisualStyleBackColor = True
        '
        'pnlDeviceIRButtons
        '
        Me.pnlDeviceIRButtons.AutoScroll = True
        Me.pnlDeviceIRButtons.BackColor = System.Drawing.Color.LightGray
        Me.pnlDeviceIRButtons.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlDeviceIRButtons.Location = New System.Drawing.Point(3, 3)
        Me.pnlDeviceIRButtons.Name = "pnlDeviceIRButtons"
        Me.pnlDeviceIRButtons.Size = New System.Drawing.Size(324, 124)
        Me.pnlDeviceIRButtons.TabIndex = 2
        '
        'grpDriverInfo
        '
        Me.grpDriverInfo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grpDriverInfo.Controls.Add(Me.TableLayoutPanel6)
        Me.grpDriverInfo.Location = New System.Drawing.Point(597, 12)
        Me.grpDriverInfo.Name = "grpDriverInfo"
        Me.grpDriverInfo.Size = New System.Drawing.Size(222, 175)
        Me.grpDriverInfo.TabIndex = 3
        Me.grpDriverInfo.TabStop = False
        Me.grpDriverInfo.Text = "Driver"
        '
        'GroupBox18
        '
        Me.GroupBox18.Location = New System.Drawing.Point(12, 193)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(807, 13)
        Me.GroupBox18.TabIndex = 10
        Me.GroupBox18.TabStop = False
        '
        'tmrBlinkingButtons
        '
        Me.tmrBlinkingButtons.Interval = 1000
        '
        'btnTestSerialCommand
        '
        Me.btnTestSerialCommand.Location = New System.Drawing.Point(92, 17)
        Me.btnTestSerialCommand.Name = "btnTestSerialCommand"
        Me.btnTestSerialCommand.Size = New System.Drawing.Size(55, 23)
        Me.btnTestSerialCommand.TabIndex = 17
        Me.btnTestSerialCommand.Text = "Test"
        Me.btnTestSerialCommand.UseVisualStyleBackColor = True
        '
        'cmbTestSerialCommandPort
        '
        Me.cmbTestSerialCommandPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTestSerialCommandPort.FormattingEnabled = True
        Me.cmbTestSerialCommandPort.Location = New System.Drawing.Point(6, 19)
        Me.cmbTestSerialCommandPort.Name = "cmbTestSerialCommandPort"
        Me.cmbTestSerialCommandPort.Size = New System.Drawing.Size(80, 21)
        Me.cmbTestSerialCommandPort.TabIndex = 17
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel7)
        Me.GroupBox3.Controls.Add(Me.cmbTestSerialCommandPort)
        Me.GroupBox3.Controls.Add(Me.btnTestSerialCommand)
        Me.GroupBox3.Location = New System.Drawing.Point(48, 96)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(161, 44)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Test command on serial port"
        '
        'ManageDriversDlg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(830, 615)
        Me.Controls.Add(Me.grpCommand)
        Me.Controls.Add(Me.GroupBox18)
        Me.Controls.Add(Me.grpIRCommands)
        Me.Controls.Add(Me.btnHelpCommandFormat)
        Me.Controls.Add(Me.grpDriverInfo)
        Me.Controls.Add(Me.grpSerialCommands)
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.grpSerialSettings)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ManageDriversDlg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Driver Manager"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.grpCommandFormat.ResumeLayout(False)
        Me.grpCommandFormat.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.grpSerialSettings.ResumeLayout(False)
        Me.grpSerialSettings.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSerialCommands.ResumeLayout(False)
        Me.grpIRCommands.ResumeLayout(False)
        Me.grpCommand.ResumeLayout(False)
        Me.grpCommand.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.pnlSerialCommand.ResumeLayout(False)
        Me.pnlSerialCommand.PerformLayout()
        Me.pnlIRCommand.ResumeLayout(False)
        Me.grpDriverInfo.ResumeLayout(False)
        Me.grpDriverInfo.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
