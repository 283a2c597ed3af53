''' <summary>
''' Lists the commands of one macro of a button as the connected panel holds them.
''' </summary>
Public Class CommandsListDlg

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        lstCommands.Items.Clear()
        If Not frmMain.IsDeviceConnected() Then
            MsgBox("No device is connected.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim logicalIndex As Integer = frmMain.currentConfig.deviceProps.GetIndexLogicalByVisual(CInt(nudButton.Value))
        For Each cmd As Command In RCDevice.GetInstance.ReadMacroFromButton(logicalIndex, CInt(nudMacro.Value) - 1)
            lstCommands.Items.Add(cmd.ToString() & " " & cmd.Port.ToString() & ": " & cmd.GetBytesDisplayAsMix())
        Next
        If lstCommands.Items.Count = 0 Then lstCommands.Items.Add("(no commands)")
    End Sub

End Class
