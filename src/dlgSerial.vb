''' <summary>
''' Lets the user view and edit baud rate, data bits and parity for three serial ports, named
''' RS232_1, RS232_2 and RS485, in two parallel sets of combo boxes. One set reads and writes the
''' port maps in frmMain.currentConfig; the other reads and writes the connected device through
''' CommSocket, with RCDevice converting between raw bytes and port maps. Each set is first filled
''' with default lists and selections, and stored values are then selected by port name, so a port
''' that has no entry keeps its defaults. Any change of selection paints the matching Apply button
''' green, and loading, applying or reverting paints it back. The copy buttons move selected indexes
''' between the two sets, which only works because both sets are filled by identical code.
''' </summary>
Public Class dlgSerial
    Private Sub dlgSerial_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The lists must be filled before the read, because the read selects existing items by
        ' text or index and cannot add any.
        ResetConfigurationSettings()
        ReadSettingsFromConfiguration()

        ' Device boxes are filled even when no device is connected, so they show defaults while
        ' their group is disabled.
        ResetDeviceSettings()
        If (ReadSettingsFromDevice()) Then
            grpSettingsDevice.Enabled = True
            grpSettingsCopy.Enabled = True
        Else
            grpSettingsDevice.Enabled = False
            grpSettingsCopy.Enabled = False
        End If

        ' Filling and selecting items above raises SelectedIndexChanged, which marks both Apply
        ' buttons, so the marks are cleared only after all population is done and the dialog opens
        ' unmarked.
        SetConfigurationApplyMarking(False)
        SetDeviceApplyMarking(False)
    End Sub

    ''' <summary>
    ''' Restores the configuration boxes to the full lists with 9600 baud, 8 data bits and the first
    ''' parity selected; nothing reaches currentConfig until Apply.
    ''' </summary>
    Private Sub ResetConfigurationSettings()
        Const strDefaultValue As String = "9600"
        Dim cmbxIt1, cmbxIt2, cmbxIt3 As ComboBox

        cmbxIt1 = Me.cmbxConfigurationBaud1
        cmbxIt2 = Me.cmbxConfigurationBaud2
        cmbxIt3 = Me.cmbxConfigurationBaud3

        cmbxIt1.Items.Clear()
        cmbxIt2.Items.Clear()
        cmbxIt3.Items.Clear()

        ' The selection is retried on every pass: FindStringExact returns -1 until "9600" is in
        ' the list and its index after that. With values 4800, 9600 and 19200, the index goes -1,
        ' 1, 1. Items are added as Integer, so their text is the plain number that FindStringExact
        ' compares against.
        For Each thisBaud As Globals.SerialBaudRates In [Enum].GetValues(GetType(Globals.SerialBaudRates))
            cmbxIt1.Items.Add(CInt(thisBaud))
            cmbxIt2.Items.Add(CInt(thisBaud))
            cmbxIt3.Items.Add(CInt(thisBaud))

            cmbxIt1.SelectedIndex = cmbxIt1.FindStringExact(strDefaultValue)
            cmbxIt2.SelectedIndex = cmbxIt2.FindStringExact(strDefaultValue)
            cmbxIt3.SelectedIndex = cmbxIt3.FindStringExact(strDefaultValue)
        Next

        cmbxIt1 = Me.cmbxConfigurationDataBits1
        cmbxIt2 = Me.cmbxConfigurationDataBits2
        cmbxIt3 = Me.cmbxConfigurationDataBits3

        cmbxIt1.Items.Clear()
        cmbxIt2.Items.Clear()
        cmbxIt3.Items.Clear()

        For Each thisDB As Globals.SerialDataBits In [Enum].GetValues(GetType(Globals.SerialDataBits))
            Select Case thisDB
                ' This empty branch is what leaves 7 and 9 data bits out of the list; every other
                ' enum value is offered, and "8" is selected once it has been added.
                Case Globals.SerialDataBits.DataBits_7, Globals.SerialDataBits.DataBits_9
                Case Else
                    cmbxIt1.Items.Add(CInt(thisDB))
                    cmbxIt2.Items.Add(CInt(thisDB))
                    cmbxIt3.Items.Add(CInt(thisDB))

                    cmbxIt1.SelectedIndex = cmbxIt1.FindStringExact("8")
                    cmbxIt2.SelectedIndex = cmbxIt2.FindStringExact("8")
                    cmbxIt3.SelectedIndex = cmbxIt3.FindStringExact("8")
            End Select
        Next
        
        cmbxIt1 = Me.cmbxConfigurationParity1
        cmbxIt2 = Me.cmbxConfigurationParity2
        cmbxIt3 = Me.cmbxConfigurationParity3

        cmbxIt1.Items.Clear()
        cmbxIt2.Items.Clear()
        cmbxIt3.Items.Clear()

        ' Parity items are the enum values themselves, so they display as member names, in the
        ' order GetValues returns them (sorted by value). Later code sets SelectedIndex directly
        ' from a numeric parity, so list position matches the value only while the enum runs 0, 1,
        ' 2 and so on with no gaps.
        For Each thisParity As Globals.SerialParities In [Enum].GetValues(GetType(Globals.SerialParities))
            cmbxIt1.Items.Add(thisParity)
            cmbxIt2.Items.Add(thisParity)
            cmbxIt3.Items.Add(thisParity)

            cmbxIt1.SelectedIndex = 0
            cmbxIt2.SelectedIndex = 0
            cmbxIt3.SelectedIndex = 0
        Next
    End Sub

    ''' <summary>
    ''' Same lists and defaults as the configuration set. The two sets must stay in step, since the
    ''' copy buttons transfer positions, not values.
    ''' </summary>
    Private Sub ResetDeviceSettings()
        Const strDefaultValue As String = "9600"
        Dim cmbxIt1, cmbxIt2, cmbxIt3 As ComboBox

        cmbxIt1 = Me.cmbxDeviceBaud1
        cmbxIt2 = Me.cmbxDeviceBaud2
        cmbxIt3 = Me.cmbxDeviceBaud3

        cmbxIt1.Items.Clear()
        cmbxIt2.Items.Clear()
        cmbxIt3.Items.Clear()

        For Each thisBaud As Globals.SerialBaudRates In [Enum].GetValues(GetType(Globals.SerialBaudRates))
            cmbxIt1.Items.Add(CInt(thisBaud))
            cmbxIt2.Items.Add(CInt(thisBaud))
            cmbxIt3.Items.Add(CInt(thisBaud))

            cmbxIt1.SelectedIndex = cmbxIt1.FindStringExact(strDefaultValue)
            cmbxIt2.SelectedIndex = cmbxIt2.FindStringExact(strDefaultValue)
            cmbxIt3.SelectedIndex = cmbxIt3.FindStringExact(strDefaultValue)
        Next

        cmbxIt1 = Me.cmbxDeviceDataBits1
        cmbxIt2 = Me.cmbxDeviceDataBits2
        cmbxIt3 = Me.cmbxDeviceDataBits3

        cmbxIt1.Items.Clear()
        cmbxIt2.Items.Clear()
        cmbxIt3.Items.Clear()

        For Each thisDB As Globals.SerialDataBits In [Enum].GetValues(GetType(Globals.SerialDataBits))
            Select Case thisDB
                Case Globals.SerialDataBits.DataBits_7, Globals.SerialDataBits.DataBits_9
                Case Else
                    cmbxIt1.Items.Add(CInt(thisDB))
                    cmbxIt2.Items.Add(CInt(thisDB))
                    cmbxIt3.Items.Add(CInt(thisDB))

                    cmbxIt1.SelectedIndex = cmbxIt1.FindStringExact("8")
                    cmbxIt2.SelectedIndex = cmbxIt2.FindStringExact("8")
                    cmbxIt3.SelectedIndex = cmbxIt3.FindStringExact("8")
            End Select
        Next

        cmbxIt1 = Me.cmbxDeviceParity1
        cmbxIt2 = Me.cmbxDeviceParity2
        cmbxIt3 = Me.cmbxDeviceParity3

        cmbxIt1.Items.Clear()
        cmbxIt2.Items.Clear()
        cmbxIt3.Items.Clear()

        For Each thisParity As Globals.SerialParities In [Enum].GetValues(GetType(Globals.SerialParities))
            cmbxIt1.Items.Add(thisParity)
            cmbxIt2.Items.Add(thisParity)
            cmbxIt3.Items.Add(thisParity)

            cmbxIt1.SelectedIndex = 0
            cmbxIt2.SelectedIndex = 0
            cmbxIt3.SelectedIndex = 0
        Next
    End Sub

    ''' <summary>
    ''' For each port map in the current configuration, chooses the row of boxes by port name and
    ''' selects the stored values. A map with any other name sets all three to Nothing, so it
    ''' changes nothing. If two maps share a name, the later one wins.
    ''' </summary>
    Private Sub ReadSettingsFromConfiguration()
        Dim cmbxBaud, cmbxDB, cmbxParity As Windows.Forms.ComboBox
        Dim cmbxDefault As Windows.Forms.ComboBox = Nothing

        cmbxBaud = cmbxDefault
        cmbxDB = cmbxDefault
        cmbxParity = cmbxDefault

        For Each thisPM As Globals.PortMap In frmMain.currentConfig.portMappings
            If (thisPM.portName = "RS232_1") Then
                cmbxBaud = cmbxConfigurationBaud1
                cmbxDB = cmbxConfigurationDataBits1
                cmbxParity = cmbxConfigurationParity1
            ElseIf (thisPM.portName = "RS232_2") Then
                cmbxBaud = cmbxConfigurationBaud2
                cmbxDB = cmbxConfigurationDataBits2
                cmbxParity = cmbxConfigurationParity2
            ElseIf (thisPM.portName = "RS485") Then
                cmbxBaud = cmbxConfigurationBaud3
                cmbxDB = cmbxConfigurationDataBits3
                cmbxParity = cmbxConfigurationParity3
            Else
                cmbxBaud = cmbxDefault
                cmbxDB = cmbxDefault
                cmbxParity = cmbxDefault
            End If

            If (Not cmbxBaud Is Nothing) Then
                ' BaudRate is matched as text against the Integer items. A rate that is not in the
                ' list gives -1, which leaves the box with no selection.
                cmbxBaud.SelectedIndex = cmbxBaud.FindStringExact(thisPM.portSerialParameters.BaudRate)
            End If

            If (Not cmbxDB Is Nothing) Then
                cmbxDB.SelectedIndex = cmbxDB.FindStringExact(thisPM.portSerialParameters.DataBits)
            End If

            If (Not cmbxParity Is Nothing) Then
                ' Uses the numeric parity as a list position, relying on the ordering described
                ' where the parity lists are filled.
                cmbxParity.SelectedIndex = thisPM.portSerialParameters.Parity
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns False without touching any box when no device is connected or no settings buffer
    ''' comes back. Otherwise it returns True, even if no port name matched.
    ''' </summary>
    Private Function ReadSettingsFromDevice() As Boolean
        Dim cmbxBaud As Windows.Forms.ComboBox
        Dim cmbxDB As Windows.Forms.ComboBox
        Dim cmbxParity As Windows.Forms.ComboBox

        If (Not frmMain.IsDeviceConnected()) Then
            Return (False)
        End If

        Dim CommProtSock As CommSocket = CommSocket.GetInstance()

        Dim conDetailsCP As ConnectionDetails = Nothing

        ' A Nothing buffer counts as a failed read. The load handler then disables the device and
        ' copy groups.
        Dim confBuffer As Byte() = CommProtSock.CommGetSerialSettings(conDetailsCP)
        If (confBuffer Is Nothing) Then
            Return (False)
        End If

        ' Decoding yields the same PortMap shape as the configuration, so the matching below
        ' mirrors ReadSettingsFromConfiguration, with Nothing in place of cmbxDefault.
        Dim portMappings As List(Of Globals.PortMap) = RCDevice.GetInstance.CommDataToSerialSettings(confBuffer)

        cmbxBaud = Nothing
        cmbxDB = Nothing
        cmbxParity = Nothing

        For Each thisPM As Globals.PortMap In portMappings
            If (thisPM.portName = "RS232_1") Then
                cmbxBaud = cmbxDeviceBaud1
                cmbxDB = cmbxDeviceDataBits1
                cmbxParity = cmbxDeviceParity1
            ElseIf (thisPM.portName = "RS232_2") Then
                cmbxBaud = cmbxDeviceBaud2
                cmbxDB = cmbxDeviceDataBits2
                cmbxParity = cmbxDeviceParity2
            ElseIf (thisPM.portName = "RS485") Then
                cmbxBaud = cmbxDeviceBaud3
                cmbxDB = cmbxDeviceDataBits3
                cmbxParity = cmbxDeviceParity3
            Else
                cmbxBaud = Nothing
                cmbxDB = Nothing
                cmbxParity = Nothing
            End If

            If (Not cmbxBaud Is Nothing) Then
                cmbxBaud.SelectedIndex = cmbxBaud.FindStringExact(thisPM.portSerialParameters.BaudRate)
            End If

            If (Not cmbxDB Is Nothing) Then
                cmbxDB.SelectedIndex = cmbxDB.FindStringExact(thisPM.portSerialParameters.DataBits)
            End If

            If (Not cmbxParity Is Nothing) Then
                cmbxParity.SelectedIndex = thisPM.portSerialParameters.Parity
            End If
        Next

        Return (True)
    End Function

    ''' <summary>
    ''' Writes the selected values back into the port maps fetched from
    ''' frmMain.currentConfig.portMappings, choosing boxes by port name as the read does. Maps with
    ''' other names are left untouched.
    ''' </summary>
    Private Sub ApplySettingsToConfiguration()
        Dim cmbxBaud, cmbxDB, cmbxParity As Windows.Forms.ComboBox
        Dim cmbxDefault As Windows.Forms.ComboBox = Nothing

        cmbxBaud = cmbxDefault
        cmbxDB = cmbxDefault
        cmbxParity = cmbxDefault

        For Each thisPM As Globals.PortMap In frmMain.currentConfig.portMappings
            If (thisPM.portName = "RS232_1") Then
                cmbxBaud = cmbxConfigurationBaud1
                cmbxDB = cmbxConfigurationDataBits1
                cmbxParity = cmbxConfigurationParity1
            ElseIf (thisPM.portName = "RS232_2") Then
                cmbxBaud = cmbxConfigurationBaud2
                cmbxDB = cmbxConfigurationDataBits2
                cmbxParity = cmbxConfigurationParity2
            ElseIf (thisPM.portName = "RS485") Then
                cmbxBaud = cmbxConfigurationBaud3
                cmbxDB = cmbxConfigurationDataBits3
                cmbxParity = cmbxConfigurationParity3
            Else
                cmbxBaud = cmbxDefault
                cmbxDB = cmbxDefault
                cmbxParity = cmbxDefault
            End If

            If (Not cmbxBaud Is Nothing) Then
                ' Baud and data-bit items were added as Integer, so these conversions return their
                ' numbers. If a box has no selection, SelectedItem is Nothing and CInt/CByte give
                ' 0.
                thisPM.portSerialParameters.BaudRate = CInt(cmbxBaud.SelectedItem)
            End If

            If (Not cmbxDB Is Nothing) Then
                thisPM.portSerialParameters.DataBits = CByte(cmbxDB.SelectedItem)
            End If

            If (Not cmbxParity Is Nothing) Then
                ' The parity item is the enum value, so CInt stores its underlying number, which
                ' is the form the read path turns back into an index.
                thisPM.portSerialParameters.Parity = CInt(cmbxParity.SelectedItem)
            End If
        Next

        ' The configuration now matches the boxes, so the unapplied mark is cleared.
        SetConfigurationApplyMarking(False)
    End Sub

    ''' <summary>
    ''' Builds a new list of exactly three port maps in the fixed order RS232_1, RS232_2, RS485 from
    ''' the device boxes, whatever the device reported. It encodes the list with RCDevice and sends
    ''' it through CommSetSerialSettings.
    ''' </summary>
    Private Sub ApplySettingsToDevice()
        Dim portMappings As New List(Of Globals.PortMap)

        Dim thisPM As Globals.PortMap


        thisPM = New Globals.PortMap("RS232_1")
        thisPM.portSerialParameters.BaudRate = CInt(Me.cmbxDeviceBaud1.SelectedItem)
        thisPM.portSerialParameters.DataBits = CByte(Me.cmbxDeviceDataBits1.SelectedItem)
        thisPM.portSerialParameters.Parity = CInt(Me.cmbxDeviceParity1.SelectedItem)
        portMappings.Add(thisPM)

        thisPM = New Globals.PortMap("RS232_2")
        thisPM.portSerialParameters.BaudRate = CInt(Me.cmbxDeviceBaud2.SelectedItem)
        thisPM.portSerialParameters.DataBits = CByte(Me.cmbxDeviceDataBits2.SelectedItem)
        thisPM.portSerialParameters.Parity = CInt(Me.cmbxDeviceParity2.SelectedItem)
        portMappings.Add(thisPM)

        thisPM = New Globals.PortMap("RS485")
        thisPM.portSerialParameters.BaudRate = CInt(Me.cmbxDeviceBaud3.SelectedItem)
        thisPM.portSerialParameters.DataBits = CByte(Me.cmbxDeviceDataBits3.SelectedItem)
        thisPM.portSerialParameters.Parity = CInt(Me.cmbxDeviceParity3.SelectedItem)
        portMappings.Add(thisPM)


        ' Conversion to bytes is left to RCDevice; this method only supplies the port maps.
        Dim buffer As Byte() = RCDevice.GetInstance.SerialSettingsToCommData(portMappings)


        Dim CommProtSock As CommSocket = CommSocket.GetInstance()

        Dim conDetailsCP As ConnectionDetails = Nothing

        ' A negative result means failure. In that case the Apply mark stays green, because the
        ' device was not updated and the user can retry.
        Dim ret As Integer = CommProtSock.CommSetSerialSettings(conDetailsCP, buffer)

        If (ret < 0) Then
            MsgBox("Error: Cannot apply settings to device" & vbCrLf & vbCrLf & "Can't establish connection or bad response", MsgBoxStyle.Critical)
        Else
            SetDeviceApplyMarking(False)

            MsgBox("Serial settings applied successfully to device", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Copies by position, which is meaningful only while both boxes hold the same items in the
    ''' same order. A changed index raises the destination's SelectedIndexChanged and marks its
    ''' Apply button.
    ''' </summary>
    Private Sub CopyIndexFromCombobox(ByRef cmbxSource As ComboBox, ByRef cmbxDestination As ComboBox)
        cmbxDestination.SelectedIndex = cmbxSource.SelectedIndex
    End Sub

    ''' <summary>
    ''' Same effect as CopyIndexFromCombobox, but the destination comes first in the parameter list,
    ''' so argument order decides the direction of the copy.
    ''' </summary>
    Private Sub CopyIndexToCombobox(ByRef cmbxDestination As ComboBox, _
    ByRef cmbxSource As ComboBox)
        cmbxDestination.SelectedIndex = cmbxSource.SelectedIndex
    End Sub

    Private Sub btnCopySettingsToDevice_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnCopySettingsToDevice.Click
        ' Configuration to device. Afterwards the device Apply button is marked, and the device is
        ' still unchanged until Apply is pressed.
        CopyIndexFromCombobox(Me.cmbxConfigurationBaud1, Me.cmbxDeviceBaud1)
        CopyIndexFromCombobox(Me.cmbxConfigurationBaud2, Me.cmbxDeviceBaud2)
        CopyIndexFromCombobox(Me.cmbxConfigurationBaud3, Me.cmbxDeviceBaud3)
        CopyIndexFromCombobox(Me.cmbxConfigurationDataBits1, Me.cmbxDeviceDataBits1)
        CopyIndexFromCombobox(Me.cmbxConfigurationDataBits2, Me.cmbxDeviceDataBits2)
        CopyIndexFromCombobox(Me.cmbxConfigurationDataBits3, Me.cmbxDeviceDataBits3)
        CopyIndexFromCombobox(Me.cmbxConfigurationParity1, Me.cmbxDeviceParity1)
        CopyIndexFromCombobox(Me.cmbxConfigurationParity2, Me.cmbxDeviceParity2)
        CopyIndexFromCombobox(Me.cmbxConfigurationParity3, Me.cmbxDeviceParity3)
    End Sub

    Private Sub btnCopySettingsToConfiguration_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnCopySettingsToConfiguration.Click
        ' The configuration boxes are passed as destinations here, so this copies device values
        ' into the configuration boxes.
        CopyIndexToCombobox(Me.cmbxConfigurationBaud1, Me.cmbxDeviceBaud1)
        CopyIndexToCombobox(Me.cmbxConfigurationBaud2, Me.cmbxDeviceBaud2)
        CopyIndexToCombobox(Me.cmbxConfigurationBaud3, Me.cmbxDeviceBaud3)
        CopyIndexToCombobox(Me.cmbxConfigurationDataBits1, Me.cmbxDeviceDataBits1)
        CopyIndexToCombobox(Me.cmbxConfigurationDataBits2, Me.cmbxDeviceDataBits2)
        CopyIndexToCombobox(Me.cmbxConfigurationDataBits3, Me.cmbxDeviceDataBits3)
        CopyIndexToCombobox(Me.cmbxConfigurationParity1, Me.cmbxDeviceParity1)
        CopyIndexToCombobox(Me.cmbxConfigurationParity2, Me.cmbxDeviceParity2)
        CopyIndexToCombobox(Me.cmbxConfigurationParity3, Me.cmbxDeviceParity3)
    End Sub

    Private Sub btnConfigurationApply_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnConfigurationApply.Click
        ApplySettingsToConfiguration()
    End Sub

    Private Sub btnConfigurationRevert_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnConfigurationRevert.Click
        ' No reset runs first, so boxes for ports that have no map keep whatever they currently
        ' show. The mark is cleared after the read, because the read's selections raise change
        ' events.
        ReadSettingsFromConfiguration()

        SetConfigurationApplyMarking(False)
    End Sub

    Private Sub btnConfigurationDefaults_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnConfigurationDefaults.Click
        ' Refilling the lists raises the boxes' change events, which leave the configuration Apply
        ' button marked until the defaults are applied or reverted.
        ResetConfigurationSettings()
    End Sub

    Private Sub btnDeviceApply_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnDeviceApply.Click
        ApplySettingsToDevice()
    End Sub

    Private Sub btnDeviceRevert_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnDeviceRevert.Click
        ' If the read fails, the boxes keep what they showed and the marking is left as it was.
        If (ReadSettingsFromDevice()) Then
            SetDeviceApplyMarking(False)
        End If
    End Sub

    Private Sub btnDeviceDefaults_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnDeviceDefaults.Click
        ' Only the device boxes change. The defaults reach the device only through Apply.
        ResetDeviceSettings()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub cmbxConfiguration_SelectedIndexChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles cmbxConfigurationBaud1.SelectedIndexChanged, _
    cmbxConfigurationBaud2.SelectedIndexChanged, cmbxConfigurationBaud3.SelectedIndexChanged, _
    cmbxConfigurationDataBits1.SelectedIndexChanged, cmbxConfigurationDataBits2.SelectedIndexChanged, _
    cmbxConfigurationDataBits3.SelectedIndexChanged, cmbxConfigurationParity1.SelectedIndexChanged, _
    cmbxConfigurationParity2.SelectedIndexChanged, cmbxConfigurationParity3.SelectedIndexChanged
        ' Also fires during programmatic filling and reading, which is why load, apply and revert
        ' clear the mark after they finish.
        SetConfigurationApplyMarking(True)
    End Sub

    Private Sub cmbxDevice_SelectedIndexChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles cmbxDeviceBaud1.SelectedIndexChanged, _
    cmbxDeviceBaud2.SelectedIndexChanged, cmbxDeviceBaud3.SelectedIndexChanged, _
    cmbxDeviceDataBits1.SelectedIndexChanged, cmbxDeviceDataBits2.SelectedIndexChanged, _
    cmbxDeviceDataBits3.SelectedIndexChanged, cmbxDeviceParity1.SelectedIndexChanged, _
    cmbxDeviceParity2.SelectedIndexChanged, cmbxDeviceParity3.SelectedIndexChanged
        ' Same marking for the device set. A failed device apply leaves it set.
        SetDeviceApplyMarking(True)
    End Sub

    ''' <summary>
    ''' Green flags edits not yet applied. "ButtonFace" resolves to the system color by name,
    ''' restoring the standard button look.
    ''' </summary>
    Private Sub SetConfigurationApplyMarking(ByVal marking As Boolean)
        If (marking) Then
            Me.btnConfigurationApply.BackColor = System.Drawing.Color.LightGreen
        Else
            Me.btnConfigurationApply.BackColor = System.Drawing.Color.FromName("ButtonFace")
        End If
    End Sub

    ''' <summary>
    ''' Mirrors SetConfigurationApplyMarking for the device Apply button.
    ''' </summary>
    Private Sub SetDeviceApplyMarking(ByVal marking As Boolean)
        If (marking) Then
            Me.btnDeviceApply.BackColor = System.Drawing.Color.LightGreen
        Else
            Me.btnDeviceApply.BackColor = System.Drawing.Color.FromName("ButtonFace")
        End If
    End Sub
End Class
