Public Class dlgDeviceIP

    ''' <summary>
    ''' Reset on each load. Set once the device has accepted new network settings in this dialog.
    ''' </summary>
    Public isChanged As Boolean
    ''' <summary>
    ''' Filled from the identify reply. btnSet overwrites only the name and the network fields; the
    ''' rest is sent back as read.
    ''' </summary>
    Private details As Globals.DeviceDetail

    ''' <summary>
    ''' Changes the device's networking settings.
    ''' </summary>
    ''' <param name="sender">The sender.</param>
    ''' <param name="e">The System.EventArgs instance containing the event data.</param>
    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        If details Is Nothing Then
            Exit Sub
        End If

        ' Update the local device detail with the values obtained on the form.
        details.name = txtName.Text
        details.ip = ipboxIP.IPaddress
        details.gateway = ipboxGateway.IPaddress
        details.netMask = ipboxMask.IPaddress

        ' Bullet-proofing.
        Dim data As Byte() = RCDevice.GetInstance.DeviceDetailToCommData(details)
        Dim dataR() As Byte = Nothing

        ' Make sure no user input while the comms are taking place.
        Me.Enabled = False

        Try
            Dim cbReceived As Integer = CommSocket.GetInstance.CommunicateWithConnectedDevice(data, dataR)

            If cbReceived > 0 Then
                ' Any reply not starting with "OK IP" is shown to the user as it was received.
                If System.Text.Encoding.ASCII.GetString(dataR).StartsWith("OK IP") Then

                    ' Update RCDevice.activeDevices to reflect the changes.
                    Dim device As Globals.DeviceDetail = frmMain.GetDeviceDetail
                    device.name = details.name
                    device.ip = details.ip
                    device.gateway = details.gateway
                    device.netMask = details.netMask

                    ' This is necessary in case the device's IP gets changed while in this dialog box.
                    isChanged = True

                    ' Later commands go to the address just set, not the one the connection was
                    ' opened with.
                    CommSocket.GetInstance.connection._IPAddress = details.ip

                    Dim dFlags As Byte = &HFF
                    Dim dIRLearning As Byte = IIf(chkIRLearning.Checked, 1, 0)
                    Dim dButtonMacroOverride As Byte = IIf(chkButtonMacroOverride.Checked, 1, 0)
                    ' The flags are sent only after the device has accepted the network settings,
                    ' and only when they could be read at load (no box left Indeterminate).
                    ' A "Set error" here still leaves the new IP in effect and isChanged set.
                    If chkIRLearning.CheckState = CheckState.Indeterminate OrElse chkButtonMacroOverride.CheckState = CheckState.Indeterminate OrElse CommSocket.GetInstance.CommSetDeviceFlags(Nothing, dFlags, dIRLearning, dButtonMacroOverride) Then
                        ' Device should have rebooted. Confirm.
                        MsgBox("Device set successfully", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Else
                        MsgBox("Set error", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                    End If

                Else
                    MsgBox(System.Text.Encoding.ASCII.GetString(dataR), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                    ' Allow user interaction with form.
                    Me.Enabled = True
                    ' This exit skips the re-enable after the Try, so the form is re-enabled
                    ' first.
                    Exit Sub
                End If
            Else
                MsgBox("Device is not responding", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                ' Allow user interaction with form.
                Me.Enabled = True
                Exit Sub
            End If
        Catch ex As ApplicationException
            ' Only ApplicationException is caught. After it, the form is re-enabled below.
            Console.WriteLine(ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try

        ' Allow user interaction with form.
        Me.Enabled = True
    End Sub

    Private Sub dlgDeviceIP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        isChanged = False
        details = Nothing

        Dim activeDevice As Globals.DeviceDetail = frmMain.GetDeviceDetail
        If activeDevice Is Nothing Then
            Exit Sub
        End If

        details = New Globals.DeviceDetail
        ClearFields()

        Dim dataR() As Byte = Nothing
        Dim b As Boolean
        dataR = CommSocket.GetInstance.CommIdentifyDevice(Nothing)
        If dataR Is Nothing Then
            details = Nothing
            Exit Sub
        End If

        Dim isEthernetOptionEnabled As Boolean
        Dim isButtonMacroOverride As Boolean
        Dim disableFlags As Boolean
        details = RCDevice.GetInstance.CommDataToDeviceDetail(dataR)

        RefreshFields()

        'If IR learning is not supported, the chkIRLearning.Checked property will be set to false.
        'This creates a problem in dlgDeviceIO if the user attempts to set the IR configuration.
        'Therefore, checking if the property is checked, and only changing its value.
        disableFlags = True
        isEthernetOptionEnabled = IIf(chkIRLearning.Checked, 1, 0)
        isButtonMacroOverride = IIf(chkButtonMacroOverride.Checked, 1, 0)
        b = CommSocket.GetInstance.CommGetDeviceFlags(Nothing, disableFlags, isEthernetOptionEnabled, isButtonMacroOverride)
        If b Then
            chkIRLearning.Checked = isEthernetOptionEnabled
            chkIRLearning.Enabled = True
            chkButtonMacroOverride.Checked = isButtonMacroOverride
            chkButtonMacroOverride.Enabled = True
        Else
            ' When the flags cannot be read, both boxes show Indeterminate and are disabled.
            chkIRLearning.CheckState = CheckState.Indeterminate
            chkIRLearning.Enabled = False
            chkButtonMacroOverride.CheckState = CheckState.Indeterminate
            chkButtonMacroOverride.Enabled = False
        End If

    End Sub

    Private Sub ClearFields()
        ipboxIP.IPaddress = "0.0.0.0"
        txtName.Text = ""
        txtFirmwareVersion.Text = ""
        txtMAC.Text = ""
        ipboxGateway.IPaddress = "0.0.0.0"
        ipboxMask.IPaddress = "0.0.0.0"

    End Sub

    Private Sub RefreshFields()
        Dim deviceType As Globals.DeviceTypes = Globals.GetTypeByDeviceFactorySettings(details.motherboard, details.type)
        ' RC7 devices get the same values loaded as other devices, with only the network controls
        ' hidden. btnSet reads the hidden IP, mask and gateway boxes, so it sends these values
        ' back as they were read.
        If deviceType.ToString().StartsWith("RC7") Then
            ipboxIP.IPaddress = details.ip
            lblIp.Visible = False
            ipboxIP.Visible = False

            txtName.Text = details.name
            ' The firmware version packs major and minor into one number. For example, 515 is 2 *
            ' 256 + 3 and shows as "2.3".
            txtFirmwareVersion.Text = details.firmwareVersion \ 256 & "." & details.firmwareVersion Mod 256
            lblPort.Visible = False
            txtPort.Visible = False

            ipboxMask.IPaddress = details.netMask
            lblMask.Visible = False
            ipboxMask.Visible = False

            ipboxGateway.IPaddress = details.gateway
            lblGateway.Visible = False
            ipboxGateway.Visible = False

            txtMAC.Text = details.mac
            lblMAC.Visible = False
            txtMAC.Visible = False

        Else
            ' Enable relevant controls for Ethernet devices.
            ipboxIP.IPaddress = details.ip
            lblIp.Visible = True
            ipboxIP.Visible = True

            txtName.Text = details.name
            txtFirmwareVersion.Text = details.firmwareVersion \ 256 & "." & details.firmwareVersion Mod 256
            lblPort.Visible = True
            txtPort.Visible = True

            ipboxMask.IPaddress = details.netMask
            lblMask.Visible = True
            ipboxMask.Visible = True

            ipboxGateway.IPaddress = details.gateway
            lblGateway.Visible = True
            ipboxGateway.Visible = True

            txtMAC.Text = details.mac
            lblMAC.Visible = True
            txtMAC.Visible = True

        End If

    End Sub

End Class
