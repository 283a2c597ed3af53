<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class _Test2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(_Test2))
        Me.txtEncrypt = New System.Windows.Forms.TextBox()
        Me.txtDecrypt = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.btnEncrypt = New System.Windows.Forms.Button()
        Me.btnDecrypt = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtEncryptBytes = New System.Windows.Forms.TextBox()
        Me.txtDecryptBytes = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.tmrLock = New System.Windows.Forms.Timer(Me.components)
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ta = New System.Windows.Forms.TreeView()
        Me.btnRefreshTree = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AaaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JnghjToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.txtPrintData = New System.Windows.Forms.TextBox()
        Me.CommandBytesTextBox1 = New MeldaVia.CommandBytesTextBox()
        Me.GroupBox1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtEncrypt
        '
        Me.txtEncrypt.Location = New System.Drawing.Point(12, 12)
        Me.txtEncrypt.Multiline = True
        Me.txtEncrypt.Name = "txtEncrypt"
        Me.txtEncrypt.Size = New System.Drawing.Size(248, 234)
        Me.txtEncrypt.TabIndex = 0
        '
        'txtDecrypt
        '
        Me.txtDecrypt.Location = New System.Drawing.Point(266, 12)
        Me.txtDecrypt.Multiline = True
        Me.txtDecrypt.Name = "txtDecrypt"
        Me.txtDecrypt.Size = New System.Drawing.Size(248, 234)
        Me.txtDecrypt.TabIndex = 0
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(6, 19)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(100, 20)
        Me.txtPassword.TabIndex = 1
        '
        'btnEncrypt
        '
        Me.btnEncrypt.Location = New System.Drawing.Point(99, 314)
        Me.btnEncrypt.Name = "btnEncrypt"
        Me.btnEncrypt.Size = New System.Drawing.Size(75, 23)
        Me.btnEncrypt.TabIndex = 2
        Me.btnEncrypt.Text = "Encrypt"
        Me.btnEncrypt.UseVisualStyleBackColor = True
        '
        'btnDecrypt
        '
        Me.btnDecrypt.Location = New System.Drawing.Point(359, 314)
        Me.btnDecrypt.Name = "btnDecrypt"
        Me.btnDecrypt.Size = New System.Drawing.Size(75, 23)
        Me.btnDecrypt.TabIndex = 2
        Me.btnDecrypt.Text = "Decrypt"
        Me.btnDecrypt.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtPassword)
        Me.GroupBox1.Location = New System.Drawing.Point(207, 314)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(116, 50)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Password"
        '
        'txtEncryptBytes
        '
        Me.txtEncryptBytes.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtEncryptBytes.Location = New System.Drawing.Point(12, 252)
        Me.txtEncryptBytes.Multiline = True
        Me.txtEncryptBytes.Name = "txtEncryptBytes"
        Me.txtEncryptBytes.ReadOnly = True
        Me.txtEncryptBytes.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtEncryptBytes.Size = New System.Drawing.Size(248, 41)
        Me.txtEncryptBytes.TabIndex = 7
        Me.txtEncryptBytes.WordWrap = False
        '
        'txtDecryptBytes
        '
        Me.txtDecryptBytes.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtDecryptBytes.Location = New System.Drawing.Point(266, 252)
        Me.txtDecryptBytes.Multiline = True
        Me.txtDecryptBytes.Name = "txtDecryptBytes"
        Me.txtDecryptBytes.ReadOnly = True
        Me.txtDecryptBytes.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtDecryptBytes.Size = New System.Drawing.Size(248, 41)
        Me.txtDecryptBytes.TabIndex = 7
        Me.txtDecryptBytes.WordWrap = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(693, 530)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "temp. Lock Screen"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'tmrLock
        '
        Me.tmrLock.Enabled = True
        Me.tmrLock.Interval = 25
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(99, 343)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ta
        '
        Me.ta.Location = New System.Drawing.Point(539, 12)
        Me.ta.Name = "ta"
        Me.ta.Size = New System.Drawing.Size(229, 512)
        Me.ta.TabIndex = 13
        '
        'btnRefreshTree
        '
        Me.btnRefreshTree.ContextMenuStrip = Me.ContextMenuStrip1
        Me.btnRefreshTree.Location = New System.Drawing.Point(539, 530)
        Me.btnRefreshTree.Name = "btnRefreshTree"
        Me.btnRefreshTree.Size = New System.Drawing.Size(75, 23)
        Me.btnRefreshTree.TabIndex = 14
        Me.btnRefreshTree.Text = "Refresh Tree"
        Me.btnRefreshTree.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AaaToolStripMenuItem, Me.JnghjToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(99, 48)
        '
        'AaaToolStripMenuItem
        '
        Me.AaaToolStripMenuItem.Name = "AaaToolStripMenuItem"
        Me.AaaToolStripMenuItem.Size = New System.Drawing.Size(98, 22)
        Me.AaaToolStripMenuItem.Text = "aaa"
        '
        'JnghjToolStripMenuItem
        '
        Me.JnghjToolStripMenuItem.Name = "JnghjToolStripMenuItem"
        Me.JnghjToolStripMenuItem.Size = New System.Drawing.Size(98, 22)
        Me.JnghjToolStripMenuItem.Text = "jnghj"
        '
        'Button4
        '
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button4.Location = New System.Drawing.Point(169, 370)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(52, 52)
        Me.Button4.TabIndex = 15
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.BackgroundImage = CType(resources.GetObject("Button5.BackgroundImage"), System.Drawing.Image)
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button5.Location = New System.Drawing.Point(101, 380)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(23, 23)
        Me.Button5.TabIndex = 16
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(130, 380)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(23, 23)
        Me.Button6.TabIndex = 17
        Me.Button6.Text = "P"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(7, 372)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(90, 20)
        Me.DateTimePicker1.TabIndex = 18
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.Location = New System.Drawing.Point(267, 440)
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(247, 177)
        Me.PrintPreviewControl1.TabIndex = 20
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(266, 623)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(105, 23)
        Me.Button1.TabIndex = 21
        Me.Button1.Text = "Print Preview"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Enabled = False
        Me.Button7.Location = New System.Drawing.Point(403, 623)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(111, 23)
        Me.Button7.TabIndex = 22
        Me.Button7.Text = "Print Document"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'txtPrintData
        '
        Me.txtPrintData.Location = New System.Drawing.Point(12, 440)
        Me.txtPrintData.Multiline = True
        Me.txtPrintData.Name = "txtPrintData"
        Me.txtPrintData.Size = New System.Drawing.Size(248, 177)
        Me.txtPrintData.TabIndex = 23
        '
        'CommandBytesTextBox1
        '
        Me.CommandBytesTextBox1.CommandBytes = Nothing
        Me.CommandBytesTextBox1.DisplayFormat = MeldaVia.Globals.BytesDisplayFormats.BYTES_DISPLAY_HEX
        Me.CommandBytesTextBox1.Location = New System.Drawing.Point(539, 559)
        Me.CommandBytesTextBox1.Name = "CommandBytesTextBox1"
        Me.CommandBytesTextBox1.Size = New System.Drawing.Size(244, 75)
        Me.CommandBytesTextBox1.TabIndex = 19
        Me.CommandBytesTextBox1.Text = ""
        '
        '_Test2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(796, 669)
        Me.Controls.Add(Me.txtPrintData)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PrintPreviewControl1)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.CommandBytesTextBox1)
        Me.Controls.Add(Me.btnRefreshTree)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.ta)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.txtDecryptBytes)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.txtEncryptBytes)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnDecrypt)
        Me.Controls.Add(Me.btnEncrypt)
        Me.Controls.Add(Me.txtDecrypt)
        Me.Controls.Add(Me.txtEncrypt)
        Me.Name = "_Test2"
        Me.Text = "_Test2"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtEncrypt As System.Windows.Forms.TextBox
    Friend WithEvents txtDecrypt As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnEncrypt As System.Windows.Forms.Button
    Friend WithEvents btnDecrypt As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtEncryptBytes As System.Windows.Forms.TextBox
    Friend WithEvents txtDecryptBytes As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents tmrLock As System.Windows.Forms.Timer
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ta As System.Windows.Forms.TreeView
    Friend WithEvents btnRefreshTree As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CommandBytesTextBox1 As MeldaVia.CommandBytesTextBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AaaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JnghjToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents txtPrintData As System.Windows.Forms.TextBox
End Class
