<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormatConverterFrm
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
        Me.lblInput = New System.Windows.Forms.Label()
        Me.txtInput = New System.Windows.Forms.TextBox()
        Me.lblHex = New System.Windows.Forms.Label()
        Me.txtHex = New System.Windows.Forms.TextBox()
        Me.lblDecimal = New System.Windows.Forms.Label()
        Me.txtDecimal = New System.Windows.Forms.TextBox()
        Me.lblMix = New System.Windows.Forms.Label()
        Me.txtMix = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblInput
        '
        Me.lblInput.AutoSize = True
        Me.lblInput.Location = New System.Drawing.Point(12, 15)
        Me.lblInput.Name = "lblInput"
        Me.lblInput.Text = "Command:"
        '
        'txtInput
        '
        Me.txtInput.Location = New System.Drawing.Point(80, 12)
        Me.txtInput.Name = "txtInput"
        Me.txtInput.Size = New System.Drawing.Size(380, 20)
        Me.txtInput.TabIndex = 0
        '
        'lblHex
        '
        Me.lblHex.AutoSize = True
        Me.lblHex.Location = New System.Drawing.Point(12, 45)
        Me.lblHex.Name = "lblHex"
        Me.lblHex.Text = "Hex:"
        '
        'txtHex
        '
        Me.txtHex.Location = New System.Drawing.Point(80, 42)
        Me.txtHex.Name = "txtHex"
        Me.txtHex.ReadOnly = True
        Me.txtHex.Size = New System.Drawing.Size(380, 20)
        Me.txtHex.TabIndex = 1
        '
        'lblDecimal
        '
        Me.lblDecimal.AutoSize = True
        Me.lblDecimal.Location = New System.Drawing.Point(12, 75)
        Me.lblDecimal.Name = "lblDecimal"
        Me.lblDecimal.Text = "Decimal:"
        '
        'txtDecimal
        '
        Me.txtDecimal.Location = New System.Drawing.Point(80, 72)
        Me.txtDecimal.Name = "txtDecimal"
        Me.txtDecimal.ReadOnly = True
        Me.txtDecimal.Size = New System.Drawing.Size(380, 20)
        Me.txtDecimal.TabIndex = 2
        '
        'lblMix
        '
        Me.lblMix.AutoSize = True
        Me.lblMix.Location = New System.Drawing.Point(12, 105)
        Me.lblMix.Name = "lblMix"
        Me.lblMix.Text = "String:"
        '
        'txtMix
        '
        Me.txtMix.Location = New System.Drawing.Point(80, 102)
        Me.txtMix.Name = "txtMix"
        Me.txtMix.ReadOnly = True
        Me.txtMix.Size = New System.Drawing.Size(380, 20)
        Me.txtMix.TabIndex = 3
        '
        'FormatConverterFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(472, 136)
        Me.Controls.Add(Me.lblInput)
        Me.Controls.Add(Me.txtInput)
        Me.Controls.Add(Me.lblHex)
        Me.Controls.Add(Me.txtHex)
        Me.Controls.Add(Me.lblDecimal)
        Me.Controls.Add(Me.txtDecimal)
        Me.Controls.Add(Me.lblMix)
        Me.Controls.Add(Me.txtMix)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormatConverterFrm"
        Me.Text = "Format Converter"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblInput As System.Windows.Forms.Label
    Friend WithEvents txtInput As System.Windows.Forms.TextBox
    Friend WithEvents lblHex As System.Windows.Forms.Label
    Friend WithEvents txtHex As System.Windows.Forms.TextBox
    Friend WithEvents lblDecimal As System.Windows.Forms.Label
    Friend WithEvents txtDecimal As System.Windows.Forms.TextBox
    Friend WithEvents lblMix As System.Windows.Forms.Label
    Friend WithEvents txtMix As System.Windows.Forms.TextBox

End Class
