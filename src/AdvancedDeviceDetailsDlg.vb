''' <summary>
''' Sets the panel's factory details: MAC address, motherboard and type, behind its password.
''' </summary>
Public Class AdvancedDeviceDetailsDlg

    ''' <summary>
    ''' Reset on each load. Set once the panel has accepted new details in this dialog.
    ''' </summary>
    Public isChanged As Boolean
    Private details As Globals.DeviceDetail

    Private Sub AdvancedDeviceDetailsDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        isChanged = False
        txtPassword.Clear()
        details = RCDevice.GetInstance.CommDataToDeviceDetail(CommSocket.GetInstance.CommIdentifyDevice(Nothing))
        btnSet.Enabled = details IsNot Nothing
        If details Is Nothing Then Exit Sub
        txtMAC.Text = details.mac
        nudMotherboard.Value = details.motherboard
        nudType.Value = details.type
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        details.mac = txtMAC.Text
        details.motherboard = CInt(nudMotherboard.Value)
        details.type = CInt(nudType.Value)
        Dim data As Byte() = RCDevice.GetInstance.AdvancedDeviceDetailToCommData(details, txtPassword.Text)
        If data Is Nothing Then
            MsgBox("The MAC address must be six hex bytes separated by dots.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim dataR() As Byte = Nothing
        Me.Enabled = False
        If CommSocket.GetInstance.CommunicateWithConnectedDevice(data, dataR) <= 0 Then
            MsgBox("Device is not responding", MsgBoxStyle.Critical)
        ElseIf System.Text.Encoding.ASCII.GetString(dataR).StartsWith("OK") Then
            isChanged = True
            MsgBox("Device set successfully", MsgBoxStyle.Information)
        Else
            MsgBox(System.Text.Encoding.ASCII.GetString(dataR), MsgBoxStyle.Critical)
        End If
        Me.Enabled = True
    End Sub

End Class
