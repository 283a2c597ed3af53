''' <summary>
''' Dialog that shows two side-by-side sets of remote IP addresses and ports for five Ethernet
''' ports. One set comes from the program's current configuration
''' (frmMain.currentConfig.portMappings) and the other is read from the connected device through
''' RCDevice. Each side can be reset to zeros, reverted from its source, applied back to its source,
''' or overwritten by copying the other side. Any edit on a side turns that side's Apply button
''' green, and a successful apply or revert turns it back to the normal face color. Device values
''' are sent as one binary request through CommSocket, and success is judged by the reply text.
''' </summary>
Public Class dlgRemoteDeviceIP
    ''' <summary>
    ''' Loads both sides first and clears both Apply markings last, because setting the
    ''' NumericUpDown values raises ValueChanged, whose handlers would otherwise leave the Apply
    ''' buttons green on a freshly opened dialog. If the device cannot be read, its fields stay at
    ''' zeros and the device and copy groups are disabled, so nothing can be sent or copied from
    ''' empty data.
    ''' </summary>
    Private Sub dlgRemoteDeviceIP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Reset all settings
        ResetConfigurationSettings()
        ReadSettingsFromConfiguration()
        ResetDeviceSettings()
        If (ReadSettingsFromDevice() = True) Then
            grpSettingsDevice.Enabled = True
            grpSettingsCopy.Enabled = True
        Else
            grpSettingsDevice.Enabled = False
            grpSettingsCopy.Enabled = False
        End If
        'Turn off apply marking
        SetConfigurationApplyMarking(False)
        SetDeviceApplyMarking(False)
    End Sub
    Private Sub ResetConfigurationSettings()
        'Reset all configuration settings
        iptxtConfigurationEth1.IPaddress = "0.0.0.0"
        iptxtConfigurationEth2.IPaddress = "0.0.0.0"
        iptxtConfigurationEth3.IPaddress = "0.0.0.0"
        iptxtConfigurationEth4.IPaddress = "0.0.0.0"
        iptxtConfigurationEth5.IPaddress = "0.0.0.0"

        mtxtConfigurationPort1.Value = 0
        mtxtConfigurationPort2.Value = 0
        mtxtConfigurationPort3.Value = 0
        mtxtConfigurationPort4.Value = 0
        mtxtConfigurationPort5.Value = 0
    End Sub
    ''' <summary>
    ''' Device-side counterpart of ResetConfigurationSettings; it only changes the fields, and
    ''' nothing is sent to the device.
    ''' </summary>
    Private Sub ResetDeviceSettings()
        'Reset all device settings
        iptxtDeviceEth1.IPaddress = "0.0.0.0"
        iptxtDeviceEth2.IPaddress = "0.0.0.0"
        iptxtDeviceEth3.IPaddress = "0.0.0.0"
        iptxtDeviceEth4.IPaddress = "0.0.0.0"
        iptxtDeviceEth5.IPaddress = "0.0.0.0"

        mtxtDevicePort1.Value = 0
        mtxtDevicePort2.Value = 0
        mtxtDevicePort3.Value = 0
        mtxtDevicePort4.Value = 0
        mtxtDevicePort5.Value = 0
    End Sub

    Private Sub ReadSettingsFromConfiguration()
        'Read all settings from configuration
        Dim ipTextControl As ipTextbox.ipTextBox
        Dim portNumericControl As NumericUpDown

        ResetConfigurationSettings()

        For Each portMapping As Globals.PortMap In frmMain.currentConfig.portMappings
            Select Case portMapping.portName
                Case "ETH_1"
                    ipTextControl = iptxtConfigurationEth1
                    portNumericControl = mtxtConfigurationPort1
                Case "ETH_2"
                    ipTextControl = iptxtConfigurationEth2
                    portNumericControl = mtxtConfigurationPort2
                Case "ETH_3"
                    ipTextControl = iptxtConfigurationEth3
                    portNumericControl = mtxtConfigurationPort3
                Case "ETH_4"
                    ipTextControl = iptxtConfigurationEth4
                    portNumericControl = mtxtConfigurationPort4
                Case "ETH_5"
                    ipTextControl = iptxtConfigurationEth5
                    portNumericControl = mtxtConfigurationPort5
                Case Else
                    ipTextControl = Nothing
                    portNumericControl = Nothing
            End Select
            ' Both controls are either set together or Nothing together, so this test only filters
            ' out the Case Else names.
            If Not (ipTextControl Is Nothing) And Not (portNumericControl Is Nothing) Then
                ipTextControl.IPaddress = portMapping.portEthernetParameters.ip
                portNumericControl.Value = portMapping.portEthernetParameters.port
            End If
        Next portMapping
    End Sub

    ''' <summary>
    ''' Returns True only after all ten device fields are filled. It returns False without touching
    ''' the fields if no device is connected, or if the reply is Nothing or does not hold exactly
    ''' five entries.
    ''' </summary>
    Private Function ReadSettingsFromDevice() As Boolean
        'Read all settings from device
        If Not (frmMain.IsDeviceConnected()) Then
            Return False
        End If

        Dim envPortList As Globals.EthernetPort() = RCDevice.GetInstance.ReadRemoteIPFromDevice()
        If Not ((Not (envPortList Is Nothing)) AndAlso (envPortList.Length = 5)) Then
            Return False
        End If

        ' Entries are taken by position, index 0 to Eth1 through index 4 to Eth5, so the device's
        ' list order decides which field each address lands in.
        iptxtDeviceEth1.IPaddress = envPortList(0).ip
        mtxtDevicePort1.Value = envPortList(0).port

        iptxtDeviceEth2.IPaddress = envPortList(1).ip
        mtxtDevicePort2.Value = envPortList(1).port

        iptxtDeviceEth3.IPaddress = envPortList(2).ip
        mtxtDevicePort3.Value = envPortList(2).port

        iptxtDeviceEth4.IPaddress = envPortList(3).ip
        mtxtDevicePort4.Value = envPortList(3).port

        iptxtDeviceEth5.IPaddress = envPortList(4).ip
        mtxtDevicePort5.Value = envPortList(4).port

        Return True
    End Function

    ''' <summary>
    ''' Copies only between the on-screen fields, and nothing reaches the device until its Apply
    ''' button is pressed. Port values that change raise ValueChanged and mark the device Apply
    ''' button.
    ''' </summary>
    Private Sub btnCopySettingsToDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopySettingsToDevice.Click
        'Copy
        iptxtDeviceEth1.IPaddress = iptxtConfigurationEth1.IPaddress
        iptxtDeviceEth2.IPaddress = iptxtConfigurationEth2.IPaddress
        iptxtDeviceEth3.IPaddress = iptxtConfigurationEth3.IPaddress
        iptxtDeviceEth4.IPaddress = iptxtConfigurationEth4.IPaddress
        iptxtDeviceEth5.IPaddress = iptxtConfigurationEth5.IPaddress

        mtxtDevicePort1.Value = mtxtConfigurationPort1.Value
        mtxtDevicePort2.Value = mtxtConfigurationPort2.Value
        mtxtDevicePort3.Value = mtxtConfigurationPort3.Value
        mtxtDevicePort4.Value = mtxtConfigurationPort4.Value
        mtxtDevicePort5.Value = mtxtConfigurationPort5.Value
    End Sub
    ''' <summary>
    ''' Mirror of the copy above; the stored configuration changes only when its own Apply button is
    ''' pressed.
    ''' </summary>
    Private Sub btnCopySettingsToConfiguration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopySettingsToConfiguration.Click
        'Copy
        iptxtConfigurationEth1.IPaddress = iptxtDeviceEth1.IPaddress
        iptxtConfigurationEth2.IPaddress = iptxtDeviceEth2.IPaddress
        iptxtConfigurationEth3.IPaddress = iptxtDeviceEth3.IPaddress
        iptxtConfigurationEth4.IPaddress = iptxtDeviceEth4.IPaddress
        iptxtConfigurationEth5.IPaddress = iptxtDeviceEth5.IPaddress

        mtxtConfigurationPort1.Value = mtxtDevicePort1.Value
        mtxtConfigurationPort2.Value = mtxtDevicePort2.Value
        mtxtConfigurationPort3.Value = mtxtDevicePort3.Value
        mtxtConfigurationPort4.Value = mtxtDevicePort4.Value
        mtxtConfigurationPort5.Value = mtxtDevicePort5.Value
    End Sub

    Private Sub btnConfigurationApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigurationApply.Click
        ApplySettingsToConfiguration()
    End Sub
    ''' <summary>
    ''' Rereads the stored configuration, discarding unapplied edits, then clears the marking that
    ''' the reread port values may have set.
    ''' </summary>
    Private Sub btnConfigurationRevert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigurationRevert.Click
        ReadSettingsFromConfiguration()
        SetConfigurationApplyMarking(False)
    End Sub
    Private Sub btnConfigurationDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigurationDefaults.Click
        ResetConfigurationSettings()
    End Sub

    Private Sub btnDeviceApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeviceApply.Click
        ApplySettingsToDevice()
    End Sub
    ''' <summary>
    ''' On a failed read the fields keep their current values and the marking stays as it was.
    ''' </summary>
    Private Sub btnDeviceRevert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeviceRevert.Click
        If (ReadSettingsFromDevice() = True) Then
            SetDeviceApplyMarking(False)
        End If
    End Sub
    Private Sub btnDeviceDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeviceDefaults.Click
        ResetDeviceSettings()
    End Sub

    ''' <summary>
    ''' Fires on a change to any of the four address parts of any configuration IP field.
    ''' </summary>
    Private Sub onConfigurationIPSettingsChange() Handles iptxtConfigurationEth1.rangeAChanged, iptxtConfigurationEth1.rangeBChanged, iptxtConfigurationEth1.rangeCChanged, iptxtConfigurationEth1.rangeDChanged, _
                                                            iptxtConfigurationEth2.rangeAChanged, iptxtConfigurationEth2.rangeBChanged, iptxtConfigurationEth2.rangeCChanged, iptxtConfigurationEth2.rangeDChanged, _
                                                            iptxtConfigurationEth3.rangeAChanged, iptxtConfigurationEth3.rangeBChanged, iptxtConfigurationEth3.rangeCChanged, iptxtConfigurationEth3.rangeDChanged, _
                                                            iptxtConfigurationEth4.rangeAChanged, iptxtConfigurationEth4.rangeBChanged, iptxtConfigurationEth4.rangeCChanged, iptxtConfigurationEth4.rangeDChanged, _
                                                            iptxtConfigurationEth5.rangeAChanged, iptxtConfigurationEth5.rangeBChanged, iptxtConfigurationEth5.rangeCChanged, iptxtConfigurationEth5.rangeDChanged
        SetConfigurationApplyMarking(True)
    End Sub
    ''' <summary>
    ''' Shared handler for all five configuration port fields; it also fires when code, not the
    ''' user, changes a value.
    ''' </summary>
    Private Sub onConfigurationPortSettingsChange(ByVal sender As Object, ByVal e As EventArgs) Handles mtxtConfigurationPort1.ValueChanged, _
                                                            mtxtConfigurationPort2.ValueChanged, _
                                                            mtxtConfigurationPort3.ValueChanged, _
                                                            mtxtConfigurationPort4.ValueChanged, _
                                                            mtxtConfigurationPort5.ValueChanged
        SetConfigurationApplyMarking(True)
    End Sub
    Private Sub onDeviceIPSettingsChange() Handles iptxtDeviceEth1.rangeAChanged, iptxtDeviceEth1.rangeBChanged, iptxtDeviceEth1.rangeCChanged, iptxtDeviceEth1.rangeDChanged, _
                                                   iptxtDeviceEth2.rangeAChanged, iptxtDeviceEth2.rangeBChanged, iptxtDeviceEth2.rangeCChanged, iptxtDeviceEth2.rangeDChanged, _
                                                   iptxtDeviceEth3.rangeAChanged, iptxtDeviceEth3.rangeBChanged, iptxtDeviceEth3.rangeCChanged, iptxtDeviceEth3.rangeDChanged, _
                                                   iptxtDeviceEth4.rangeAChanged, iptxtDeviceEth4.rangeBChanged, iptxtDeviceEth4.rangeCChanged, iptxtDeviceEth4.rangeDChanged, _
                                                   iptxtDeviceEth5.rangeAChanged, iptxtDeviceEth5.rangeBChanged, iptxtDeviceEth5.rangeCChanged, iptxtDeviceEth5.rangeDChanged
        SetDeviceApplyMarking(True)
    End Sub
    Private Sub onDevicePortSettingsChange(ByVal sender As Object, ByVal e As EventArgs) Handles mtxtDevicePort1.ValueChanged, _
                                                            mtxtDevicePort2.ValueChanged, _
                                                            mtxtDevicePort3.ValueChanged, _
                                                            mtxtDevicePort4.ValueChanged, _
                                                            mtxtDevicePort5.ValueChanged
        SetDeviceApplyMarking(True)
    End Sub

    ''' <summary>
    ''' Green signals unapplied edits, and ButtonFace restores the standard system button color by
    ''' name.
    ''' </summary>
    Private Sub SetConfigurationApplyMarking(ByVal marking As Boolean)
        If (marking) Then
            btnConfigurationApply.BackColor = Color.LightGreen
        Else
            btnConfigurationApply.BackColor = Color.FromName("ButtonFace")
        End If
    End Sub
    Private Sub SetDeviceApplyMarking(ByVal marking As Boolean)
        If (marking) Then
            btnDeviceApply.BackColor = Color.LightGreen
        Else
            btnDeviceApply.BackColor = Color.FromName("ButtonFace")
        End If
    End Sub

    ''' <summary>
    ''' Uses the same name-to-field matching as ReadSettingsFromConfiguration, but in the other
    ''' direction. It stores each field's address, and its port converted from the Decimal Value to
    ''' Integer, into the matching mapping. Mappings whose names match no field are left as they
    ''' were.
    ''' </summary>
    Private Sub ApplySettingsToConfiguration()
        'Apply settings to configuration
        Dim ipTextControl As ipTextbox.ipTextBox
        Dim portNumericControl As NumericUpDown

        'Updates configuration
        For Each portMapping As Globals.PortMap In frmMain.currentConfig.portMappings
            Select Case portMapping.portName
                Case "ETH_1"
                    ipTextControl = iptxtConfigurationEth1
                    portNumericControl = mtxtConfigurationPort1
                Case "ETH_2"
                    ipTextControl = iptxtConfigurationEth2
                    portNumericControl = mtxtConfigurationPort2
                Case "ETH_3"
                    ipTextControl = iptxtConfigurationEth3
                    portNumericControl = mtxtConfigurationPort3
                Case "ETH_4"
                    ipTextControl = iptxtConfigurationEth4
                    portNumericControl = mtxtConfigurationPort4
                Case "ETH_5"
                    ipTextControl = iptxtConfigurationEth5
                    portNumericControl = mtxtConfigurationPort5
                Case Else
                    ipTextControl = Nothing
                    portNumericControl = Nothing
            End Select
            If Not (ipTextControl Is Nothing) And Not (portNumericControl Is Nothing) Then
                portMapping.portEthernetParameters.ip = ipTextControl.IPaddress
                portMapping.portEthernetParameters.port = CInt(portNumericControl.Value)
            End If
        Next portMapping

        'Finish
        SetConfigurationApplyMarking(False)
    End Sub
    ''' <summary>
    ''' Builds one request in SendBuffer: seven fixed header bytes at indexes 0 to 6, then one
    ''' six-byte block per port starting at 7, 13, 19, 25 and 31 and ending at 36. Each block holds
    ''' the four address parts in order A to D, then the port as high byte followed by low byte. The
    ''' array's upper bound is 100, so it has 101 bytes, and every byte past index 36 stays zero.
    ''' </summary>
    Private Sub ApplySettingsToDevice()
        'Apply settings to device
        Dim SendBuffer(100) As Byte
        Dim ReceiveBuffer(100) As Byte
        Dim ReceivedSize As Integer
        Dim ReceivedString As String
        Dim indexBuffer As Integer
        Dim envPortNumber As Integer

        'Compose setting string
        SendBuffer(0) = &H0 '#0
        SendBuffer(1) = &H1 '#1
        SendBuffer(2) = &H0 '#2
        SendBuffer(3) = &H3 '#3
        SendBuffer(4) = &H0 '#4
        SendBuffer(5) = &H0 '#5
        SendBuffer(6) = &H1E '#6

        'Setup ETH_1 Parameters
        indexBuffer = 7
        SendBuffer(indexBuffer + 0) = CByte(iptxtDeviceEth1.RangeAValue)
        SendBuffer(indexBuffer + 1) = CByte(iptxtDeviceEth1.RangeBValue)
        SendBuffer(indexBuffer + 2) = CByte(iptxtDeviceEth1.RangeCValue)
        SendBuffer(indexBuffer + 3) = CByte(iptxtDeviceEth1.RangeDValue)
        ' The port is parsed from the control's displayed text. The high byte is the whole number
        ' of 256s and the low byte is the remainder, so port 5000 gives 19 (19 × 256 = 4864) and
        ' 136 (5000 − 4864).
        envPortNumber = Integer.Parse(mtxtDevicePort1.Text, System.Globalization.NumberStyles.Integer)
        SendBuffer(indexBuffer + 4) = CByte(Math.Truncate(envPortNumber / 256))
        SendBuffer(indexBuffer + 5) = CByte(envPortNumber Mod 256)
        ' Advances to the next six-byte block: 7, then 13, 19 and 25, so after ETH_4 the index is
        ' 31 and ETH_5 fills 31 to 36.
        indexBuffer += 6
        'Setup ETH_2 Parameters
        SendBuffer(indexBuffer + 0) = CByte(iptxtDeviceEth2.RangeAValue)
        SendBuffer(indexBuffer + 1) = CByte(iptxtDeviceEth2.RangeBValue)
        SendBuffer(indexBuffer + 2) = CByte(iptxtDeviceEth2.RangeCValue)
        SendBuffer(indexBuffer + 3) = CByte(iptxtDeviceEth2.RangeDValue)
        envPortNumber = Integer.Parse(mtxtDevicePort2.Text, System.Globalization.NumberStyles.Integer)
        SendBuffer(indexBuffer + 4) = CByte(Math.Truncate(envPortNumber / 256))
        SendBuffer(indexBuffer + 5) = CByte(envPortNumber Mod 256)
        indexBuffer += 6
        'Setup ETH_3 Parameters
        SendBuffer(indexBuffer + 0) = CByte(iptxtDeviceEth3.RangeAValue)
        SendBuffer(indexBuffer + 1) = CByte(iptxtDeviceEth3.RangeBValue)
        SendBuffer(indexBuffer + 2) = CByte(iptxtDeviceEth3.RangeCValue)
        SendBuffer(indexBuffer + 3) = CByte(iptxtDeviceEth3.RangeDValue)
        envPortNumber = Integer.Parse(mtxtDevicePort3.Text, System.Globalization.NumberStyles.Integer)
        SendBuffer(indexBuffer + 4) = CByte(Math.Truncate(envPortNumber / 256))
        SendBuffer(indexBuffer + 5) = CByte(envPortNumber Mod 256)
        indexBuffer += 6
        'Setup ETH_4 Parameters
        SendBuffer(indexBuffer + 0) = CByte(iptxtDeviceEth4.RangeAValue)
        SendBuffer(indexBuffer + 1) = CByte(iptxtDeviceEth4.RangeBValue)
        SendBuffer(indexBuffer + 2) = CByte(iptxtDeviceEth4.RangeCValue)
        SendBuffer(indexBuffer + 3) = CByte(iptxtDeviceEth4.RangeDValue)
        envPortNumber = Integer.Parse(mtxtDevicePort4.Text, System.Globalization.NumberStyles.Integer)
        SendBuffer(indexBuffer + 4) = CByte(Math.Truncate(envPortNumber / 256))
        SendBuffer(indexBuffer + 5) = CByte(envPortNumber Mod 256)
        indexBuffer += 6
        'Setup ETH_5 Parameters
        SendBuffer(indexBuffer + 0) = CByte(iptxtDeviceEth5.RangeAValue)
        SendBuffer(indexBuffer + 1) = CByte(iptxtDeviceEth5.RangeBValue)
        SendBuffer(indexBuffer + 2) = CByte(iptxtDeviceEth5.RangeCValue)
        SendBuffer(indexBuffer + 3) = CByte(iptxtDeviceEth5.RangeDValue)
        envPortNumber = Integer.Parse(mtxtDevicePort5.Text, System.Globalization.NumberStyles.Integer)
        SendBuffer(indexBuffer + 4) = CByte(Math.Truncate(envPortNumber / 256))
        SendBuffer(indexBuffer + 5) = CByte(envPortNumber Mod 256)

        ' A return of zero or less is treated as a failed exchange.
        ReceivedSize = CommSocket.GetInstance.CommunicateWithConnectedDevice(SendBuffer, ReceiveBuffer)
        If (ReceivedSize > 0) Then
            ' The whole 101-byte receive buffer is decoded as ASCII, so unused trailing bytes
            ' become NUL characters. Only the prefix is tested, so they do not affect the check,
            ' and the device marking is cleared only when the reply begins with "OK RMT".
            ReceivedString = System.Text.Encoding.ASCII.GetString(ReceiveBuffer)
            If (ReceivedString.StartsWith("OK RMT")) Then
                SetDeviceApplyMarking(False)
                MsgBox("Ethernet settings applied successfully to device", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information)
            Else
                ' A reply with the wrong prefix and an empty exchange show the same message, so
                ' the user cannot tell them apart.
                MsgBox("Error: Cannot apply settings to device" & vbCrLf & vbCrLf & "Can't establish connection or bad response", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical)
            End If
        Else
            MsgBox("Error: Cannot apply settings to device" & vbCrLf & vbCrLf & "Can't establish connection or bad response", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Closing always reports OK, and unapplied edits on either side are dropped without a prompt.
    ''' </summary>
    Private Sub Close_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Close_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
