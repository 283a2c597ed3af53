<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgDeviceIP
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
        Me.lblIp = New System.Windows.Forms.Label
        Me.lblPort = New System.Windows.Forms.Label
        Me.lblMask = New System.Windows.Forms.Label
        Me.lblGateway = New System.Windows.Forms.Label
        Me.btnSet = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblMAC = New System.Windows.Forms.Label
        Me.ipboxIP = New ipTextbox.ipTextBox
        Me.ipboxMask = New ipTextbox.ipTextBox
        Me.ipboxGateway = New ipTextbox.ipTextBox
        Me.txtMAC = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.txtPort = New System.Windows.Forms.TextBox
        Me.txtFirmwareVersion = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblFirmware = New System.Windows.Forms.Label
        Me.grpEthernet = New System.Windows.Forms.GroupBox
        Me.tableEthernet = New System.Windows.Forms.TableLayoutPanel
        Me.lblEth2 = New System.Windows.Forms.Label
        Me.lblEth3 = New System.Windows.Forms.Label
        Me.lblEth4 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkButtonMacroOverride = New System.Windows.Forms.CheckBox
        Me.chkIRLearning = New System.Windows.Forms.CheckBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tableEthernet.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblIp
        '
        Me.lblIp.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblIp.AutoSize = True
        Me.lblIp.Location = New System.Drawing.Point(19, 7)
        Me.lblIp.Name = "lblIp"
        Me.lblIp.Size = New System.Drawing.Size(17, 13)
        Me.lblIp.TabIndex = 0
        Me.lblIp.Text = "IP"
        '
        'lblPort
        '
        Me.lblPort.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblPort.AutoSize = True
        Me.lblPort.Location = New System.Drawing.Point(14, 85)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(26, 13)
        Me.lblPort.TabIndex = 0
        Me.lblPort.Text = "Port"
        '
        'lblMask
        '
        Me.lblMask.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblMask.AutoSize = True
        Me.lblMask.Location = New System.Drawing.Point(11, 112)
        Me.lblMask.Name = "lblMask"
        Me.lblMask.Size = New System.Drawing.Size(33, 13)
        Me.lblMask.TabIndex = 0
        Me.lblMask.Text = "Mask"
        '
        'lblGateway
        '
        Me.lblGateway.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblGateway.AutoSize = True
        Me.lblGateway.Location = New System.Drawing.Point(3, 139)
        Me.lblGateway.Name = "lblGateway"
        Me.lblGateway.Size = New System.Drawing.Size(49, 13)
        Me.lblGateway.TabIndex = 0
        Me.lblGateway.Text = "Gateway"
        '
        'btnSet
        '
        Me.btnSet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSet.Location = New System.Drawing.Point(3, 3)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(67, 23)
        Me.btnSet.TabIndex = 0
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnClose.Location = New System.Drawing.Point(76, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(67, 23)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblMAC
        '
        Me.lblMAC.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblMAC.AutoSize = True
        Me.lblMAC.Location = New System.Drawing.Point(12, 165)
        Me.lblMAC.Name = "lblMAC"
        Me.lblMAC.Size = New System.Drawing.Size(30, 13)
        Me.lblMAC.TabIndex = 0
        Me.lblMAC.Text = "MAC"
        '
        'ipboxIP
        '
        Me.ipboxIP.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ipboxIP.BackColor = System.Drawing.SystemColors.Window
        Me.ipboxIP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ipboxIP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ipboxIP.IPaddress = "0.0.0.0"
        Me.ipboxIP.Location = New System.Drawing.Point(58, 3)
        Me.ipboxIP.Name = "ipboxIP"
        Me.ipboxIP.rangeAEnabled = True
        Me.ipboxIP.rangeAMaximun = 255
        Me.ipboxIP.rangeAMininum = 0
        Me.ipboxIP.RangeAValue = 0
        Me.ipboxIP.rangeBEnabled = True
        Me.ipboxIP.rangeBMaximun = 255
        Me.ipboxIP.rangeBMininum = 0
        Me.ipboxIP.RangeBValue = 0
        Me.ipboxIP.rangeCEnabled = True
        Me.ipboxIP.rangeCMaximun = 255
        Me.ipboxIP.rangeCMininum = 0
        Me.ipboxIP.RangeCValue = 0
        Me.ipboxIP.rangeDEnabled = True
        Me.ipboxIP.rangeDMaximun = 255
        Me.ipboxIP.rangeDMininum = 0
        Me.ipboxIP.RangeDValue = 0
        Me.ipboxIP.Size = New System.Drawing.Size(120, 21)
        Me.ipboxIP.TabIndex = 2
        '
        'ipboxMask
        '
        Me.ipboxMask.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ipboxMask.BackColor = System.Drawing.SystemColors.Window
        Me.ipboxMask.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ipboxMask.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ipboxMask.IPaddress = "0.0.0.0"
        Me.ipboxMask.Location = New System.Drawing.Point(58, 108)
        Me.ipboxMask.Name = "ipboxMask"
        Me.ipboxMask.rangeAEnabled = True
        Me.ipboxMask.rangeAMaximun = 255
        Me.ipboxMask.rangeAMininum = 0
        Me.ipboxMask.RangeAValue = 0
        Me.ipboxMask.rangeBEnabled = True
        Me.ipboxMask.rangeBMaximun = 255
        Me.ipboxMask.rangeBMininum = 0
        Me.ipboxMask.RangeBValue = 0
        Me.ipboxMask.rangeCEnabled = True
        Me.ipboxMask.rangeCMaximun = 255
        Me.ipboxMask.rangeCMininum = 0
        Me.ipboxMask.RangeCValue = 0
        Me.ipboxMask.rangeDEnabled = True
        Me.ipboxMask.rangeDMaximun = 255
        Me.ipboxMask.rangeDMininum = 0
        Me.ipboxMask.RangeDValue = 0
        Me.ipboxMask.Size = New System.Drawing.Size(120, 21)
        Me.ipboxMask.TabIndex = 6
        '
        'ipboxGateway
        '
        Me.ipboxGateway.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ipboxGateway.BackColor = System.Drawing.SystemColors.Window
        Me.ipboxGateway.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ipboxGateway.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ipboxGateway.IPaddress = "0.0.0.0"
        Me.ipboxGateway.Location = New System.Drawing.Point(58, 135)
        Me.ipboxGateway.Name = "ipboxGateway"
        Me.ipboxGateway.rangeAEnabled = True
        Me.ipboxGateway.rangeAMaximun = 255
        Me.ipboxGateway.rangeAMininum = 0
        Me.ipboxGateway.RangeAValue = 0
        Me.ipboxGateway.rangeBEnabled = True
        Me.ipboxGateway.rangeBMaximun = 255
        Me.ipboxGateway.rangeBMininum = 0
        Me.ipboxGateway.RangeBValue = 0
        Me.ipboxGateway.rangeCEnabled = True
        Me.ipboxGateway.rangeCMaximun = 255
        Me.ipboxGateway.rangeCMininum = 0
        Me.ipboxGateway.RangeCValue = 0
        Me.ipboxGateway.rangeDEnabled = True
        Me.ipboxGateway.rangeDMaximun = 255
        Me.ipboxGateway.rangeDMininum = 0
        Me.ipboxGateway.RangeDValue = 0
        Me.ipboxGateway.Size = New System.Drawing.Size(120, 21)
        Me.ipboxGateway.TabIndex = 7
        '
        'txtMAC
        '
        Me.txtMAC.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtMAC.Enabled = False
        Me.txtMAC.Location = New System.Drawing.Point(58, 162)
        Me.txtMAC.Name = "txtMAC"
        Me.txtMAC.Size = New System.Drawing.Size(120, 20)
        Me.txtMAC.TabIndex = 8
        Me.txtMAC.TabStop = False
        Me.txtMAC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPort, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ipboxIP, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtFirmwareVersion, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtMAC, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblIp, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ipboxGateway, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMAC, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.ipboxMask, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblGateway, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPort, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMask, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblName, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtName, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblFirmware, 0, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 19)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(181, 185)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'txtPort
        '
        Me.txtPort.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPort.Location = New System.Drawing.Point(58, 82)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.ReadOnly = True
        Me.txtPort.Size = New System.Drawing.Size(120, 20)
        Me.txtPort.TabIndex = 5
        Me.txtPort.TabStop = False
        Me.txtPort.Text = "2243"
        Me.txtPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFirmwareVersion
        '
        Me.txtFirmwareVersion.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtFirmwareVersion.Location = New System.Drawing.Point(58, 56)
        Me.txtFirmwareVersion.Name = "txtFirmwareVersion"
        Me.txtFirmwareVersion.ReadOnly = True
        Me.txtFirmwareVersion.Size = New System.Drawing.Size(120, 20)
        Me.txtFirmwareVersion.TabIndex = 4
        Me.txtFirmwareVersion.TabStop = False
        Me.txtFirmwareVersion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblName
        '
        Me.lblName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(10, 33)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(35, 13)
        Me.lblName.TabIndex = 6
        Me.lblName.Text = "Name"
        '
        'txtName
        '
        Me.txtName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtName.Location = New System.Drawing.Point(58, 30)
        Me.txtName.MaxLength = 20
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(120, 20)
        Me.txtName.TabIndex = 3
        Me.txtName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFirmware
        '
        Me.lblFirmware.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblFirmware.AutoSize = True
        Me.lblFirmware.Location = New System.Drawing.Point(3, 59)
        Me.lblFirmware.Name = "lblFirmware"
        Me.lblFirmware.Size = New System.Drawing.Size(49, 13)
        Me.lblFirmware.TabIndex = 0
        Me.lblFirmware.Text = "Firmware"
        '
        'grpEthernet
        '
        Me.grpEthernet.Location = New System.Drawing.Point(0, 0)
        Me.grpEthernet.Name = "grpEthernet"
        Me.grpEthernet.Size = New System.Drawing.Size(200, 100)
        Me.grpEthernet.TabIndex = 0
        Me.grpEthernet.TabStop = False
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
        Me.tableEthernet.Location = New System.Drawing.Point(0, 0)
        Me.tableEthernet.Name = "tableEthernet"
        Me.tableEthernet.RowCount = 4
        Me.tableEthernet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tableEthernet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tableEthernet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tableEthernet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tableEthernet.Size = New System.Drawing.Size(200, 100)
        Me.tableEthernet.TabIndex = 0
        '
        'lblEth2
        '
        Me.lblEth2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblEth2.AutoSize = True
        Me.lblEth2.Location = New System.Drawing.Point(3, 40)
        Me.lblEth2.Name = "lblEth2"
        Me.lblEth2.Size = New System.Drawing.Size(44, 20)
        Me.lblEth2.TabIndex = 10
        Me.lblEth2.Text = "Ethernet 2"
        '
        'lblEth3
        '
        Me.lblEth3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblEth3.AutoSize = True
        Me.lblEth3.Location = New System.Drawing.Point(3, 67)
        Me.lblEth3.Name = "lblEth3"
        Me.lblEth3.Size = New System.Drawing.Size(44, 26)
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.chkButtonMacroOverride)
        Me.GroupBox1.Controls.Add(Me.chkIRLearning)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(298, 378)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(23, 294)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(264, 65)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "When checked, pressing a button while a macro is run" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "cancels the macro and executes the pre" & _
            "ssed button's" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "macro instead." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Uncheck to prevent a" & _
            " button press from cancelling a" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "running macro."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(23, 239)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(272, 26)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "When checked, IR learning key combination is enabled." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Uncheck to disable IR learning key combi" & _
            "nation."
        '
        'chkButtonMacroOverride
        '
        Me.chkButtonMacroOverride.AutoSize = True
        Me.chkButtonMacroOverride.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkButtonMacroOverride.Location = New System.Drawing.Point(6, 274)
        Me.chkButtonMacroOverride.Name = "chkButtonMacroOverride"
        Me.chkButtonMacroOverride.Size = New System.Drawing.Size(154, 17)
        Me.chkButtonMacroOverride.TabIndex = 8
        Me.chkButtonMacroOverride.Text = "Button Macro Override"
        Me.chkButtonMacroOverride.UseVisualStyleBackColor = True
        '
        'chkIRLearning
        '
        Me.chkIRLearning.AutoSize = True
        Me.chkIRLearning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkIRLearning.Location = New System.Drawing.Point(6, 219)
        Me.chkIRLearning.Name = "chkIRLearning"
        Me.chkIRLearning.Size = New System.Drawing.Size(142, 17)
        Me.chkIRLearning.TabIndex = 8
        Me.chkIRLearning.Text = "IR Learning Enabled"
        Me.chkIRLearning.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSet, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(167, 405)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel2.TabIndex = 9
        '
        'dlgDeviceIP
        '
        Me.AcceptButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(325, 446)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgDeviceIP"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Device Properties"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tableEthernet.ResumeLayout(False)
        Me.tableEthernet.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblIp As System.Windows.Forms.Label
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents lblMask As System.Windows.Forms.Label
    Friend WithEvents lblGateway As System.Windows.Forms.Label
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblMAC As System.Windows.Forms.Label
    Friend WithEvents ipboxIP As ipTextbox.ipTextBox
    Friend WithEvents ipboxMask As ipTextbox.ipTextBox
    Friend WithEvents ipboxGateway As ipTextbox.ipTextBox
    Friend WithEvents txtMAC As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grpEthernet As System.Windows.Forms.GroupBox
    Friend WithEvents tableEthernet As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblEth2 As System.Windows.Forms.Label
    Friend WithEvents lblEth3 As System.Windows.Forms.Label
    Friend WithEvents lblEth4 As System.Windows.Forms.Label
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblFirmware As System.Windows.Forms.Label
    Friend WithEvents txtFirmwareVersion As System.Windows.Forms.TextBox
    Friend WithEvents chkIRLearning As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkButtonMacroOverride As System.Windows.Forms.CheckBox
End Class
