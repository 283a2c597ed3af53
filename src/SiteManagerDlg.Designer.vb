<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SiteManagerDlg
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
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Test Child 1")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Test Device 1", New System.Windows.Forms.TreeNode() {TreeNode1})
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Test Child 2")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Test Child 3")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Test Device 2", New System.Windows.Forms.TreeNode() {TreeNode3, TreeNode4})
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Test Device 3")
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.tblFunctionButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.btnIdentify = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDeviceType = New System.Windows.Forms.TextBox()
        Me.txtDeviceMAC = New System.Windows.Forms.TextBox()
        Me.txtDeviceIP = New System.Windows.Forms.TextBox()
        Me.txtDeviceFirmwareVersion = New System.Windows.Forms.TextBox()
        Me.txtDeviceName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tmrDiscoverDevicesOld = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtTimeout = New System.Windows.Forms.TextBox()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.SiteTreeView = New System.Windows.Forms.TreeView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnRefreshDisplayStatus = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblDisplayCurrentInput = New System.Windows.Forms.Label()
        Me.lblDisplayLampLife = New System.Windows.Forms.Label()
        Me.lblDisplayPower = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlDeviceKeyboard = New System.Windows.Forms.Panel()
        Me.tipDeviceButtonLabel = New System.Windows.Forms.ToolTip(Me.components)
        Me.tblDeviceArea = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tblFunctionButtons.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tblDeviceArea.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(681, 534)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'tblFunctionButtons
        '
        Me.tblFunctionButtons.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tblFunctionButtons.AutoSize = True
        Me.tblFunctionButtons.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tblFunctionButtons.ColumnCount = 2
        Me.tblFunctionButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblFunctionButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblFunctionButtons.Controls.Add(Me.btnIdentify, 1, 0)
        Me.tblFunctionButtons.Controls.Add(Me.btnRefresh, 0, 0)
        Me.tblFunctionButtons.Location = New System.Drawing.Point(12, 534)
        Me.tblFunctionButtons.Name = "tblFunctionButtons"
        Me.tblFunctionButtons.RowCount = 1
        Me.tblFunctionButtons.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblFunctionButtons.Size = New System.Drawing.Size(146, 29)
        Me.tblFunctionButtons.TabIndex = 6
        '
        'btnIdentify
        '
        Me.btnIdentify.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnIdentify.Location = New System.Drawing.Point(76, 3)
        Me.btnIdentify.Name = "btnIdentify"
        Me.btnIdentify.Size = New System.Drawing.Size(67, 23)
        Me.btnIdentify.TabIndex = 1
        Me.btnIdentify.Text = "Identify"
        Me.btnIdentify.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRefresh.Location = New System.Drawing.Point(3, 3)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(67, 23)
        Me.btnRefresh.TabIndex = 0
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtDeviceType)
        Me.GroupBox1.Controls.Add(Me.txtDeviceMAC)
        Me.GroupBox1.Controls.Add(Me.txtDeviceIP)
        Me.GroupBox1.Controls.Add(Me.txtDeviceFirmwareVersion)
        Me.GroupBox1.Controls.Add(Me.txtDeviceName)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(478, 106)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Selected device"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(351, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Firmware Version"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(100, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Name"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(268, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Type"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(359, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(71, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "MAC Address"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(254, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "IP Address"
        '
        'txtDeviceType
        '
        Me.txtDeviceType.Location = New System.Drawing.Point(231, 33)
        Me.txtDeviceType.MaxLength = 20
        Me.txtDeviceType.Name = "txtDeviceType"
        Me.txtDeviceType.ReadOnly = True
        Me.txtDeviceType.Size = New System.Drawing.Size(105, 20)
        Me.txtDeviceType.TabIndex = 1
        Me.txtDeviceType.TabStop = False
        Me.txtDeviceType.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDeviceMAC
        '
        Me.txtDeviceMAC.Location = New System.Drawing.Point(342, 74)
        Me.txtDeviceMAC.MaxLength = 20
        Me.txtDeviceMAC.Name = "txtDeviceMAC"
        Me.txtDeviceMAC.ReadOnly = True
        Me.txtDeviceMAC.Size = New System.Drawing.Size(105, 20)
        Me.txtDeviceMAC.TabIndex = 1
        Me.txtDeviceMAC.TabStop = False
        Me.txtDeviceMAC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDeviceIP
        '
        Me.txtDeviceIP.Location = New System.Drawing.Point(231, 74)
        Me.txtDeviceIP.MaxLength = 20
        Me.txtDeviceIP.Name = "txtDeviceIP"
        Me.txtDeviceIP.ReadOnly = True
        Me.txtDeviceIP.Size = New System.Drawing.Size(105, 20)
        Me.txtDeviceIP.TabIndex = 1
        Me.txtDeviceIP.TabStop = False
        Me.txtDeviceIP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDeviceFirmwareVersion
        '
        Me.txtDeviceFirmwareVersion.Location = New System.Drawing.Point(342, 33)
        Me.txtDeviceFirmwareVersion.MaxLength = 20
        Me.txtDeviceFirmwareVersion.Name = "txtDeviceFirmwareVersion"
        Me.txtDeviceFirmwareVersion.ReadOnly = True
        Me.txtDeviceFirmwareVersion.Size = New System.Drawing.Size(105, 20)
        Me.txtDeviceFirmwareVersion.TabIndex = 1
        Me.txtDeviceFirmwareVersion.TabStop = False
        Me.txtDeviceFirmwareVersion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDeviceName
        '
        Me.txtDeviceName.Location = New System.Drawing.Point(9, 33)
        Me.txtDeviceName.MaxLength = 20
        Me.txtDeviceName.Name = "txtDeviceName"
        Me.txtDeviceName.ReadOnly = True
        Me.txtDeviceName.Size = New System.Drawing.Size(216, 20)
        Me.txtDeviceName.TabIndex = 1
        Me.txtDeviceName.TabStop = False
        Me.txtDeviceName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(117, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "seconds"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Max. timeout"
        '
        'tmrDiscoverDevicesOld
        '
        Me.tmrDiscoverDevicesOld.Interval = 50
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtTimeout, 1, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(12, 505)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(167, 26)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'txtTimeout
        '
        Me.txtTimeout.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtTimeout.Location = New System.Drawing.Point(76, 3)
        Me.txtTimeout.MaxLength = 2
        Me.txtTimeout.Name = "txtTimeout"
        Me.txtTimeout.Size = New System.Drawing.Size(35, 20)
        Me.txtTimeout.TabIndex = 0
        Me.txtTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblHeader
        '
        Me.lblHeader.AutoSize = True
        Me.lblHeader.Location = New System.Drawing.Point(6, 9)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(10, 13)
        Me.lblHeader.TabIndex = 0
        Me.lblHeader.Text = "."
        '
        'SiteTreeView
        '
        Me.SiteTreeView.AllowDrop = True
        Me.SiteTreeView.HideSelection = False
        Me.SiteTreeView.Location = New System.Drawing.Point(3, 25)
        Me.SiteTreeView.Name = "SiteTreeView"
        TreeNode1.Name = "Node3"
        TreeNode1.Text = "Test Child 1"
        TreeNode2.Name = "Node0"
        TreeNode2.Text = "Test Device 1"
        TreeNode3.Name = "Node4"
        TreeNode3.Text = "Test Child 2"
        TreeNode4.Name = "Node5"
        TreeNode4.Text = "Test Child 3"
        TreeNode5.Name = "Node1"
        TreeNode5.Text = "Test Device 2"
        TreeNode6.Name = "Node2"
        TreeNode6.Text = "Test Device 3"
        Me.SiteTreeView.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode2, TreeNode5, TreeNode6})
        Me.SiteTreeView.ShowRootLines = False
        Me.SiteTreeView.Size = New System.Drawing.Size(286, 409)
        Me.SiteTreeView.TabIndex = 8
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnRefreshDisplayStatus)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.lblDisplayCurrentInput)
        Me.GroupBox2.Controls.Add(Me.lblDisplayLampLife)
        Me.GroupBox2.Controls.Add(Me.lblDisplayPower)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Location = New System.Drawing.Point(185, 505)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(209, 138)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Display"
        Me.GroupBox2.Visible = False
        '
        'btnRefreshDisplayStatus
        '
        Me.btnRefreshDisplayStatus.Location = New System.Drawing.Point(113, 107)
        Me.btnRefreshDisplayStatus.Name = "btnRefreshDisplayStatus"
        Me.btnRefreshDisplayStatus.Size = New System.Drawing.Size(75, 23)
        Me.btnRefreshDisplayStatus.TabIndex = 1
        Me.btnRefreshDisplayStatus.Text = "Refresh"
        Me.btnRefreshDisplayStatus.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(9, 79)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Current Input"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 51)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Lamp Life"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDisplayCurrentInput
        '
        Me.lblDisplayCurrentInput.BackColor = System.Drawing.Color.Green
        Me.lblDisplayCurrentInput.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDisplayCurrentInput.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblDisplayCurrentInput.ForeColor = System.Drawing.Color.White
        Me.lblDisplayCurrentInput.Location = New System.Drawing.Point(105, 76)
        Me.lblDisplayCurrentInput.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.lblDisplayCurrentInput.Name = "lblDisplayCurrentInput"
        Me.lblDisplayCurrentInput.Size = New System.Drawing.Size(90, 18)
        Me.lblDisplayCurrentInput.TabIndex = 0
        Me.lblDisplayCurrentInput.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDisplayLampLife
        '
        Me.lblDisplayLampLife.BackColor = System.Drawing.Color.Green
        Me.lblDisplayLampLife.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDisplayLampLife.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblDisplayLampLife.ForeColor = System.Drawing.Color.White
        Me.lblDisplayLampLife.Location = New System.Drawing.Point(105, 48)
        Me.lblDisplayLampLife.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.lblDisplayLampLife.Name = "lblDisplayLampLife"
        Me.lblDisplayLampLife.Size = New System.Drawing.Size(90, 18)
        Me.lblDisplayLampLife.TabIndex = 0
        Me.lblDisplayLampLife.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDisplayPower
        '
        Me.lblDisplayPower.BackColor = System.Drawing.Color.Green
        Me.lblDisplayPower.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDisplayPower.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblDisplayPower.ForeColor = System.Drawing.Color.White
        Me.lblDisplayPower.Location = New System.Drawing.Point(105, 20)
        Me.lblDisplayPower.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.lblDisplayPower.Name = "lblDisplayPower"
        Me.lblDisplayPower.Size = New System.Drawing.Size(90, 18)
        Me.lblDisplayPower.TabIndex = 0
        Me.lblDisplayPower.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Power"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlDeviceKeyboard
        '
        Me.pnlDeviceKeyboard.BackColor = System.Drawing.Color.DimGray
        Me.pnlDeviceKeyboard.Location = New System.Drawing.Point(3, 3)
        Me.pnlDeviceKeyboard.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlDeviceKeyboard.Name = "pnlDeviceKeyboard"
        Me.pnlDeviceKeyboard.Size = New System.Drawing.Size(50, 50)
        Me.pnlDeviceKeyboard.TabIndex = 4
        '
        'tipDeviceButtonLabel
        '
        Me.tipDeviceButtonLabel.Active = False
        Me.tipDeviceButtonLabel.AutomaticDelay = 0
        '
        'tblDeviceArea
        '
        Me.tblDeviceArea.BackColor = System.Drawing.Color.Silver
        Me.tblDeviceArea.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tblDeviceArea.ColumnCount = 1
        Me.tblDeviceArea.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblDeviceArea.Controls.Add(Me.TableLayoutPanel4, 0, 0)
        Me.tblDeviceArea.Location = New System.Drawing.Point(3, 121)
        Me.tblDeviceArea.Name = "tblDeviceArea"
        Me.tblDeviceArea.RowCount = 1
        Me.tblDeviceArea.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblDeviceArea.Size = New System.Drawing.Size(478, 313)
        Me.tblDeviceArea.TabIndex = 11
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.OutsetDouble
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.pnlDeviceKeyboard, 0, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(211, 128)
        Me.TableLayoutPanel4.MinimumSize = New System.Drawing.Size(20, 20)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(56, 56)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(839, 24)
        Me.MenuStrip1.TabIndex = 12
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 27)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblHeader)
        Me.SplitContainer1.Panel1.Controls.Add(Me.SiteTreeView)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tblDeviceArea)
        Me.SplitContainer1.Size = New System.Drawing.Size(815, 459)
        Me.SplitContainer1.SplitterDistance = 300
        Me.SplitContainer1.TabIndex = 13
        '
        'SiteManagerDlg
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(839, 575)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.tblFunctionButtons)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "SiteManagerDlg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Site Manager"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tblFunctionButtons.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tblDeviceArea.ResumeLayout(False)
        Me.tblDeviceArea.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents tblFunctionButtons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnIdentify As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDeviceType As System.Windows.Forms.TextBox
    Friend WithEvents txtDeviceIP As System.Windows.Forms.TextBox
    Friend WithEvents txtDeviceFirmwareVersion As System.Windows.Forms.TextBox
    Friend WithEvents txtDeviceName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tmrDiscoverDevicesOld As System.Windows.Forms.Timer
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtTimeout As System.Windows.Forms.TextBox
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents SiteTreeView As System.Windows.Forms.TreeView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblDisplayLampLife As System.Windows.Forms.Label
    Friend WithEvents lblDisplayPower As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDeviceMAC As System.Windows.Forms.TextBox
    Friend WithEvents pnlDeviceKeyboard As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblDisplayCurrentInput As System.Windows.Forms.Label
    Friend WithEvents btnRefreshDisplayStatus As System.Windows.Forms.Button
    Friend WithEvents tipDeviceButtonLabel As System.Windows.Forms.ToolTip
    Friend WithEvents tblDeviceArea As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer

End Class
