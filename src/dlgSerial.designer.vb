<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSerial
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnClose = New System.Windows.Forms.Button
        Me.cmbxDeviceParity1 = New System.Windows.Forms.ComboBox
        Me.cmbxDeviceDataBits1 = New System.Windows.Forms.ComboBox
        Me.cmbxDeviceBaud1 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbxDeviceBaud2 = New System.Windows.Forms.ComboBox
        Me.cmbxDeviceBaud3 = New System.Windows.Forms.ComboBox
        Me.cmbxDeviceDataBits2 = New System.Windows.Forms.ComboBox
        Me.cmbxDeviceDataBits3 = New System.Windows.Forms.ComboBox
        Me.cmbxDeviceParity2 = New System.Windows.Forms.ComboBox
        Me.cmbxDeviceParity3 = New System.Windows.Forms.ComboBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.grpSettingsDevice = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.btnDeviceRevert = New System.Windows.Forms.Button
        Me.btnDeviceDefaults = New System.Windows.Forms.Button
        Me.btnDeviceApply = New System.Windows.Forms.Button
        Me.grpSettingsConfiguration = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.btnConfigurationRevert = New System.Windows.Forms.Button
        Me.btnConfigurationDefaults = New System.Windows.Forms.Button
        Me.btnConfigurationApply = New System.Windows.Forms.Button
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbxConfigurationParity3 = New System.Windows.Forms.ComboBox
        Me.cmbxConfigurationDataBits3 = New System.Windows.Forms.ComboBox
        Me.cmbxConfigurationParity2 = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbxConfigurationParity1 = New System.Windows.Forms.ComboBox
        Me.cmbxConfigurationDataBits2 = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmbxConfigurationDataBits1 = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmbxConfigurationBaud3 = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmbxConfigurationBaud2 = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cmbxConfigurationBaud1 = New System.Windows.Forms.ComboBox
        Me.btnCopySettingsToDevice = New System.Windows.Forms.Button
        Me.grpSettingsCopy = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnCopySettingsToConfiguration = New System.Windows.Forms.Button
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.grpSettingsDevice.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.grpSettingsConfiguration.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.grpSettingsCopy.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnClose.Location = New System.Drawing.Point(3, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'cmbxDeviceParity1
        '
        Me.cmbxDeviceParity1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbxDeviceParity1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxDeviceParity1.FormattingEnabled = True
        Me.cmbxDeviceParity1.Items.AddRange(New Object() {"None", "Even", "Odd"})
        Me.cmbxDeviceParity1.Location = New System.Drawing.Point(192, 16)
        Me.cmbxDeviceParity1.Name = "cmbxDeviceParity1"
        Me.cmbxDeviceParity1.Size = New System.Drawing.Size(58, 21)
        Me.cmbxDeviceParity1.TabIndex = 2
        '
        'cmbxDeviceDataBits1
        '
        Me.cmbxDeviceDataBits1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbxDeviceDataBits1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxDeviceDataBits1.FormattingEnabled = True
        Me.cmbxDeviceDataBits1.Items.AddRange(New Object() {"8", "9"})
        Me.cmbxDeviceDataBits1.Location = New System.Drawing.Point(137, 16)
        Me.cmbxDeviceDataBits1.Name = "cmbxDeviceDataBits1"
        Me.cmbxDeviceDataBits1.Size = New System.Drawing.Size(49, 21)
        Me.cmbxDeviceDataBits1.TabIndex = 1
        '
        'cmbxDeviceBaud1
        '
        Me.cmbxDeviceBaud1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbxDeviceBaud1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxDeviceBaud1.FormattingEnabled = True
        Me.cmbxDeviceBaud1.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.cmbxDeviceBaud1.Location = New System.Drawing.Point(61, 16)
        Me.cmbxDeviceBaud1.Name = "cmbxDeviceBaud1"
        Me.cmbxDeviceBaud1.Size = New System.Drawing.Size(70, 21)
        Me.cmbxDeviceBaud1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "RS-232-1"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Port"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(80, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Baud"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(137, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Data bits"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(204, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Parity"
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 47)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "RS-232-2"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 74)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "RS-485"
        '
        'cmbxDeviceBaud2
        '
        Me.cmbxDeviceBaud2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbxDeviceBaud2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxDeviceBaud2.FormattingEnabled = True
        Me.cmbxDeviceBaud2.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.cmbxDeviceBaud2.Location = New System.Drawing.Point(61, 43)
        Me.cmbxDeviceBaud2.Name = "cmbxDeviceBaud2"
        Me.cmbxDeviceBaud2.Size = New System.Drawing.Size(70, 21)
        Me.cmbxDeviceBaud2.TabIndex = 3
        '
        'cmbxDeviceBaud3
        '
        Me.cmbxDeviceBaud3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbxDeviceBaud3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxDeviceBaud3.FormattingEnabled = True
        Me.cmbxDeviceBaud3.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.cmbxDeviceBaud3.Location = New System.Drawing.Point(61, 70)
        Me.cmbxDeviceBaud3.Name = "cmbxDeviceBaud3"
        Me.cmbxDeviceBaud3.Size = New System.Drawing.Size(70, 21)
        Me.cmbxDeviceBaud3.TabIndex = 6
        '
        'cmbxDeviceDataBits2
        '
        Me.cmbxDeviceDataBits2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbxDeviceDataBits2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxDeviceDataBits2.FormattingEnabled = True
        Me.cmbxDeviceDataBits2.Items.AddRange(New Object() {"8", "9"})
        Me.cmbxDeviceDataBits2.Location = New System.Drawing.Point(137, 43)
        Me.cmbxDeviceDataBits2.Name = "cmbxDeviceDataBits2"
        Me.cmbxDeviceDataBits2.Size = New System.Drawing.Size(49, 21)
        Me.cmbxDeviceDataBits2.TabIndex = 4
        '
        'cmbxDeviceDataBits3
        '
        Me.cmbxDeviceDataBits3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbxDeviceDataBits3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxDeviceDataBits3.FormattingEnabled = True
        Me.cmbxDeviceDataBits3.Items.AddRange(New Object() {"8", "9"})
        Me.cmbxDeviceDataBits3.Location = New System.Drawing.Point(137, 70)
        Me.cmbxDeviceDataBits3.Name = "cmbxDeviceDataBits3"
        Me.cmbxDeviceDataBits3.Size = New System.Drawing.Size(49, 21)
        Me.cmbxDeviceDataBits3.TabIndex = 7
        '
        'cmbxDeviceParity2
        '
        Me.cmbxDeviceParity2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbxDeviceParity2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxDeviceParity2.FormattingEnabled = True
        Me.cmbxDeviceParity2.Items.AddRange(New Object() {"None", "Even", "Odd"})
        Me.cmbxDeviceParity2.Location = New System.Drawing.Point(192, 43)
        Me.cmbxDeviceParity2.Name = "cmbxDeviceParity2"
        Me.cmbxDeviceParity2.Size = New System.Drawing.Size(58, 21)
        Me.cmbxDeviceParity2.TabIndex = 5
        '
        'cmbxDeviceParity3
        '
        Me.cmbxDeviceParity3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbxDeviceParity3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxDeviceParity3.FormattingEnabled = True
        Me.cmbxDeviceParity3.Items.AddRange(New Object() {"None", "Even", "Odd"})
        Me.cmbxDeviceParity3.Location = New System.Drawing.Point(192, 70)
        Me.cmbxDeviceParity3.Name = "cmbxDeviceParity3"
        Me.cmbxDeviceParity3.Size = New System.Drawing.Size(58, 21)
        Me.cmbxDeviceParity3.TabIndex = 8
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbxDeviceParity3, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbxDeviceDataBits3, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbxDeviceParity2, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbxDeviceParity1, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbxDeviceDataBits2, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbxDeviceDataBits1, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbxDeviceBaud3, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbxDeviceBaud2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbxDeviceBaud1, 1, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 19)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(253, 94)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(595, 221)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(81, 29)
        Me.TableLayoutPanel2.TabIndex = 3
        '
        'grpSettingsDevice
        '
        Me.grpSettingsDevice.Controls.Add(Me.TableLayoutPanel5)
        Me.grpSettingsDevice.Controls.Add(Me.TableLayoutPanel1)
        Me.grpSettingsDevice.Location = New System.Drawing.Point(410, 12)
        Me.grpSettingsDevice.Name = "grpSettingsDevice"
        Me.grpSettingsDevice.Size = New System.Drawing.Size(264, 173)
        Me.grpSettingsDevice.TabIndex = 2
        Me.grpSettingsDevice.TabStop = False
        Me.grpSettingsDevice.Text = "Device"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.AutoSize = True
        Me.TableLayoutPanel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel5.Controls.Add(Me.btnDeviceRevert, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnDeviceDefaults, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnDeviceApply, 0, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(6, 138)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(252, 29)
        Me.TableLayoutPanel5.TabIndex = 1
        '
        'btnDeviceRevert
        '
        Me.btnDeviceRevert.Location = New System.Drawing.Point(93, 3)
        Me.btnDeviceRevert.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me.btnDeviceRevert.Name = "btnDeviceRevert"
        Me.btnDeviceRevert.Size = New System.Drawing.Size(75, 23)
        Me.btnDeviceRevert.TabIndex = 1
        Me.btnDeviceRevert.Text = "Revert"
        Me.btnDeviceRevert.UseVisualStyleBackColor = False
        '
        'btnDeviceDefaults
        '
        Me.btnDeviceDefaults.Location = New System.Drawing.Point(174, 3)
        Me.btnDeviceDefaults.Name = "btnDeviceDefaults"
        Me.btnDeviceDefaults.Size = New System.Drawing.Size(75, 23)
        Me.btnDeviceDefaults.TabIndex = 2
        Me.btnDeviceDefaults.Text = "Defaults"
        Me.btnDeviceDefaults.UseVisualStyleBackColor = False
        '
        'btnDeviceApply
        '
        Me.btnDeviceApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnDeviceApply.Location = New System.Drawing.Point(3, 3)
        Me.btnDeviceApply.Name = "btnDeviceApply"
        Me.btnDeviceApply.Size = New System.Drawing.Size(75, 23)
        Me.btnDeviceApply.TabIndex = 0
        Me.btnDeviceApply.Text = "Apply"
        Me.btnDeviceApply.UseVisualStyleBackColor = False
        '
        'grpSettingsConfiguration
        '
        Me.grpSettingsConfiguration.Controls.Add(Me.TableLayoutPanel4)
        Me.grpSettingsConfiguration.Controls.Add(Me.TableLayoutPanel3)
        Me.grpSettingsConfiguration.Location = New System.Drawing.Point(12, 12)
        Me.grpSettingsConfiguration.Name = "grpSettingsConfiguration"
        Me.grpSettingsConfiguration.Size = New System.Drawing.Size(264, 173)
        Me.grpSettingsConfiguration.TabIndex = 0
        Me.grpSettingsConfiguration.TabStop = False
        Me.grpSettingsConfiguration.Text = "Configuration"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel4.Controls.Add(Me.btnConfigurationRevert, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnConfigurationDefaults, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnConfigurationApply, 0, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(6, 138)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(252, 29)
        Me.TableLayoutPanel4.TabIndex = 1
        '
        'btnConfigurationRevert
        '
        Me.btnConfigurationRevert.Location = New System.Drawing.Point(93, 3)
        Me.btnConfigurationRevert.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me.btnConfigurationRevert.Name = "btnConfigurationRevert"
        Me.btnConfigurationRevert.Size = New System.Drawing.Size(75, 23)
        Me.btnConfigurationRevert.TabIndex = 1
        Me.btnConfigurationRevert.Text = "Revert"
        Me.btnConfigurationRevert.UseVisualStyleBackColor = False
        '
        'btnConfigurationDefaults
        '
        Me.btnConfigurationDefaults.Location = New System.Drawing.Point(174, 3)
        Me.btnConfigurationDefaults.Name = "btnConfigurationDefaults"
        Me.btnConfigurationDefaults.Size = New System.Drawing.Size(75, 23)
        Me.btnConfigurationDefaults.TabIndex = 2
        Me.btnConfigurationDefaults.Text = "Defaults"
        Me.btnConfigurationDefaults.UseVisualStyleBackColor = False
        '
        'btnConfigurationApply
        '
        Me.btnConfigurationApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnConfigurationApply.Location = New System.Drawing.Point(3, 3)
        Me.btnConfigurationApply.Name = "btnConfigurationApply"
        Me.btnConfigurationApply.Size = New System.Drawing.Size(75, 23)
        Me.btnConfigurationApply.TabIndex = 0
        Me.btnConfigurationApply.Text = "Apply"
        Me.btnConfigurationApply.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbxConfigurationParity3, 3, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbxConfigurationDataBits3, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbxConfigurationParity2, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label9, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbxConfigurationParity1, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbxConfigurationDataBits2, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label10, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbxConfigurationDataBits1, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label11, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label12, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbxConfigurationBaud3, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label13, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbxConfigurationBaud2, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label14, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbxConfigurationBaud1, 1, 1)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(6, 19)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(253, 94)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Port"
        '
        'cmbxConfigurationParity3
        '
        Me.cmbxConfigurationParity3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbxConfigurationParity3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxConfigurationParity3.FormattingEnabled = True
        Me.cmbxConfigurationParity3.Location = New System.Drawing.Point(192, 70)
        Me.cmbxConfigurationParity3.Name = "cmbxConfigurationParity3"
        Me.cmbxConfigurationParity3.Size = New System.Drawing.Size(58, 21)
        Me.cmbxConfigurationParity3.TabIndex = 8
        '
        'cmbxConfigurationDataBits3
        '
        Me.cmbxConfigurationDataBits3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbxConfigurationDataBits3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxConfigurationDataBits3.FormattingEnabled = True
        Me.cmbxConfigurationDataBits3.Location = New System.Drawing.Point(137, 70)
        Me.cmbxConfigurationDataBits3.Name = "cmbxConfigurationDataBits3"
        Me.cmbxConfigurationDataBits3.Size = New System.Drawing.Size(49, 21)
        Me.cmbxConfigurationDataBits3.TabIndex = 7
        '
        'cmbxConfigurationParity2
        '
        Me.cmbxConfigurationParity2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbxConfigurationParity2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxConfigurationParity2.FormattingEnabled = True
        Me.cmbxConfigurationParity2.Location = New System.Drawing.Point(192, 43)
        Me.cmbxConfigurationParity2.Name = "cmbxConfigurationParity2"
        Me.cmbxConfigurationParity2.Size = New System.Drawing.Size(58, 21)
        Me.cmbxConfigurationParity2.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(204, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Parity"
        '
        'cmbxConfigurationParity1
        '
        Me.cmbxConfigurationParity1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbxConfigurationParity1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxConfigurationParity1.FormattingEnabled = True
        Me.cmbxConfigurationParity1.Location = New System.Drawing.Point(192, 16)
        Me.cmbxConfigurationParity1.Name = "cmbxConfigurationParity1"
        Me.cmbxConfigurationParity1.Size = New System.Drawing.Size(58, 21)
        Me.cmbxConfigurationParity1.TabIndex = 2
        '
        'cmbxConfigurationDataBits2
        '
        Me.cmbxConfigurationDataBits2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbxConfigurationDataBits2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxConfigurationDataBits2.FormattingEnabled = True
        Me.cmbxConfigurationDataBits2.Location = New System.Drawing.Point(137, 43)
        Me.cmbxConfigurationDataBits2.Name = "cmbxConfigurationDataBits2"
        Me.cmbxConfigurationDataBits2.Size = New System.Drawing.Size(49, 21)
        Me.cmbxConfigurationDataBits2.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "RS-232-1"
        '
        'cmbxConfigurationDataBits1
        '
        Me.cmbxConfigurationDataBits1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbxConfigurationDataBits1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxConfigurationDataBits1.FormattingEnabled = True
        Me.cmbxConfigurationDataBits1.Location = New System.Drawing.Point(137, 16)
        Me.cmbxConfigurationDataBits1.Name = "cmbxConfigurationDataBits1"
        Me.cmbxConfigurationDataBits1.Size = New System.Drawing.Size(49, 21)
        Me.cmbxConfigurationDataBits1.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(137, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(49, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Data bits"
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 47)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "RS-232-2"
        '
        'cmbxConfigurationBaud3
        '
        Me.cmbxConfigurationBaud3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbxConfigurationBaud3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxConfigurationBaud3.FormattingEnabled = True
        Me.cmbxConfigurationBaud3.Location = New System.Drawing.Point(61, 70)
        Me.cmbxConfigurationBaud3.Name = "cmbxConfigurationBaud3"
        Me.cmbxConfigurationBaud3.Size = New System.Drawing.Size(70, 21)
        Me.cmbxConfigurationBaud3.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(80, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Baud"
        '
        'cmbxConfigurationBaud2
        '
        Me.cmbxConfigurationBaud2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbxConfigurationBaud2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxConfigurationBaud2.FormattingEnabled = True
        Me.cmbxConfigurationBaud2.Location = New System.Drawing.Point(61, 43)
        Me.cmbxConfigurationBaud2.Name = "cmbxConfigurationBaud2"
        Me.cmbxConfigurationBaud2.Size = New System.Drawing.Size(70, 21)
        Me.cmbxConfigurationBaud2.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(7, 74)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 13)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "RS-485"
        '
        'cmbxConfigurationBaud1
        '
        Me.cmbxConfigurationBaud1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbxConfigurationBaud1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxConfigurationBaud1.FormattingEnabled = True
        Me.cmbxConfigurationBaud1.Location = New System.Drawing.Point(61, 16)
        Me.cmbxConfigurationBaud1.Name = "cmbxConfigurationBaud1"
        Me.cmbxConfigurationBaud1.Size = New System.Drawing.Size(70, 21)
        Me.cmbxConfigurationBaud1.TabIndex = 0
        '
        'btnCopySettingsToDevice
        '
        Me.btnCopySettingsToDevice.Location = New System.Drawing.Point(3, 3)
        Me.btnCopySettingsToDevice.Name = "btnCopySettingsToDevice"
        Me.btnCopySettingsToDevice.Size = New System.Drawing.Size(100, 69)
        Me.btnCopySettingsToDevice.TabIndex = 0
        Me.btnCopySettingsToDevice.Text = ">>>>>>>>>>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ">>>>>>>>>>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To Devic" & _
            "e"
        Me.btnCopySettingsToDevice.UseVisualStyleBackColor = False
        '
        'grpSettingsCopy
        '
        Me.grpSettingsCopy.Controls.Add(Me.TableLayoutPanel6)
        Me.grpSettingsCopy.Location = New System.Drawing.Point(282, 12)
        Me.grpSettingsCopy.Name = "grpSettingsCopy"
        Me.grpSettingsCopy.Size = New System.Drawing.Size(122, 173)
        Me.grpSettingsCopy.TabIndex = 1
        Me.grpSettingsCopy.TabStop = False
        Me.grpSettingsCopy.Text = "Copy Settings"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(116, 154)
        Me.TableLayoutPanel6.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel1.AutoSize = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.Controls.Add(Me.btnCopySettingsToConfiguration)
        Me.Panel1.Controls.Add(Me.btnCopySettingsToDevice)
        Me.Panel1.Location = New System.Drawing.Point(5, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(106, 148)
        Me.Panel1.TabIndex = 5
        '
        'btnCopySettingsToConfiguration
        '
        Me.btnCopySettingsToConfiguration.Location = New System.Drawing.Point(3, 76)
        Me.btnCopySettingsToConfiguration.Name = "btnCopySettingsToConfiguration"
        Me.btnCopySettingsToConfiguration.Size = New System.Drawing.Size(100, 69)
        Me.btnCopySettingsToConfiguration.TabIndex = 1
        Me.btnCopySettingsToConfiguration.Text = "<<<<<<<<<<" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<<<<<<<<<<" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To Confi" & _
            "guration"
        Me.btnCopySettingsToConfiguration.UseVisualStyleBackColor = False
        '
        'dlgSerial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(688, 262)
        Me.Controls.Add(Me.grpSettingsCopy)
        Me.Controls.Add(Me.grpSettingsConfiguration)
        Me.Controls.Add(Me.grpSettingsDevice)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSerial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Serial Ports Settings"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.grpSettingsDevice.ResumeLayout(False)
        Me.grpSettingsDevice.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.grpSettingsConfiguration.ResumeLayout(False)
        Me.grpSettingsConfiguration.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.grpSettingsCopy.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents cmbxDeviceParity1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbxDeviceDataBits1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbxDeviceBaud1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbxDeviceBaud2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbxDeviceBaud3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbxDeviceDataBits2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbxDeviceDataBits3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbxDeviceParity2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbxDeviceParity3 As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grpSettingsDevice As System.Windows.Forms.GroupBox
    Friend WithEvents grpSettingsConfiguration As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbxConfigurationParity3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbxConfigurationDataBits3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbxConfigurationParity2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbxConfigurationParity1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbxConfigurationDataBits2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbxConfigurationDataBits1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbxConfigurationBaud3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbxConfigurationBaud2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbxConfigurationBaud1 As System.Windows.Forms.ComboBox
    Friend WithEvents btnCopySettingsToDevice As System.Windows.Forms.Button
    Friend WithEvents grpSettingsCopy As System.Windows.Forms.GroupBox
    Friend WithEvents btnCopySettingsToConfiguration As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnConfigurationRevert As System.Windows.Forms.Button
    Friend WithEvents btnConfigurationDefaults As System.Windows.Forms.Button
    Friend WithEvents btnConfigurationApply As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnDeviceRevert As System.Windows.Forms.Button
    Friend WithEvents btnDeviceDefaults As System.Windows.Forms.Button
    Friend WithEvents btnDeviceApply As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
