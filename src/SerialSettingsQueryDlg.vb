''' <summary>
''' A dialog that shows and edits the serial parameters of one port map. SetPortMap must run before
''' the dialog loads, because Load reads the shared map to set the title and preselect baud rate,
''' data bits, parity and stop bits. Every selection change re-checks for settings marked
''' unsupported. OK and Cancel only set DialogResult and close the dialog, leaving the caller to
''' read the combo boxes.
''' </summary>
Public Class SerialSettingsQueryDlg

    ''' <summary>
    ''' Shared by every instance, so the last SetPortMap call decides what any dialog opened
    ''' afterwards shows.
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

    Private Sub SerialSettingsQueryDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Serial Settings: " & _currentPortMap.portDescription

        cmbBaudRate.Items.Clear()
        ' The selection is reset on every pass, so it only lands once the matching value has been
        ' added. If the stored rate is not among the enum values, FindStringExact returns -1 and
        ' nothing is selected.
        For Each br As Globals.SerialBaudRates In [Enum].GetValues(GetType(Globals.SerialBaudRates))
            cmbBaudRate.Items.Add(CInt(br))
            cmbBaudRate.SelectedIndex = cmbBaudRate.FindStringExact(_currentPortMap.portSerialParameters.BaudRate)
        Next

        cmbDataBits.Items.Clear()
        For Each dataBits As Globals.SerialDataBits In [Enum].GetValues(GetType(Globals.SerialDataBits))
            ' Nine data bits are never offered.
            If dataBits <> Globals.SerialDataBits.DataBits_9 Then
                cmbDataBits.Items.Add(CInt(dataBits))
                cmbDataBits.SelectedIndex = cmbDataBits.FindStringExact(_currentPortMap.portSerialParameters.DataBits)
            End If
        Next

        cmbParity.Items.Clear()
        For Each parity As Globals.SerialParities In [Enum].GetValues(GetType(Globals.SerialParities))
            cmbParity.Items.Add(parity)
            ' Parity items are the enum values themselves rather than numbers, so the selection is
            ' matched by value, not by text.
            cmbParity.SelectedItem = (_currentPortMap.portSerialParameters.Parity)
        Next

        cmbStopBits.Items.Clear()
        For Each stopBits As Globals.SerialStopBits In [Enum].GetValues(GetType(Globals.SerialStopBits))
            cmbStopBits.Items.Add(CInt(stopBits))
            cmbStopBits.SelectedIndex = cmbStopBits.FindStringExact(_currentPortMap.portSerialParameters.StopBits)
        Next
    End Sub

    Private Sub RefreshUnsupportedSerialSettings()
        ' The label is hidden first so that it shows only when one of the two checks below flags a
        ' value.
        lblSerialUnsupported.Visible = False
        If cmbDataBits.SelectedItem = Globals.SerialDataBits.DataBits_7 Then
            cmbDataBits.BackColor = Color.LightCoral
            lblSerialUnsupported.Visible = True
        Else
            cmbDataBits.BackColor = Color.FromName("Window")
        End If
        If cmbStopBits.SelectedItem = Globals.SerialStopBits.StopBits_2 Then
            cmbStopBits.BackColor = Color.LightCoral
            lblSerialUnsupported.Visible = True
        Else
            cmbStopBits.BackColor = Color.FromName("Window")
        End If
    End Sub

    Private Sub cmbSettings_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBaudRate.SelectedIndexChanged, cmbStopBits.SelectedIndexChanged, cmbDataBits.SelectedIndexChanged, cmbParity.SelectedIndexChanged
        RefreshUnsupportedSerialSettings()
    End Sub

    Private Sub btnDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        ' Defaults are found by their text, for example "9600", so each must be in the enum-filled
        ' list to be selected.
        cmbBaudRate.SelectedIndex = cmbBaudRate.FindStringExact(CStr(9600))
        cmbDataBits.SelectedIndex = cmbDataBits.FindStringExact(CStr(8))
        cmbParity.SelectedItem = Globals.SerialParities.None
        cmbStopBits.SelectedIndex = cmbStopBits.FindStringExact(CStr(1))
    End Sub
End Class
