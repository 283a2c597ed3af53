''' <summary>
''' Shows every entry of frmMain.devicePropertiesList in a list box so the user can pick one device
''' type, with the entry matching the current configuration's name preselected. OK, Cancel or a
''' double-click in the list closes the dialog with a result. The pick lives in _selectedDeviceType:
''' Load resets it and each selection change overwrites it. Callers read it through
''' GetSelectedDeviceType after the dialog closes.
''' </summary>
Public Class DeviceTypeDlg
    Dim _selectedDeviceType As Globals.DeviceProperties

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' If FindStringExact finds no matching text, it returns -1, which leaves nothing selected, so
    ''' the pick stays Nothing.
    ''' </summary>
    Private Sub DeviceTypeDlg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Initialize selected device to nothing
        _selectedDeviceType = Nothing

        ' Initialize device list with contents of the supplied list
        lstDeviceTypes.Items.Clear()
        For Each deviceProps As Globals.DeviceProperties In frmMain.devicePropertiesList
            lstDeviceTypes.Items.Add(deviceProps)
        Next

        ' Preselect current device type from current configuration
        lstDeviceTypes.SelectedIndex = lstDeviceTypes.FindStringExact(frmMain.currentConfig.deviceProps.Name)
    End Sub

    Private Sub lstDeviceTypes_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lstDeviceTypes.MouseDoubleClick
        ' A double-click anywhere in the list, even on empty space, accepts whatever is currently
        ' selected. Nothing is passed because the OK handler ignores both arguments.
        OK_Button_Click(Nothing, Nothing)
    End Sub

    Private Sub lstDeviceTypes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstDeviceTypes.SelectedIndexChanged
        ' SelectedItem is an Object converted implicitly; it is Nothing when the selection is
        ' cleared.
        _selectedDeviceType = lstDeviceTypes.SelectedItem
    End Sub

    ''' <summary>
    ''' Returns the last pick whether the dialog ended with OK or Cancel, so callers should check
    ''' DialogResult first.
    ''' </summary>
    Public Function GetSelectedDeviceType() As Globals.DeviceProperties
        Return _selectedDeviceType
    End Function
End Class
