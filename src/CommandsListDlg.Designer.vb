<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CommandsListDlg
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
        Me.lblButton = New System.Windows.Forms.Label()
        Me.nudButton = New System.Windows.Forms.NumericUpDown()
        Me.lblMacro = New System.Windows.Forms.Label()
        Me.nudMacro = New System.Windows.Forms.NumericUpDown()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.lstCommands = New System.Windows.Forms.ListBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        CType(Me.nudButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMacro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblButton
        '
        Me.lblButton.AutoSize = True
        Me.lblButton.Location = New System.Drawing.Point(12, 15)
        Me.lblButton.Name = "lblButton"
        Me.lblButton.Text = "Button:"
        '
        'nudButton
        '
        Me.nudButton.Location = New System.Drawing.Point(60, 12)
        Me.nudButton.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.nudButton.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudButton.Name = "nudButton"
        Me.nudButton.Size = New System.Drawing.Size(50, 20)
        Me.nudButton.TabIndex = 0
        Me.nudButton.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblMacro
        '
        Me.lblMacro.AutoSize = True
        Me.lblMacro.Location = New System.Drawing.Point(125, 15)
        Me.lblMacro.Name = "lblMacro"
        Me.lblMacro.Text = "Macro:"
        '
        'nudMacro
        '
        Me.nudMacro.Location = New System.Drawing.Point(170, 12)
        Me.nudMacro.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudMacro.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMacro.Name = "nudMacro"
        Me.nudMacro.Size = New System.Drawing.Size(50, 20)
        Me.nudMacro.TabIndex = 1
        Me.nudMacro.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnRead
        '
        Me.btnRead.Location = New System.Drawing.Point(240, 10)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(75, 23)
        Me.btnRead.TabIndex = 2
        Me.btnRead.Text = "Read"
        '
        'lstCommands
        '
        Me.lstCommands.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.lstCommands.Location = New System.Drawing.Point(12, 42)
        Me.lstCommands.Name = "lstCommands"
        Me.lstCommands.Size = New System.Drawing.Size(460, 200)
        Me.lstCommands.TabIndex = 3
        '
        'OK_Button
        '
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(405, 250)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 4
        Me.OK_Button.Text = "Close"
        '
        'CommandsListDlg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.OK_Button
        Me.ClientSize = New System.Drawing.Size(484, 285)
        Me.Controls.Add(Me.lblButton)
        Me.Controls.Add(Me.nudButton)
        Me.Controls.Add(Me.lblMacro)
        Me.Controls.Add(Me.nudMacro)
        Me.Controls.Add(Me.btnRead)
        Me.Controls.Add(Me.lstCommands)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CommandsListDlg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Read Button Macro Commands"
        CType(Me.nudButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMacro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblButton As System.Windows.Forms.Label
    Friend WithEvents nudButton As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMacro As System.Windows.Forms.Label
    Friend WithEvents nudMacro As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents lstCommands As System.Windows.Forms.ListBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button

End Class
