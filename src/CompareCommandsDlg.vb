' Shows three byte commands side by side (configuration, driver and device) and reports for each
' pair whether they match. Callers pass the arrays in through the three public setters. Each
' setter stores its array and redraws the three text boxes in the format chosen by the radio
' buttons. The pairwise comparisons and the hex list are computed once, in the Load handler, so
' the setters must be called before the dialog is shown for those results to reflect the data.
' Later calls only update the text boxes. A Nothing array counts as absent and turns every pair it
' belongs to into N/A.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Text
Public Class CompareCommandsDlg

    ''' <summary>
    ''' Nothing means this source is unavailable: RefreshBytes greys its box and Load marks both
    ''' comparisons involving it as N/A.
    ''' </summary>
    Private bytesConfiguration As Byte() = Nothing
    Private bytesDriver As Byte() = Nothing
    Private bytesDevice As Byte() = Nothing
    ''' <summary>
    ''' These captions are shared by the three Set methods below, so editing one string changes all
    ''' three result boxes.
    ''' </summary>
    Private compareEqualString As String = "Commands EQUAL"
    Private compareNotEqualString As String = "Commands NOT EQUAL"
    Private compareNAString As String = "N/A"

    ''' <summary>
    ''' This is bound to Close_Button, and the dialog returns OK however it is dismissed through
    ''' this button.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Close_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Cancelling the event after the message box keeps WinForms from entering its context-help
    ''' mode, so the caption help button acts as a plain popup.
    ''' </summary>
    Private Sub CompareCommandsDlg_HelpButtonClicked(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.HelpButtonClicked
        Dim sb As New StringBuilder
        sb.AppendLine("Compares byte strings (""commands"") of 3 different sources:")
        sb.AppendLine()
        sb.AppendLine("""Configuration"" is the command in the configuration that will be assigned to the device.")
        sb.AppendLine("""Driver"" is the command from the drivers, by the corresponding vendor, device, revision and command name.")
        sb.AppendLine("""Device"" is the currently stored command in the device.")
        sb.AppendLine()
        sb.AppendLine("Likely mismatch causes:")
        sb.AppendLine()
        sb.AppendLine("- Updating a command (via ""Manage Drivers"") that is being used by existing configurations.")
        sb.AppendLine("  Fix: each configuration should be modified with the newly updated command")
        sb.AppendLine()
        sb.AppendLine("- The command stored in the device is either different or outdated, in relation to the configuration.")
        sb.AppendLine("  Fix: assign the configuration to the device")
        MsgBox(sb.ToString, MsgBoxStyle.Information, Text & " Help")
        e.Cancel = True
    End Sub
    ''' <summary>
    ''' Each pair is compared only when both sides are present. For example, if configuration and
    ''' driver are set and device is Nothing, the first pair shows equal or not equal and both
    ''' device pairs show N/A. VB's Or evaluates both tests, which is harmless here because both are
    ''' plain Nothing checks.
    ''' </summary>
    Private Sub CompareCommands_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim equ As Boolean
        If ((bytesConfiguration Is Nothing) Or (bytesDriver Is Nothing)) Then
            SetConfigurationDriver(-1)  'N/A
        Else
            ' equ is reused for all three pairs; each branch overwrites it before reading it, so
            ' no result leaks into the next pair.
            equ = CompareByteVectors(bytesConfiguration, bytesDriver)
            If equ Then SetConfigurationDriver(1) 'equal
            If (Not equ) Then SetConfigurationDriver(0)  'not equal
        End If
        If ((bytesConfiguration Is Nothing) Or (bytesDevice Is Nothing)) Then
            SetConfigurationDevice(-1)  'N/A
        Else
            equ = CompareByteVectors(bytesConfiguration, bytesDevice)
            If equ Then SetConfigurationDevice(1)   'equal
            If (Not equ) Then SetConfigurationDevice(0)    'not equal
        End If
        If ((bytesDriver Is Nothing) Or (bytesDevice Is Nothing)) Then
            SetDriverDevice(-1) 'N/A
        Else
            equ = CompareByteVectors(bytesDriver, bytesDevice)
            If equ Then SetDriverDevice(1) 'equal
            If (Not equ) Then SetDriverDevice(0)    'not equal
        End If
        Refresh2()
    End Sub

    'state : 1 - equal , 0 - not equal , -1 - N/A
    Private Sub SetConfigurationDriver(ByVal state As Integer)
        If state = 1 Then
            chkConfigurationDriver.BackColor = System.Drawing.Color.LightGreen
            chkConfigurationDriver.Text = compareEqualString
        ElseIf state = 0 Then
            chkConfigurationDriver.BackColor = System.Drawing.Color.LightCoral
            chkConfigurationDriver.Text = compareNotEqualString
        Else
            ' Any state other than 1 or 0 lands here. FromName resolves the system Control color,
            ' which restores the default background.
            chkConfigurationDriver.BackColor = System.Drawing.Color.FromName("Control")
            chkConfigurationDriver.Text = compareNAString
        End If
    End Sub
    ''' <summary>
    ''' Same three-state mapping as SetConfigurationDriver, applied to the configuration/device
    ''' result box.
    ''' </summary>
    Private Sub SetConfigurationDevice(ByVal state As Integer)
        If state = 1 Then
            chkConfigurationDevice.BackColor = System.Drawing.Color.LightGreen
            chkConfigurationDevice.Text = compareEqualString
        ElseIf state = 0 Then
            chkConfigurationDevice.BackColor = System.Drawing.Color.LightCoral
            chkConfigurationDevice.Text = compareNotEqualString
        Else
            chkConfigurationDevice.BackColor = System.Drawing.Color.FromName("Control")
            chkConfigurationDevice.Text = compareNAString
        End If
    End Sub
    ''' <summary>
    ''' Same three-state mapping, applied to the driver/device result box.
    ''' </summary>
    Private Sub SetDriverDevice(ByVal state As Integer)
        If state = 1 Then
            chkDriverDevice.BackColor = System.Drawing.Color.LightGreen
            chkDriverDevice.Text = compareEqualString
        ElseIf state = 0 Then
            chkDriverDevice.BackColor = System.Drawing.Color.LightCoral
            chkDriverDevice.Text = compareNotEqualString
        Else
            chkDriverDevice.BackColor = System.Drawing.Color.FromName("Control")
            chkDriverDevice.Text = compareNAString
        End If
    End Sub

    ''' <summary>
    ''' Storing an array here redraws only the text boxes. The comparisons and ListBox1 are filled
    ''' on Load, so these setters belong before the dialog is shown.
    ''' </summary>
    Public Sub SetConfigurationBytes(ByVal bytes As Byte())
        bytesConfiguration = bytes
        RefreshBytes()
    End Sub
    Public Sub SetDriverBytes(ByVal bytes As Byte())
        bytesDriver = bytes
        RefreshBytes()
    End Sub
    Public Sub SetDeviceBytes(ByVal bytes As Byte())
        bytesDevice = bytes
        RefreshBytes()
    End Sub
    ''' <summary>
    ''' Hex and decimal radios select their formatters; any other state, including the string radio,
    ''' falls through to BytesVectorToMix. Present sources get a light yellow background, and absent
    ''' ones get light gray with empty text, so the empty box signals a missing source, not a
    ''' zero-length command.
    ''' </summary>
    Private Sub RefreshBytes()
        Dim back As System.Drawing.Color = System.Drawing.Color.LightYellow
        Dim back2 As System.Drawing.Color = System.Drawing.Color.LightGray
        If (Not bytesConfiguration Is Nothing) Then
            rchConfiguration.BackColor = back
            If rbnHex.Checked Then
                rchConfiguration.Text = BytesVectorToHex(bytesConfiguration)
            ElseIf rbnDecimal.Checked Then
                rchConfiguration.Text = BytesVectorToDecimal(bytesConfiguration)
            Else
                rchConfiguration.Text = BytesVectorToMix(bytesConfiguration)
            End If
        Else
            rchConfiguration.BackColor = back2
            rchConfiguration.Text = ""
        End If
        If (Not bytesDriver Is Nothing) Then
            rchDriver.BackColor = back
            If rbnHex.Checked Then
                rchDriver.Text = BytesVectorToHex(bytesDriver)
            ElseIf rbnDecimal.Checked Then
                rchDriver.Text = BytesVectorToDecimal(bytesDriver)
            Else
                rchDriver.Text = BytesVectorToMix(bytesDriver)
            End If
        Else
            rchDriver.BackColor = back2
            rchDriver.Text = ""
        End If
        If (Not bytesDevice Is Nothing) Then
            rchDevice.BackColor = back
            If rbnHex.Checked Then
                rchDevice.Text = BytesVectorToHex(bytesDevice)
            ElseIf rbnDecimal.Checked Then
                rchDevice.Text = BytesVectorToDecimal(bytesDevice)
            Else
                rchDevice.Text = BytesVectorToMix(bytesDevice)
            End If
        Else
            rchDevice.BackColor = back2
            rchDevice.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' CheckedChanged fires both for the radio being cleared and for the one being set, so
    ''' RefreshBytes runs twice per switch. The last run sees the final selection and decides what
    ''' stays on screen.
    ''' </summary>
    Private Sub rbn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnDecimal.CheckedChanged, rbnHex.CheckedChanged, rbnString.CheckedChanged
        RefreshBytes()
    End Sub

    ''' <summary>
    ''' Fills ListBox1 with the hex form of the three arrays in a fixed order (configuration,
    ''' driver, device), one row each. A Nothing result becomes an empty row, so row 0, 1 and 2
    ''' always correspond to those sources.
    ''' </summary>
    Private Sub Refresh2()
        Dim str As String
        Dim str2 As String
        Dim str3 As String
        str = BytesVectorToHex(bytesConfiguration)
        str2 = BytesVectorToHex(bytesDriver)
        str3 = BytesVectorToHex(bytesDevice)
        If (str Is Nothing) Then
            str = ""
        End If
        If (str2 Is Nothing) Then
            str2 = ""
        End If
        If (str3 Is Nothing) Then
            str3 = ""
        End If

        ListBox1.Items.Clear()

        ListBox1.Items.Add(str)
        ListBox1.Items.Add(str2)
        ListBox1.Items.Add(str3)
    End Sub

    ''' <summary>
    ''' Echoes the new and old scroll positions into TextBox1 and passes the new value as the
    ''' horizontal component of the list's AutoScrollOffset; the vertical component stays 0.
    ''' </summary>
    Private Sub HScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        TextBox1.Text = e.NewValue & " ... " & e.OldValue
        ListBox1.AutoScrollOffset = New Point(e.NewValue, 0)
    End Sub
End Class
