<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdvancedDeviceDetailsDlg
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblMAC = New System.Windows.Forms.Label()
        Me.txtMAC = New System.Windows.Forms.TextBox()
        Me.lblMotherboard = New System.Windows.Forms.Label()
        Me.nudMotherboard = New System.Windows.Forms.NumericUpDown()
        Me.lblType = New System.Windows.Forms.Label()
        Me.nudType = New System.Windows.Forms.NumericUpDown()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        CType(Me.nudMotherboard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(12, 15)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Text = "Password:"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(100, 12)
        Me.txtPassword.MaxLength = 6
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(120, 20)
        Me.txtPassword.TabIndex = 0
        '
        'lblMAC
        '
        Me.lblMAC.AutoSize = True
        Me.lblMAC.Location = New System.Drawing.Point(12, 43)
        Me.lblMAC.Name = "lblMAC"
        Me.lblMAC.Text = "MAC address:"
        '
        'txtMAC
        '
        Me.txtMAC.Location = New System.Drawing.Point(100, 40)
        Me.txtMAC.Name = "txtMAC"
        Me.txtMAC.Size = New System.Drawing.Size(120, 20)
        Me.txtMAC.TabIndex = 1
        '
        'lblMotherboard
        '
        Me.lblMotherboard.AutoSize = True
        Me.lblMotherboard.Location = New System.Drawing.Point(12, 71)
        Me.lblMotherboard.Name = "lblMotherboard"
        Me.lblMotherboard.Text = "Motherboard:"
        '
        'nudMotherboard
        '
        Me.nudMotherboard.Location = New System.Drawing.Point(100, 68)
        Me.nudMotherboard.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudMotherboard.Name = "nudMotherboard"
        Me.nudMotherboard.Size = New System.Drawing.Size(60, 20)
        Me.nudMotherboard.TabIndex = 2
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(12, 99)
        Me.lblType.Name = "lblType"
        Me.lblType.Text = "Type:"
        '
        'nudType
        '
        Me.nudType.Location = New System.Drawing.Point(100, 96)
        Me.nudType.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudType.Name = "nudType"
        Me.nudType.Size = New System.Drawing.Size(60, 20)
        Me.nudType.TabIndex = 3
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(12, 130)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(67, 23)
        Me.btnSet.TabIndex = 4
        Me.btnSet.Text = "Set"
        '
        'OK_Button
        '
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(153, 130)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 5
        Me.OK_Button.Text = "Close"
        '
        'AdvancedDeviceDetailsDlg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.OK_Button
        Me.ClientSize = New System.Drawing.Size(234, 165)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.lblMAC)
        Me.Controls.Add(Me.txtMAC)
        Me.Controls.Add(Me.lblMotherboard)
        Me.Controls.Add(Me.nudMotherboard)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.nudType)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AdvancedDeviceDetailsDlg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Factory Settings"
        CType(Me.nudMotherboard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblMAC As System.Windows.Forms.Label
    Friend WithEvents txtMAC As System.Windows.Forms.TextBox
    Friend WithEvents lblMotherboard As System.Windows.Forms.Label
    Friend WithEvents nudMotherboard As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents nudType As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button

End Class
