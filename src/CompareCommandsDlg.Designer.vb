Imports System.Windows.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CompareCommandsDlg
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Close_Button = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkDriverDevice = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkConfigurationDevice = New System.Windows.Forms.Label
        Me.chkConfigurationDriver = New System.Windows.Forms.Label
        Me.rchConfiguration = New System.Windows.Forms.RichTextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rbnString = New System.Windows.Forms.RadioButton
        Me.rbnDecimal = New System.Windows.Forms.RadioButton
        Me.rbnHex = New System.Windows.Forms.RadioButton
        Me.rchDriver = New System.Windows.Forms.RichTextBox
        Me.rchDevice = New System.Windows.Forms.RichTextBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.Close_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(370, 612)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(73, 29)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Close_Button
        '
        Me.Close_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Close_Button.Location = New System.Drawing.Point(3, 3)
        Me.Close_Button.Name = "Close_Button"
        Me.Close_Button.Size = New System.Drawing.Size(67, 23)
        Me.Close_Button.TabIndex = 0
        Me.Close_Button.Text = "Close"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkDriverDevice)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.chkConfigurationDevice)
        Me.GroupBox1.Controls.Add(Me.chkConfigurationDriver)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(281, 95)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Compare results"
        '
        'chkDriverDevice
        '
        Me.chkDriverDevice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.chkDriverDevice.Location = New System.Drawing.Point(118, 66)
        Me.chkDriverDevice.Name = "chkDriverDevice"
        Me.chkDriverDevice.Size = New System.Drawing.Size(140, 15)
        Me.chkDriverDevice.TabIndex = 10
        Me.chkDriverDevice.Text = "Driver-Device"
        Me.chkDriverDevice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 67)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Driver : Device"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Configuration : Device"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Configuration : Driver"
        '
        'chkConfigurationDevice
        '
        Me.chkConfigurationDevice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.chkConfigurationDevice.Location = New System.Drawing.Point(118, 43)
        Me.chkConfigurationDevice.Name = "chkConfigurationDevice"
        Me.chkConfigurationDevice.Size = New System.Drawing.Size(140, 15)
        Me.chkConfigurationDevice.TabIndex = 9
        Me.chkConfigurationDevice.Text = "Configuration-Device"
        Me.chkConfigurationDevice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkConfigurationDriver
        '
        Me.chkConfigurationDriver.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.chkConfigurationDriver.Location = New System.Drawing.Point(118, 21)
        Me.chkConfigurationDriver.Name = "chkConfigurationDriver"
        Me.chkConfigurationDriver.Size = New System.Drawing.Size(140, 15)
        Me.chkConfigurationDriver.TabIndex = 8
        Me.chkConfigurationDriver.Text = "Configuration-Driver"
        Me.chkConfigurationDriver.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rchConfiguration
        '
        Me.rchConfiguration.BackColor = System.Drawing.Color.Beige
        Me.rchConfiguration.ForeColor = System.Drawing.Color.Blue
        Me.rchConfiguration.Location = New System.Drawing.Point(3, 29)
        Me.rchConfiguration.Name = "rchConfiguration"
        Me.rchConfiguration.ReadOnly = True
        Me.rchConfiguration.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedHorizontal
        Me.rchConfiguration.Size = New System.Drawing.Size(406, 40)
        Me.rchConfiguration.TabIndex = 5
        Me.rchConfiguration.TabStop = False
        Me.rchConfiguration.Text = ""
        Me.rchConfiguration.WordWrap = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbnString)
        Me.GroupBox2.Controls.Add(Me.rbnDecimal)
        Me.GroupBox2.Controls.Add(Me.rbnHex)
        Me.GroupBox2.Location = New System.Drawing.Point(294, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(130, 94)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Display commands as "
        '
        'rbnString
        '
        Me.rbnString.AutoSize = True
        Me.rbnString.Location = New System.Drawing.Point(6, 66)
        Me.rbnString.Name = "rbnString"
        Me.rbnString.Size = New System.Drawing.Size(52, 17)
        Me.rbnString.TabIndex = 2
        Me.rbnString.Text = "String"
        Me.rbnString.UseVisualStyleBackColor = True
        '
        'rbnDecimal
        '
        Me.rbnDecimal.AutoSize = True
        Me.rbnDecimal.Location = New System.Drawing.Point(6, 43)
        Me.rbnDecimal.Name = "rbnDecimal"
        Me.rbnDecimal.Size = New System.Drawing.Size(63, 17)
        Me.rbnDecimal.TabIndex = 1
        Me.rbnDecimal.Text = "Decimal"
        Me.rbnDecimal.UseVisualStyleBackColor = True
        '
        'rbnHex
        '
        Me.rbnHex.AutoSize = True
        Me.rbnHex.Checked = True
        Me.rbnHex.Location = New System.Drawing.Point(6, 20)
        Me.rbnHex.Name = "rbnHex"
        Me.rbnHex.Size = New System.Drawing.Size(44, 17)
        Me.rbnHex.TabIndex = 0
        Me.rbnHex.TabStop = True
        Me.rbnHex.Text = "Hex"
        Me.rbnHex.UseVisualStyleBackColor = True
        '
        'rchDriver
        '
        Me.rchDriver.BackColor = System.Drawing.Color.Beige
        Me.rchDriver.ForeColor = System.Drawing.Color.Blue
        Me.rchDriver.Location = New System.Drawing.Point(3, 129)
        Me.rchDriver.Name = "rchDriver"
        Me.rchDriver.ReadOnly = True
        Me.rchDriver.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedHorizontal
        Me.rchDriver.Size = New System.Drawing.Size(406, 40)
        Me.rchDriver.TabIndex = 5
        Me.rchDriver.TabStop = False
        Me.rchDriver.Text = ""
        Me.rchDriver.WordWrap = False
        '
        'rchDevice
        '
        Me.rchDevice.BackColor = System.Drawing.Color.Beige
        Me.rchDevice.ForeColor = System.Drawing.Color.Blue
        Me.rchDevice.Location = New System.Drawing.Point(3, 216)
        Me.rchDevice.Name = "rchDevice"
        Me.rchDevice.ReadOnly = True
        Me.rchDevice.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedHorizontal
        Me.rchDevice.Size = New System.Drawing.Size(406, 40)
        Me.rchDevice.TabIndex = 5
        Me.rchDevice.TabStop = False
        Me.rchDevice.Text = ""
        Me.rchDevice.WordWrap = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.Controls.Add(Me.rchConfiguration, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.rchDriver, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.rchDevice, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 7)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(6, 19)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 9
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(412, 259)
        Me.TableLayoutPanel2.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Configuration Command"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 15, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(99, 28)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Driver Command"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 172)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(0, 15, 0, 0)
        Me.Label3.Size = New System.Drawing.Size(105, 28)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Device Command"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(272, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "(The command string that will be assigned to the device)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(340, 26)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "(The command string as it appears in the corresponding driver," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "by the conf" & _
            "iguration settings of vendor, device, revision and command)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 200)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(236, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "(The command string as it appears in the device)"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox3, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(433, 410)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.AutoSize = True
        Me.GroupBox3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(424, 297)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Commands"
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Location = New System.Drawing.Point(3, 306)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(427, 101)
        Me.Panel1.TabIndex = 9
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.HorizontalScrollbar = True
        Me.ListBox1.ItemHeight = 16
        Me.ListBox1.Location = New System.Drawing.Point(12, 428)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(428, 84)
        Me.ListBox1.TabIndex = 2
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Location = New System.Drawing.Point(12, 515)
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(428, 28)
        Me.HScrollBar1.TabIndex = 3
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(15, 556)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 4
        '
        'CompareCommandsDlg
        '
        Me.AcceptButton = Me.Close_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(455, 653)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.HScrollBar1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CompareCommandsDlg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Compare Commands"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Close_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rchConfiguration As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbnString As System.Windows.Forms.RadioButton
    Friend WithEvents rbnDecimal As System.Windows.Forms.RadioButton
    Friend WithEvents rbnHex As System.Windows.Forms.RadioButton
    Friend WithEvents rchDriver As System.Windows.Forms.RichTextBox
    Friend WithEvents rchDevice As System.Windows.Forms.RichTextBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkConfigurationDriver As System.Windows.Forms.Label
    Friend WithEvents chkDriverDevice As System.Windows.Forms.Label
    Friend WithEvents chkConfigurationDevice As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

End Class
