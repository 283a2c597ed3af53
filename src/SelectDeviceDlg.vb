''' <summary>
''' Runs a UDP device discovery through the shared CommSocket, lists the devices it finds, and
''' returns the chosen one through selectedDevice with DialogResult.OK. Discovery starts once the
''' form is first displayed and again on each Refresh click. Each DiscoverDeviceFound event appends
''' to the devices array and redraws the list, and DiscoverDeviceComplete then selects the first
''' entry. RefreshDevices rebuilds the list from devices and restores the previous selection by IP,
''' while RefreshSelectedDevice fills the detail boxes from whatever is selected.
''' </summary>
Public Class SelectDeviceDlg
    ''' <summary>
    ''' Stays Nothing unless OK or a double-click finds a selection; Load resets it, so a reused
    ''' dialog never returns an earlier pick.
    ''' </summary>
    Public selectedDevice As DeviceDetail = Nothing
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        SelectDeviceAndClose()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub SelectDeviceDlg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Setting the text raises txtTimeout_TextChanged, which clamps the value and writes it
        ' back to Settings.
        txtTimeout.Text = Settings.GetInstance().discoverTimeout
        selectedDevice = Nothing
    End Sub

    Private Sub SelectDeviceDlg_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Me.DiscoverDevices()
    End Sub

    Private Sub SelectDeviceAndClose()
        If lstDevices.SelectedIndex = -1 Then
            MsgBox("Please select a device", MsgBoxStyle.Information)
        Else
            ' The list only ever holds DeviceDetail entries added by RefreshDevices, so the Object
            ' returned by SelectedItem converts directly.
            selectedDevice = lstDevices.SelectedItem
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Dim HEADER_COLOR_DISCOVERING As Color = Color.LightGoldenrodYellow
    Dim HEADER_COLOR_FOUND As Color = Color.LightCyan
    Dim deviceAddresses() As String = Nothing
    ''' <summary>
    ''' Nothing means no devices found yet; it is cleared at the start of each discovery and grows
    ''' by one slot per found device.
    ''' </summary>
    Dim devices() As DeviceDetail = Nothing
    Private WithEvents communicationInstance As CommSocket = CommSocket.GetInstance()

    Public Sub DiscoverEventHandler2(ByVal address As String) Handles communicationInstance.GotIP

    End Sub

    Private Sub AddFictiveDevices()
        Dim d As DeviceDetail
        Dim vOrigNum As Integer = devices.Length
        ReDim Preserve devices(vOrigNum + 19)
        For i As Integer = 0 To 19
            d = New DeviceDetail()
            d.name = "Fictive device #" & i + 1
            d.ip = "192.168.1." & i
            d.motherboard = 1
            d.type = 7
            d.firmwareVersion = 256L
            devices(vOrigNum + i) = d
        Next
    End Sub
    Public Sub DiscoverDeviceFoundEventHandler(ByVal device As DeviceDetail) Handles communicationInstance.DiscoverDeviceFound
        Dim vOrigNum As Integer = If(devices Is Nothing, 0, devices.Length)
        ' The upper bound equals the old length, adding exactly one slot; when devices is Nothing,
        ' this creates a one-element array.
        ReDim Preserve devices(vOrigNum)
        devices(vOrigNum) = device
        ' True keeps the header in the discovering colour and shows the running count.
        RefreshDevices(True)
    End Sub
    Public Sub DiscoverDeviceCompleteEventHandler() Handles communicationInstance.DiscoverDeviceComplete
        RefreshDevices(False)
        If lstDevices.Items.Count > 0 Then
            lstDevices.SelectedIndex = 0
        End If
        ' Also needed when the list is empty, so that the detail boxes get cleared.
        RefreshSelectedDevice()
    End Sub
    Private Sub DiscoverDevices()
        ' Starts each run from an empty list, so results from an earlier run are not shown.
        devices = Nothing
        RefreshDevices(False)
        lblHeader.BackColor = HEADER_COLOR_DISCOVERING
        lblHeader.Text = "Discovering, please wait..."
        Me.Refresh()
        ' The setting is in seconds and the call takes milliseconds; for example, a setting of 2
        ' gives 2000.
        CommSocket.GetInstance().UDPDiscoverDevices(Settings.GetInstance().discoverTimeout * 1000, devices)
        RefreshDevices(False)
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        btnRefresh.BackColor = Color.LightGreen
        ' Keeps the button from being pressed again until DiscoverDevices returns.
        btnRefresh.Enabled = False
        DiscoverDevices()
        btnRefresh.Enabled = True
        btnRefresh.BackColor = Color.FromName("ButtonFace")
        btnRefresh.UseVisualStyleBackColor = True
    End Sub
    Private Sub btnIdentify_Click(sender As Object, e As EventArgs) Handles btnIdentify.Click
        If lstDevices.SelectedIndex = -1 Then
            MsgBox("Please select a device", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim vSelection As DeviceDetail
        Dim vCommSocket As CommSocket
        Dim vConnectionDetails As ConnectionDetails
        Dim r As Boolean

        btnIdentify.BackColor = Color.LightGreen
        btnIdentify.Enabled = False

        vSelection = lstDevices.SelectedItem
        vCommSocket = CommSocket.GetInstance()
        vConnectionDetails = New ConnectionDetails(CommunicationMethods.Ethernet_UDP, vSelection.ip, 0)
        ' The button is restored before any failure message, so it is usable again even after an
        ' error.
        r = vCommSocket.CommPingDevice(vConnectionDetails)

        btnIdentify.Enabled = True
        btnIdentify.BackColor = Color.FromName("ButtonFace")
        btnIdentify.UseVisualStyleBackColor = True

        If Not r Then
            MsgBox("Identification failed", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub lstDevices_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstDevices.SelectedIndexChanged
        RefreshSelectedDevice()
    End Sub

    Private Sub lstDevices_DoubleClick(sender As Object, e As EventArgs) Handles lstDevices.DoubleClick
        SelectDeviceAndClose()
    End Sub

    Private Sub RefreshSelectedDevice()
        Dim vSelection As DeviceDetail
        Dim vDeviceProperties As DeviceProperties
        If lstDevices.SelectedIndex = -1 Then
            txtDeviceIP.Clear()
            txtDeviceName.Clear()
            txtDeviceType.Clear()
            txtDeviceFirmwareVersion.Clear()
        Else
            vSelection = lstDevices.SelectedItem
            ' The displayed type name comes from the motherboard and type codes, not from a stored
            ' name.
            vDeviceProperties = New DeviceProperties(GetTypeByDeviceFactorySettings(vSelection.motherboard, vSelection.type))
            txtDeviceIP.Text = vSelection.ip
            txtDeviceName.Text = vSelection.name
            txtDeviceType.Text = vDeviceProperties.Name
            txtDeviceFirmwareVersion.Text = GetFirmwareVersionString(vSelection.firmwareVersion)
        End If
    End Sub
    Private Sub RefreshDevices(Optional ByVal isDiscovering As Boolean = False)
        Dim vOrigCount As Integer
        ' Captured before Items.Clear, because clearing the list drops the selection.
        Dim vSelectedDevice As DeviceDetail = lstDevices.SelectedItem
        Dim vSelectedItem As Integer = lstDevices.SelectedIndex
        vOrigCount = If(devices Is Nothing, 0, devices.Length)
        If isDiscovering Then
            lblHeader.BackColor = HEADER_COLOR_DISCOVERING
            lblHeader.Text = "Discovering, please wait... (" & vOrigCount & ")"
        Else
            lblHeader.BackColor = HEADER_COLOR_FOUND
            If vOrigCount = 0 Then
                lblHeader.Text = "No visible devices"
            ElseIf vOrigCount = 1 Then
                lblHeader.Text = "Listing " & vOrigCount & " device"
            Else
                lblHeader.Text = "Listing " & vOrigCount & " devices"
            End If

        End If


        lstDevices.Items.Clear()
        For i As Integer = 0 To vOrigCount - 1
            ' Nothing slots in the array are skipped and never reach the list.
            If Not devices(i) Is Nothing Then
                lstDevices.Items.Add(devices(i))
            End If
        Next
        If Not vSelectedDevice Is Nothing Then
            For i As Integer = 0 To lstDevices.Items.Count - 1
                ' Matching by IP keeps a device selected even when it arrives as a new object; if
                ' two entries share an IP, the first one wins.
                If DirectCast(lstDevices.Items(i), DeviceDetail).ip = vSelectedDevice.ip Then
                    lstDevices.SelectedIndex = i
                    Exit For
                End If
            Next
        End If
        ' Called even when nothing is re-selected, so stale details are cleared.
        RefreshSelectedDevice()
        ' Lets the form repaint and handle input between discovery events.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub txtTimeout_TextChanged(sender As Object, e As EventArgs) Handles txtTimeout.TextChanged
        Dim vNum As Integer
        If Integer.TryParse(txtTimeout.Text, vNum) Then
            ' Clamps the value to 1 through 10, so "0" becomes 1 and "25" becomes 10. Writing Text
            ' back re-enters this handler, which then finds the value already in range.
            If vNum < 1 Then vNum = 1
            If vNum > 10 Then vNum = 10
            txtTimeout.Text = vNum
            Settings.GetInstance().discoverTimeout = vNum
        Else
            ' Any non-numeric text, including an empty box, falls back to 2 seconds.
            vNum = 2
            txtTimeout.Text = vNum
            Settings.GetInstance().discoverTimeout = vNum
        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles tmrDiscoverDevicesOld.Tick
        ' Shows CommSocket.th_devices between start and end marker strings; these are strings, not
        ' DeviceDetail entries like the ones RefreshDevices adds.
        lstDevices.Items.Clear()
        lstDevices.Items.Add(" < START >")

        If CommSocket.GetInstance().th_devices IsNot Nothing Then
            lstDevices.Items.AddRange(CommSocket.GetInstance().th_devices)
        End If

        lstDevices.Items.Add(" <  END  >")
    End Sub
End Class
