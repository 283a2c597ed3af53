<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgRemoteDeviceIP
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Close_Button = New System.Windows.Forms.Button()
        Me.iptxtDeviceEth1 = New ipTextbox.ipTextBox()
        Me.grpSettingsDevice = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.tableEthernet = New System.Windows.Forms.TableLayoutPanel()
        Me.lblEth2 = New System.Windows.Forms.Label()
        Me.lblEth3 = New System.Windows.Forms.Label()
        Me.lblEth4 = New System.Windows.Forms.Label()
        Me.lblEth5 = New System.Windows.Forms.Label()
        Me.iptxtDeviceEth5 = New ipTextbox.ipTextBox()
        Me.iptxtDeviceEth4 = New ipTextbox.ipTextBox()
        Me.iptxtDeviceEth2 = New ipTextbox.ipTextBox()
        Me.iptxtDeviceEth3 = New ipTextbox.ipTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblEth1 = New System.Windows.Forms.Label()
        Me.mtxtDevicePort1 = New System.Windows.Forms.NumericUpDown()
        Me.mtxtDevicePort2 = New System.Windows.Forms.NumericUpDown()
        Me.mtxtDevicePort3 = New System.Windows.Forms.NumericUpDown()
        Me.mtxtDevicePort4 = New System.Windows.Forms.NumericUpDown()
        Me.mtxtDevicePort5 = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnDeviceRevert = New System.Windows.Forms.Button()
        Me.btnDeviceDefaults = New System.Windows.Forms.Button()
        Me.btnDeviceApply = New System.Windows.Forms.Button()
        Me.grpSettingsCopy = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCopySettingsToConfiguration = New System.Windows.Forms.Button()
        Me.btnCopySettingsToDevice = New System.Windows.Forms.Button()
        Me.grpSettingsConfiguration = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.iptxtConfigurationEth5 = New ipTextbox.ipTextBox()
        Me.iptxtConfigurationEth1 = New ipTextbox.ipTextBox()
        Me.iptxtConfigurationEth4 = New ipTextbox.ipTextBox()
        Me.iptxtConfigurationEth2 = New ipTextbox.ipTextBox()
        Me.iptxtConfigurationEth3 = New ipTextbox.ipTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.mtxtConfigurationPort1 = New System.Windows.Forms.NumericUpDown()
        Me.mtxtConfigurationPort2 = New System.Windows.Forms.NumericUpDown()
        Me.mtxtConfigurationPort3 = New System.Windows.Forms.NumericUpDown()
        Me.mtxtConfigurationPort4 = New System.Windows.Forms.NumericUpDown()
        Me.mtxtConfigurationPort5 = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnConfigurationRevert = New System.Windows.Forms.Button()
        Me.btnConfigurationDefaults = New System.Windows.Forms.Button()
        Me.btnConfigurationApply = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpSettingsDevice.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.tableEthernet.SuspendLayout()
        CType(Me.mtxtDevicePort1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mtxtDevicePort2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mtxtDevicePort3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mtxtDevicePort4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mtxtDevicePort5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.grpSettingsCopy.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grpSettingsConfiguration.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.mtxtConfigurationPort1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mtxtConfigurationPort2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mtxtConfigurationPort3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mtxtConfigurationPort4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mtxtConfigurationPort5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Close_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(654, 274)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(73, 29)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'Close_Button
        '
        Me.Close_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Close_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Close_Button.Location = New System.Drawing.Point(3, 3)
        Me.Close_Button.Name = "Close_Button"
        Me.Close_Button.Size = New System.Drawing.Size(67, 23)
        Me.Close_Button.TabIndex = 1
        Me.Close_Button.Text = "Close"
        '
        'iptxtDeviceEth1
        '
        Me.iptxtDeviceEth1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.iptxtDeviceEth1.BackColor = System.Drawing.SystemColors.Window
        Me.iptxtDeviceEth1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.iptxtDeviceEth1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.iptxtDeviceEth1.IPaddress = "0.0.0.0"
        Me.iptxtDeviceEth1.Location = New System.Drawing.Point(75, 23)
        Me.iptxtDeviceEth1.Name = "iptxtDeviceEth1"
        Me.iptxtDeviceEth1.rangeAEnabled = True
        Me.iptxtDeviceEth1.rangeAMaximun = 255
        Me.iptxtDeviceEth1.rangeAMininum = 0
        Me.iptxtDeviceEth1.RangeAValue = 0
        Me.iptxtDeviceEth1.rangeBEnabled = True
        Me.iptxtDeviceEth1.rangeBMaximun = 255
        Me.iptxtDeviceEth1.rangeBMininum = 0
        Me.iptxtDeviceEth1.RangeBValue = 0
        Me.iptxtDeviceEth1.rangeCEnabled = True
        Me.iptxtDeviceEth1.rangeCMaximun = 255
        Me.iptxtDeviceEth1.rangeCMininum = 0
        Me.iptxtDeviceEth1.RangeCValue = 0
        Me.iptxtDeviceEth1.rangeDEnabled = True
        Me.iptxtDeviceEth1.rangeDMaximun = 255
        Me.iptxtDeviceEth1.rangeDMininum = 0
        Me.iptxtDeviceEth1.RangeDValue = 0
        Me.iptxtDeviceEth1.Size = New System.Drawing.Size(122, 20)
        Me.iptxtDeviceEth1.TabIndex = 0
        '
        'grpSettingsDevice
        '
        Me.grpSettingsDevice.AutoSize = True
        Me.grpSettingsDevice.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grpSettingsDevice.Controls.Add(Me.TableLayoutPanel2)
        Me.grpSettingsDevice.Location = New System.Drawing.Point(436, 12)
        Me.grpSettingsDevice.Name = "grpSettingsDevice"
        Me.grpSettingsDevice.Size = New System.Drawing.Size(290, 241)
        Me.grpSettingsDevice.TabIndex = 2
        Me.grpSettingsDevice.TabStop = False
        Me.grpSettingsDevice.Text = "Device"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.tableEthernet, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel5, 0, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(6, 16)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(278, 206)
        Me.TableLayoutPanel2.TabIndex = 4
        '
        'tableEthernet
        '
        Me.tableEthernet.AutoSize = True
        Me.tableEthernet.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tableEthernet.ColumnCount = 3
        Me.tableEthernet.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tableEthernet.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tableEthernet.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tableEthernet.Controls.Add(Me.lblEth2, 0, 2)
        Me.tableEthernet.Controls.Add(Me.lblEth3, 0, 3)
        Me.tableEthernet.Controls.Add(Me.lblEth4, 0, 4)
        Me.tableEthernet.Controls.Add(Me.lblEth5, 0, 5)
        Me.tableEthernet.Controls.Add(Me.iptxtDeviceEth5, 1, 5)
        Me.tableEthernet.Controls.Add(Me.iptxtDeviceEth1, 1, 1)
        Me.tableEthernet.Controls.Add(Me.iptxtDeviceEth4, 1, 4)
        Me.tableEthernet.Controls.Add(Me.iptxtDeviceEth2, 1, 2)
        Me.tableEthernet.Controls.Add(Me.iptxtDeviceEth3, 1, 3)
        Me.tableEthernet.Controls.Add(Me.Label1, 1, 0)
        Me.tableEthernet.Controls.Add(Me.Label2, 2, 0)
        Me.tableEthernet.Controls.Add(Me.lblEth1, 0, 1)
        Me.tableEthernet.Controls.Add(Me.mtxtDevicePort1, 2, 1)
        Me.tableEthernet.Controls.Add(Me.mtxtDevicePort2, 2, 2)
        Me.tableEthernet.Controls.Add(Me.mtxtDevicePort3, 2, 3)
        Me.tableEthernet.Controls.Add(Me.mtxtDevicePort4, 2, 4)
        Me.tableEthernet.Controls.Add(Me.mtxtDevicePort5, 2, 5)
        Me.tableEthernet.Location = New System.Drawing.Point(3, 3)
        Me.tableEthernet.Name = "tableEthernet"
        Me.tableEthernet.RowCount = 6
        Me.tableEthernet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tableEthernet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tableEthernet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tableEthernet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tableEthernet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tableEthernet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tableEthernet.Size = New System.Drawing.Size(272, 150)
        Me.tableEthernet.TabIndex = 0
        '
        'lblEth2
        '
        Me.lblEth2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblEth2.AutoSize = True
        Me.lblEth2.Location = New System.Drawing.Point(6, 52)
        Me.lblEth2.Name = "lblEth2"
        Me.lblEth2.Size = New System.Drawing.Size(56, 13)
        Me.lblEth2.TabIndex = 10
        Me.lblEth2.Text = "Ethernet 2"
        '
        'lblEth3
        '
        Me.lblEth3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblEth3.AutoSize = True
        Me.lblEth3.Location = New System.Drawing.Point(6, 78)
        Me.lblEth3.Name = "lblEth3"
        Me.lblEth3.Size = New System.Drawing.Size(56, 13)
        Me.lblEth3.TabIndex = 11
        Me.lblEth3.Text = "Ethernet 3"
        '
        'lblEth4
        '
        Me.lblEth4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblEth4.AutoSize = True
        Me.lblEth4.Location = New System.Drawing.Point(6, 104)
        Me.lblEth4.Name = "lblEth4"
        Me.lblEth4.Size = New System.Drawing.Size(56, 13)
        Me.lblEth4.TabIndex = 13
        Me.lblEth4.Text = "Ethernet 4"
        '
        'lblEth5
        '
        Me.lblEth5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblEth5.AutoSize = True
        Me.lblEth5.Location = New System.Drawing.Point(6, 130)
        Me.lblEth5.Name = "lblEth5"
        Me.lblEth5.Size = New System.Drawing.Size(56, 13)
        Me.lblEth5.TabIndex = 15
        Me.lblEth5.Text = "Ethernet 5"
        '
        'iptxtDeviceEth5
        '
        Me.iptxtDeviceEth5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.iptxtDeviceEth5.BackColor = System.Drawing.SystemColors.Window
        Me.iptxtDeviceEth5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.iptxtDeviceEth5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.iptxtDeviceEth5.IPaddress = "0.0.0.0"
        Me.iptxtDeviceEth5.Location = New System.Drawing.Point(75, 127)
        Me.iptxtDeviceEth5.Name = "iptxtDeviceEth5"
        Me.iptxtDeviceEth5.rangeAEnabled = True
        Me.iptxtDeviceEth5.rangeAMaximun = 255
        Me.iptxtDeviceEth5.rangeAMininum = 0
        Me.iptxtDeviceEth5.RangeAValue = 0
        Me.iptxtDeviceEth5.rangeBEnabled = True
        Me.iptxtDeviceEth5.rangeBMaximun = 255
        Me.iptxtDeviceEth5.rangeBMininum = 0
        Me.iptxtDeviceEth5.RangeBValue = 0
        Me.iptxtDeviceEth5.rangeCEnabled = True
        Me.iptxtDeviceEth5.rangeCMaximun = 255
        Me.iptxtDeviceEth5.rangeCMininum = 0
        Me.iptxtDeviceEth5.RangeCValue = 0
        Me.iptxtDeviceEth5.rangeDEnabled = True
        Me.iptxtDeviceEth5.rangeDMaximun = 255
        Me.iptxtDeviceEth5.rangeDMininum = 0
        Me.iptxtDeviceEth5.RangeDValue = 0
        Me.iptxtDeviceEth5.Size = New System.Drawing.Size(122, 20)
        Me.iptxtDeviceEth5.TabIndex = 8
        '
        'iptxtDeviceEth4
        '
        Me.iptxtDeviceEth4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.iptxtDeviceEth4.BackColor = System.Drawing.SystemColors.Window
        Me.iptxtDeviceEth4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.iptxtDeviceEth4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.iptxtDeviceEth4.IPaddress = "0.0.0.0"
        Me.iptxtDeviceEth4.Location = New System.Drawing.Point(75, 101)
        Me.iptxtDeviceEth4.Name = "iptxtDeviceEth4"
        Me.iptxtDeviceEth4.rangeAEnabled = True
        Me.iptxtDeviceEth4.rangeAMaximun = 255
        Me.iptxtDeviceEth4.rangeAMininum = 0
        Me.iptxtDeviceEth4.RangeAValue = 0
        Me.iptxtDeviceEth4.rangeBEnabled = True
        Me.iptxtDeviceEth4.rangeBMaximun = 255
        Me.iptxtDeviceEth4.rangeBMininum = 0
        Me.iptxtDeviceEth4.RangeBValue = 0
        Me.iptxtDeviceEth4.rangeCEnabled = True
        Me.iptxtDeviceEth4.rangeCMaximun = 255
        Me.iptxtDeviceEth4.rangeCMininum = 0
        Me.iptxtDeviceEth4.RangeCValue = 0
        Me.iptxtDeviceEth4.rangeDEnabled = True
        Me.iptxtDeviceEth4.rangeDMaximun = 255
        Me.iptxtDeviceEth4.rangeDMininum = 0
        Me.iptxtDeviceEth4.RangeDValue = 0
        Me.iptxtDeviceEth4.Size = New System.Drawing.Size(122, 20)
        Me.iptxtDeviceEth4.TabIndex = 6
        '
        'iptxtDeviceEth2
        '
        Me.iptxtDeviceEth2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.iptxtDeviceEth2.BackColor = System.Drawing.SystemColors.Window
        Me.iptxtDeviceEth2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.iptxtDeviceEth2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.iptxtDeviceEth2.IPaddress = "0.0.0.0"
        Me.iptxtDeviceEth2.Location = New System.Drawing.Point(75, 49)
        Me.iptxtDeviceEth2.Name = "iptxtDeviceEth2"
        Me.iptxtDeviceEth2.rangeAEnabled = True
        Me.iptxtDeviceEth2.rangeAMaximun = 255
        Me.iptxtDeviceEth2.rangeAMininum = 0
        Me.iptxtDeviceEth2.RangeAValue = 0
        Me.iptxtDeviceEth2.rangeBEnabled = True
        Me.iptxtDeviceEth2.rangeBMaximun = 255
        Me.iptxtDeviceEth2.rangeBMininum = 0
        Me.iptxtDeviceEth2.RangeBValue = 0
        Me.iptxtDeviceEth2.rangeCEnabled = True
        Me.iptxtDeviceEth2.rangeCMaximun = 255
        Me.iptxtDeviceEth2.rangeCMininum = 0
        Me.iptxtDeviceEth2.RangeCValue = 0
        Me.iptxtDeviceEth2.rangeDEnabled = True
        Me.iptxtDeviceEth2.rangeDMaximun = 255
        Me.iptxtDeviceEth2.rangeDMininum = 0
        Me.iptxtDeviceEth2.RangeDValue = 0
        Me.iptxtDeviceEth2.Size = New System.Drawing.Size(122, 20)
        Me.iptxtDeviceEth2.TabIndex = 2
        '
        'iptxtDeviceEth3
        '
        Me.iptxtDeviceEth3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.iptxtDeviceEth3.BackColor = System.Drawing.SystemColors.Window
        Me.iptxtDeviceEth3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.iptxtDeviceEth3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.iptxtDeviceEth3.IPaddress = "0.0.0.0"
        Me.iptxtDeviceEth3.Location = New System.Drawing.Point(75, 75)
        Me.iptxtDeviceEth3.Name = "iptxtDeviceEth3"
        Me.iptxtDeviceEth3.rangeAEnabled = True
        Me.iptxtDeviceEth3.rangeAMaximun = 255
        Me.iptxtDeviceEth3.rangeAMininum = 0
        Me.iptxtDeviceEth3.RangeAValue = 0
        Me.iptxtDeviceEth3.rangeBEnabled = True
        Me.iptxtDeviceEth3.rangeBMaximun = 255
        Me.iptxtDeviceEth3.rangeBMininum = 0
        Me.iptxtDeviceEth3.RangeBValue = 0
        Me.iptxtDeviceEth3.rangeCEnabled = True
        Me.iptxtDeviceEth3.rangeCMaximun = 255
        Me.iptxtDeviceEth3.rangeCMininum = 0
        Me.iptxtDeviceEth3.RangeCValue = 0
        Me.iptxtDeviceEth3.rangeDEnabled = True
        Me.iptxtDeviceEth3.rangeDMaximun = 255
        Me.iptxtDeviceEth3.rangeDMininum = 0
        Me.iptxtDeviceEth3.RangeDValue = 0
        Me.iptxtDeviceEth3.Size = New System.Drawing.Size(122, 20)
        Me.iptxtDeviceEth3.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(107, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "IP Address"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(225, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Port"
        '
        'lblEth1
        '
        Me.lblEth1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblEth1.AutoSize = True
        Me.lblEth1.Location = New System.Drawing.Point(6, 26)
        Me.lblEth1.Name = "lblEth1"
        Me.lblEth1.Size = New System.Drawing.Size(56, 13)
        Me.lblEth1.TabIndex = 8
        Me.lblEth1.Text = "Ethernet 1"
        '
        'mtxtDevicePort1
        '
        Me.mtxtDevicePort1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.mtxtDevicePort1.Location = New System.Drawing.Point(207, 23)
        Me.mtxtDevicePort1.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.mtxtDevicePort1.Name = "mtxtDevicePort1"
        Me.mtxtDevicePort1.Size = New System.Drawing.Size(62, 20)
        Me.mtxtDevicePort1.TabIndex = 1
        Me.mtxtDevicePort1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mtxtDevicePort2
        '
        Me.mtxtDevicePort2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.mtxtDevicePort2.Location = New System.Drawing.Point(207, 49)
        Me.mtxtDevicePort2.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.mtxtDevicePort2.Name = "mtxtDevicePort2"
        Me.mtxtDevicePort2.Size = New System.Drawing.Size(62, 20)
        Me.mtxtDevicePort2.TabIndex = 3
        Me.mtxtDevicePort2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mtxtDevicePort3
        '
        Me.mtxtDevicePort3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.mtxtDevicePort3.Location = New System.Drawing.Point(207, 75)
        Me.mtxtDevicePort3.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.mtxtDevicePort3.Name = "mtxtDevicePort3"
        Me.mtxtDevicePort3.Size = New System.Drawing.Size(62, 20)
        Me.mtxtDevicePort3.TabIndex = 5
        Me.mtxtDevicePort3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mtxtDevicePort4
        '
        Me.mtxtDevicePort4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.mtxtDevicePort4.Location = New System.Drawing.Point(207, 101)
        Me.mtxtDevicePort4.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.mtxtDevicePort4.Name = "mtxtDevicePort4"
        Me.mtxtDevicePort4.Size = New System.Drawing.Size(62, 20)
        Me.mtxtDevicePort4.TabIndex = 7
        Me.mtxtDevicePort4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mtxtDevicePort5
        '
        Me.mtxtDevicePort5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.mtxtDevicePort5.Location = New System.Drawing.Point(207, 127)
        Me.mtxtDevicePort5.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.mtxtDevicePort5.Name = "mtxtDevicePort5"
        Me.mtxtDevicePort5.Size = New System.Drawing.Size(62, 20)
        Me.mtxtDevicePort5.TabIndex = 9
        Me.mtxtDevicePort5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TableLayoutPanel5.AutoSize = True
        Me.TableLayoutPanel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.Controls.Add(Me.btnDeviceRevert, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnDeviceDefaults, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnDeviceApply, 0, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(4, 174)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(3, 18, 3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(270, 29)
        Me.TableLayoutPanel5.TabIndex = 1
        '
        'btnDeviceRevert
        '
        Me.btnDeviceRevert.Location = New System.Drawing.Point(111, 3)
        Me.btnDeviceRevert.Margin = New System.Windows.Forms.Padding(30, 3, 3, 3)
        Me.btnDeviceRevert.Name = "btnDeviceRevert"
        Me.btnDeviceRevert.Size = New System.Drawing.Size(75, 23)
        Me.btnDeviceRevert.TabIndex = 1
        Me.btnDeviceRevert.Text = "Revert"
        Me.btnDeviceRevert.UseVisualStyleBackColor = False
        '
        'btnDeviceDefaults
        '
        Me.btnDeviceDefaults.Location = New System.Drawing.Point(192, 3)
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
        'grpSettingsCopy
        '
        Me.grpSettingsCopy.Controls.Add(Me.TableLayoutPanel6)
        Me.grpSettingsCopy.Location = New System.Drawing.Point(308, 12)
        Me.grpSettingsCopy.Name = "grpSettingsCopy"
        Me.grpSettingsCopy.Size = New System.Drawing.Size(122, 241)
        Me.grpSettingsCopy.TabIndex = 1
        Me.grpSettingsCopy.TabStop = False
        Me.grpSettingsCopy.Text = "Copy Settings"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(116, 222)
        Me.TableLayoutPanel6.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel1.AutoSize = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.Controls.Add(Me.btnCopySettingsToConfiguration)
        Me.Panel1.Controls.Add(Me.btnCopySettingsToDevice)
        Me.Panel1.Location = New System.Drawing.Point(5, 37)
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
        Me.btnCopySettingsToConfiguration.Text = "<<<<<<<<<<" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<<<<<<<<<<" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To Configura" & _
            "tion"
        Me.btnCopySettingsToConfiguration.UseVisualStyleBackColor = False
        '
        'btnCopySettingsToDevice
        '
        Me.btnCopySettingsToDevice.Location = New System.Drawing.Point(3, 3)
        Me.btnCopySettingsToDevice.Name = "btnCopySettingsToDevice"
        Me.btnCopySettingsToDevice.Size = New System.Drawing.Size(100, 69)
        Me.btnCopySettingsToDevice.TabIndex = 0
        Me.btnCopySettingsToDevice.Text = ">>>>>>>>>>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ">>>>>>>>>>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To Devi" & _
            "ce"
        Me.btnCopySettingsToDevice.UseVisualStyleBackColor = False
        '
        'grpSettingsConfiguration
        '
        Me.grpSettingsConfiguration.AutoSize = True
        Me.grpSettingsConfiguration.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grpSettingsConfiguration.Controls.Add(Me.TableLayoutPanel3)
        Me.grpSettingsConfiguration.Location = New System.Drawing.Point(12, 12)
        Me.grpSettingsConfiguration.Name = "grpSettingsConfiguration"
        Me.grpSettingsConfiguration.Size = New System.Drawing.Size(290, 241)
        Me.grpSettingsConfiguration.TabIndex = 0
        Me.grpSettingsConfiguration.TabStop = False
        Me.grpSettingsConfiguration.Text = "Configuration"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel7, 0, 1)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(6, 16)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(278, 206)
        Me.TableLayoutPanel3.TabIndex = 4
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label5, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Label6, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.iptxtConfigurationEth5, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.iptxtConfigurationEth1, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.iptxtConfigurationEth4, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.iptxtConfigurationEth2, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.iptxtConfigurationEth3, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label7, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label8, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label9, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.mtxtConfigurationPort1, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.mtxtConfigurationPort2, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.mtxtConfigurationPort3, 2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.mtxtConfigurationPort4, 2, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.mtxtConfigurationPort5, 2, 5)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 6
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(272, 150)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Ethernet 2"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Ethernet 3"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Ethernet 4"
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 130)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Ethernet 5"
        '
        'iptxtConfigurationEth5
        '
        Me.iptxtConfigurationEth5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.iptxtConfigurationEth5.BackColor = System.Drawing.SystemColors.Window
        Me.iptxtConfigurationEth5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.iptxtConfigurationEth5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.iptxtConfigurationEth5.IPaddress = "0.0.0.0"
        Me.iptxtConfigurationEth5.Location = New System.Drawing.Point(75, 127)
        Me.iptxtConfigurationEth5.Name = "iptxtConfigurationEth5"
        Me.iptxtConfigurationEth5.rangeAEnabled = True
        Me.iptxtConfigurationEth5.rangeAMaximun = 255
        Me.iptxtConfigurationEth5.rangeAMininum = 0
        Me.iptxtConfigurationEth5.RangeAValue = 0
        Me.iptxtConfigurationEth5.rangeBEnabled = True
        Me.iptxtConfigurationEth5.rangeBMaximun = 255
        Me.iptxtConfigurationEth5.rangeBMininum = 0
        Me.iptxtConfigurationEth5.RangeBValue = 0
        Me.iptxtConfigurationEth5.rangeCEnabled = True
        Me.iptxtConfigurationEth5.rangeCMaximun = 255
        Me.iptxtConfigurationEth5.rangeCMininum = 0
        Me.iptxtConfigurationEth5.RangeCValue = 0
        Me.iptxtConfigurationEth5.rangeDEnabled = True
        Me.iptxtConfigurationEth5.rangeDMaximun = 255
        Me.iptxtConfigurationEth5.rangeDMininum = 0
        Me.iptxtConfigurationEth5.RangeDValue = 0
        Me.iptxtConfigurationEth5.Size = New System.Drawing.Size(122, 20)
        Me.iptxtConfigurationEth5.TabIndex = 8
        '
        'iptxtConfigurationEth1
        '
        Me.iptxtConfigurationEth1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.iptxtConfigurationEth1.BackColor = System.Drawing.SystemColors.Window
        Me.iptxtConfigurationEth1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.iptxtConfigurationEth1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.iptxtConfigurationEth1.IPaddress = "0.0.0.0"
        Me.iptxtConfigurationEth1.Location = New System.Drawing.Point(75, 23)
        Me.iptxtConfigurationEth1.Name = "iptxtConfigurationEth1"
        Me.iptxtConfigurationEth1.rangeAEnabled = True
        Me.iptxtConfigurationEth1.rangeAMaximun = 255
        Me.iptxtConfigurationEth1.rangeAMininum = 0
        Me.iptxtConfigurationEth1.RangeAValue = 0
        Me.iptxtConfigurationEth1.rangeBEnabled = True
        Me.iptxtConfigurationEth1.rangeBMaximun = 255
        Me.iptxtConfigurationEth1.rangeBMininum = 0
        Me.iptxtConfigurationEth1.RangeBValue = 0
        Me.iptxtConfigurationEth1.rangeCEnabled = True
        Me.iptxtConfigurationEth1.rangeCMaximun = 255
        Me.iptxtConfigurationEth1.rangeCMininum = 0
        Me.iptxtConfigurationEth1.RangeCValue = 0
        Me.iptxtConfigurationEth1.rangeDEnabled = True
        Me.iptxtConfigurationEth1.rangeDMaximun = 255
        Me.iptxtConfigurationEth1.rangeDMininum = 0
        Me.iptxtConfigurationEth1.RangeDValue = 0
        Me.iptxtConfigurationEth1.Size = New System.Drawing.Size(122, 20)
        Me.iptxtConfigurationEth1.TabIndex = 0
        '
        'iptxtConfigurationEth4
        '
        Me.iptxtConfigurationEth4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.iptxtConfigurationEth4.BackColor = System.Drawing.SystemColors.Window
        Me.iptxtConfigurationEth4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.iptxtConfigurationEth4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.iptxtConfigurationEth4.IPaddress = "0.0.0.0"
        Me.iptxtConfigurationEth4.Location = New System.Drawing.Point(75, 101)
        Me.iptxtConfigurationEth4.Name = "iptxtConfigurationEth4"
        Me.iptxtConfigurationEth4.rangeAEnabled = True
        Me.iptxtConfigurationEth4.rangeAMaximun = 255
        Me.iptxtConfigurationEth4.rangeAMininum = 0
        Me.iptxtConfigurationEth4.RangeAValue = 0
        Me.iptxtConfigurationEth4.rangeBEnabled = True
        Me.iptxtConfigurationEth4.rangeBMaximun = 255
        Me.iptxtConfigurationEth4.rangeBMininum = 0
        Me.iptxtConfigurationEth4.RangeBValue = 0
        Me.iptxtConfigurationEth4.rangeCEnabled = True
        Me.iptxtConfigurationEth4.rangeCMaximun = 255
        Me.iptxtConfigurationEth4.rangeCMininum = 0
        Me.iptxtConfigurationEth4.RangeCValue = 0
        Me.iptxtConfigurationEth4.rangeDEnabled = True
        Me.iptxtConfigurationEth4.rangeDMaximun = 255
        Me.iptxtConfigurationEth4.rangeDMininum = 0
        Me.iptxtConfigurationEth4.RangeDValue = 0
        Me.iptxtConfigurationEth4.Size = New System.Drawing.Size(122, 20)
        Me.iptxtConfigurationEth4.TabIndex = 6
        '
        'iptxtConfigurationEth2
        '
        Me.iptxtConfigurationEth2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.iptxtConfigurationEth2.BackColor = System.Drawing.SystemColors.Window
        Me.iptxtConfigurationEth2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.iptxtConfigurationEth2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.iptxtConfigurationEth2.IPaddress = "0.0.0.0"
        Me.iptxtConfigurationEth2.Location = New System.Drawing.Point(75, 49)
        Me.iptxtConfigurationEth2.Name = "iptxtConfigurationEth2"
        Me.iptxtConfigurationEth2.rangeAEnabled = True
        Me.iptxtConfigurationEth2.rangeAMaximun = 255
        Me.iptxtConfigurationEth2.rangeAMininum = 0
        Me.iptxtConfigurationEth2.RangeAValue = 0
        Me.iptxtConfigurationEth2.rangeBEnabled = True
        Me.iptxtConfigurationEth2.rangeBMaximun = 255
        Me.iptxtConfigurationEth2.rangeBMininum = 0
        Me.iptxtConfigurationEth2.RangeBValue = 0
        Me.iptxtConfigurationEth2.rangeCEnabled = True
        Me.iptxtConfigurationEth2.rangeCMaximun = 255
        Me.iptxtConfigurationEth2.rangeCMininum = 0
        Me.iptxtConfigurationEth2.RangeCValue = 0
        Me.iptxtConfigurationEth2.rangeDEnabled = True
        Me.iptxtConfigurationEth2.rangeDMaximun = 255
        Me.iptxtConfigurationEth2.rangeDMininum = 0
        Me.iptxtConfigurationEth2.RangeDValue = 0
        Me.iptxtConfigurationEth2.Size = New System.Drawing.Size(122, 20)
        Me.iptxtConfigurationEth2.TabIndex = 2
        '
        'iptxtConfigurationEth3
        '
        Me.iptxtConfigurationEth3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.iptxtConfigurationEth3.BackColor = System.Drawing.SystemColors.Window
        Me.iptxtConfigurationEth3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.iptxtConfigurationEth3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.iptxtConfigurationEth3.IPaddress = "0.0.0.0"
        Me.iptxtConfigurationEth3.Location = New System.Drawing.Point(75, 75)
        Me.iptxtConfigurationEth3.Name = "iptxtConfigurationEth3"
        Me.iptxtConfigurationEth3.rangeAEnabled = True
        Me.iptxtConfigurationEth3.rangeAMaximun = 255
        Me.iptxtConfigurationEth3.rangeAMininum = 0
        Me.iptxtConfigurationEth3.RangeAValue = 0
        Me.iptxtConfigurationEth3.rangeBEnabled = True
        Me.iptxtConfigurationEth3.rangeBMaximun = 255
        Me.iptxtConfigurationEth3.rangeBMininum = 0
        Me.iptxtConfigurationEth3.RangeBValue = 0
        Me.iptxtConfigurationEth3.rangeCEnabled = True
        Me.iptxtConfigurationEth3.rangeCMaximun = 255
        Me.iptxtConfigurationEth3.rangeCMininum = 0
        Me.iptxtConfigurationEth3.RangeCValue = 0
        Me.iptxtConfigurationEth3.rangeDEnabled = True
        Me.iptxtConfigurationEth3.rangeDMaximun = 255
        Me.iptxtConfigurationEth3.rangeDMininum = 0
        Me.iptxtConfigurationEth3.RangeDValue = 0
        Me.iptxtConfigurationEth3.Size = New System.Drawing.Size(122, 20)
        Me.iptxtConfigurationEth3.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(107, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "IP Address"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(225, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(26, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Port"
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Ethernet 1"
        '
        'mtxtConfigurationPort1
        '
        Me.mtxtConfigurationPort1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.mtxtConfigurationPort1.Location = New System.Drawing.Point(207, 23)
        Me.mtxtConfigurationPort1.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.mtxtConfigurationPort1.Name = "mtxtConfigurationPort1"
        Me.mtxtConfigurationPort1.Size = New System.Drawing.Size(62, 20)
        Me.mtxtConfigurationPort1.TabIndex = 1
        Me.mtxtConfigurationPort1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mtxtConfigurationPort2
        '
        Me.mtxtConfigurationPort2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.mtxtConfigurationPort2.Location = New System.Drawing.Point(207, 49)
        Me.mtxtConfigurationPort2.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.mtxtConfigurationPort2.Name = "mtxtConfigurationPort2"
        Me.mtxtConfigurationPort2.Size = New System.Drawing.Size(62, 20)
        Me.mtxtConfigurationPort2.TabIndex = 3
        Me.mtxtConfigurationPort2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mtxtConfigurationPort3
        '
        Me.mtxtConfigurationPort3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.mtxtConfigurationPort3.Location = New System.Drawing.Point(207, 75)
        Me.mtxtConfigurationPort3.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.mtxtConfigurationPort3.Name = "mtxtConfigurationPort3"
        Me.mtxtConfigurationPort3.Size = New System.Drawing.Size(62, 20)
        Me.mtxtConfigurationPort3.TabIndex = 5
        Me.mtxtConfigurationPort3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mtxtConfigurationPort4
        '
        Me.mtxtConfigurationPort4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.mtxtConfigurationPort4.Location = New System.Drawing.Point(207, 101)
        Me.mtxtConfigurationPort4.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.mtxtConfigurationPort4.Name = "mtxtConfigurationPort4"
        Me.mtxtConfigurationPort4.Size = New System.Drawing.Size(62, 20)
        Me.mtxtConfigurationPort4.TabIndex = 7
        Me.mtxtConfigurationPort4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mtxtConfigurationPort5
        '
        Me.mtxtConfigurationPort5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.mtxtConfigurationPort5.Location = New System.Drawing.Point(207, 127)
        Me.mtxtConfigurationPort5.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.mtxtConfigurationPort5.Name = "mtxtConfigurationPort5"
        Me.mtxtConfigurationPort5.Size = New System.Drawing.Size(62, 20)
        Me.mtxtConfigurationPort5.TabIndex = 9
        Me.mtxtConfigurationPort5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TableLayoutPanel7.AutoSize = True
        Me.TableLayoutPanel7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel7.ColumnCount = 3
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.Controls.Add(Me.btnConfigurationRevert, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.btnConfigurationDefaults, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.btnConfigurationApply, 0, 0)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(4, 174)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(3, 18, 3, 3)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(270, 29)
        Me.TableLayoutPanel7.TabIndex = 1
        '
        'btnConfigurationRevert
        '
        Me.btnConfigurationRevert.Location = New System.Drawing.Point(111, 3)
        Me.btnConfigurationRevert.Margin = New System.Windows.Forms.Padding(30, 3, 3, 3)
        Me.btnConfigurationRevert.Name = "btnConfigurationRevert"
        Me.btnConfigurationRevert.Size = New System.Drawing.Size(75, 23)
        Me.btnConfigurationRevert.TabIndex = 1
        Me.btnConfigurationRevert.Text = "Revert"
        Me.btnConfigurationRevert.UseVisualStyleBackColor = False
        '
        'btnConfigurationDefaults
        '
        Me.btnConfigurationDefaults.Location = New System.Drawing.Point(192, 3)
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
        'dlgRemoteDeviceIP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Close_Button
        Me.ClientSize = New System.Drawing.Size(739, 315)
        Me.Controls.Add(Me.grpSettingsConfiguration)
        Me.Controls.Add(Me.grpSettingsCopy)
        Me.Controls.Add(Me.grpSettingsDevice)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgRemoteDeviceIP"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ethernet Settings"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpSettingsDevice.ResumeLayout(False)
        Me.grpSettingsDevice.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.tableEthernet.ResumeLayout(False)
        Me.tableEthernet.PerformLayout()
        CType(Me.mtxtDevicePort1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mtxtDevicePort2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mtxtDevicePort3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mtxtDevicePort4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mtxtDevicePort5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.grpSettingsCopy.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.grpSettingsConfiguration.ResumeLayout(False)
        Me.grpSettingsConfiguration.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.mtxtConfigurationPort1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mtxtConfigurationPort2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mtxtConfigurationPort3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mtxtConfigurationPort4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mtxtConfigurationPort5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Close_Button As System.Windows.Forms.Button
    Friend WithEvents iptxtDeviceEth1 As ipTextbox.ipTextBox
    Friend WithEvents grpSettingsDevice As System.Windows.Forms.GroupBox
    Friend WithEvents iptxtDeviceEth2 As ipTextbox.ipTextBox
    Friend WithEvents lblEth4 As System.Windows.Forms.Label
    Friend WithEvents iptxtDeviceEth4 As ipTextbox.ipTextBox
    Friend WithEvents lblEth3 As System.Windows.Forms.Label
    Friend WithEvents iptxtDeviceEth3 As ipTextbox.ipTextBox
    Friend WithEvents lblEth5 As System.Windows.Forms.Label
    Friend WithEvents iptxtDeviceEth5 As ipTextbox.ipTextBox
    Friend WithEvents tableEthernet As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblEth1 As System.Windows.Forms.Label
    Friend WithEvents lblEth2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mtxtDevicePort1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents mtxtDevicePort2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents mtxtDevicePort3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents mtxtDevicePort4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents mtxtDevicePort5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpSettingsCopy As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCopySettingsToConfiguration As System.Windows.Forms.Button
    Friend WithEvents btnCopySettingsToDevice As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnDeviceRevert As System.Windows.Forms.Button
    Friend WithEvents btnDeviceDefaults As System.Windows.Forms.Button
    Friend WithEvents btnDeviceApply As System.Windows.Forms.Button
    Friend WithEvents grpSettingsConfiguration As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents iptxtConfigurationEth5 As ipTextbox.ipTextBox
    Friend WithEvents iptxtConfigurationEth1 As ipTextbox.ipTextBox
    Friend WithEvents iptxtConfigurationEth4 As ipTextbox.ipTextBox
    Friend WithEvents iptxtConfigurationEth2 As ipTextbox.ipTextBox
    Friend WithEvents iptxtConfigurationEth3 As ipTextbox.ipTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents mtxtConfigurationPort1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents mtxtConfigurationPort2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents mtxtConfigurationPort3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents mtxtConfigurationPort4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents mtxtConfigurationPort5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnConfigurationRevert As System.Windows.Forms.Button
    Friend WithEvents btnConfigurationDefaults As System.Windows.Forms.Button
    Friend WithEvents btnConfigurationApply As System.Windows.Forms.Button
End Class
