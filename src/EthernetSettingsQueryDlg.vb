Public Class EthernetSettingsQueryDlg

    ''' <summary>
    ''' Shared, like SerialSettingsQueryDlg: call SetPortMap before showing the dialog.
    ''' </summary>
    Private Shared _currentPortMap As New Globals.PortMap

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Shared Sub SetPortMap(ByVal pm As Globals.PortMap)
        _currentPortMap = New Globals.PortMap(pm)
    End Sub

    Private Sub EthernetSettingsQueryDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Ethernet Settings: " & _currentPortMap.portDescription
        iptxtAddress.IPaddress = _currentPortMap.portEthernetParameters.ip
        nudPort.Value = Math.Max(nudPort.Minimum, Math.Min(nudPort.Maximum, _currentPortMap.portEthernetParameters.port))
    End Sub
End Class
