' Lets the user pick a discovered network controller from a tree, shows its details, and draws a
' clickable keyboard of its buttons colored by LED state. The devices array is the single source
' for the tree: load, discovery and the DiscoverDeviceFound event all change it and then call
' RefreshSiteTree. RefreshSiteTree turns each entry into a PlaceItem stored in a node's Tag, and
' every selection change runs RefreshSelectedPlaceItem. That method fills the detail fields,
' samples display status, rebuilds and recolors the keyboard, and opens a UDP session to the
' selected IP. Replies arrive on a worker thread and reach the header label through HandleMessage.
Imports System.Net
Imports System.Net.Sockets

Public Class SiteManagerDlg

    ''' <summary>
    ''' Fill colors for unlit and lit keyboard buttons; each button's border is derived from the
    ''' fill through GetColorRelativeABS with an offset of -48.
    ''' </summary>
    Private COLOR_DEVICE_LED_OFF As Color = Color.FromArgb(208, 208, 200)
    Private COLOR_DEVICE_LED_ON As Color = Color.FromArgb(255, 255, 0)

    ''' <summary>
    ''' Reset on load; HandleDeviceButtonClick declares a local of the same name, so it does not
    ''' read this field.
    ''' </summary>
    Public selectedDevice As Globals.DeviceDetail = Nothing
    Private deviceAddresses() As String = Nothing
    ''' <summary>
    ''' Backing list for the tree, grown with ReDim Preserve; RefreshSiteTree and
    ''' DiscoverDeviceFoundEventHandler treat Nothing as zero devices.
    ''' </summary>
    Private devices() As Globals.DeviceDetail = Nothing
    Private _siteOverview As Globals.SiteOverview = New Globals.SiteOverview

    ' config stuff
    Public _activeIep As IPEndPoint = Nothing
    ''' <summary>
    ''' At most one client is held here; ConnectDevice always calls DisconnectDevice before
    ''' replacing it.
    ''' </summary>
    Public _activeUdpClient As UdpClient = Nothing
    Public _receiveCallback As AsyncCallback
    Public _receiveState As Object
    Public _receiveReturnValue As IAsyncResult
    Public _receiveSocket As Socket = Nothing
    Public _receiveBuffer As Byte() = New Byte(5000) {}

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
    End Sub

    ''' <summary>
    ''' Setting DialogResult before Close makes a ShowDialog caller receive Cancel.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Assigning txtTimeout.Text raises txtTimeout_TextChanged, so the stored timeout is clamped
    ''' and written back before the tree is built.
    ''' </summary>
    Private Sub SelectDeviceDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtTimeout.Text = Settings.GetInstance.discoverTimeout
        selectedDevice = Nothing
        ' ReDim with upper bound 0 gives a one-element array, seeded with a single device.
        ReDim devices(0)
        devices(0) = New Globals.DeviceDetail
        devices(0).name = "Test Device"
        devices(0).ip = "192.168.1.39"
        devices(0).motherboard = 1
        devices(0).type = 7

        RefreshSiteTree()
    End Sub

    ''' <summary>
    ''' Opens the single active UDP session: the old client is closed, a fixed seven-byte message
    ''' goes to the device's address, and an asynchronous receive loop is started on the new client.
    ''' </summary>
    Private Sub ConnectDevice(ByVal iep As System.Net.IPEndPoint)

        DisconnectDevice()

        _activeIep = iep

        Dim message As Byte() = New Byte() {0, 0, &H0, &H0, &H0, &H0, &H0}
        ' The port carried in iep is discarded and a fixed port is used instead, which is why
        ' callers can pass port 0.
        iep = New IPEndPoint(iep.Address, 2243)
        _activeUdpClient = New UdpClient()
        ' A connected UdpClient can Send without an endpoint and only receives datagrams from that
        ' peer.
        _activeUdpClient.Connect(iep)
        _activeUdpClient.Send(message, 7)

        ' The client is passed as state so the callback ends the receive on that same client.
        _receiveReturnValue = _activeUdpClient.BeginReceive(AddressOf MessageReceivedCallback, _activeUdpClient)
    End Sub

    ''' <summary>
    ''' Clears the endpoint even when no client exists. Closing the client makes a pending
    ''' BeginReceive complete, and the callback catches the resulting ObjectDisposedException.
    ''' </summary>
    Private Sub DisconnectDevice()

        _activeIep = Nothing

        If _activeUdpClient Is Nothing Then
            Exit Sub
        End If

        _activeUdpClient.Close()
        _activeUdpClient = Nothing
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread for each datagram. It ends the receive and immediately arms the
    ''' next one on the same client, then reports the reply length through HandleMessage, which
    ''' marshals to the UI thread.
    ''' </summary>
    Private Sub MessageReceivedCallback(ByVal result As IAsyncResult)

        'End the receive operation.

        Dim client As UdpClient = CType(result.AsyncState, UdpClient)
        Dim remoteIep As IPEndPoint = Nothing
        Dim receiveBytes As [Byte]() = Nothing
        Try
            ' EndReceive fills remoteIep with the sender's endpoint.
            receiveBytes = client.EndReceive(result, remoteIep)

            'Restart the receive operation.
            _receiveReturnValue = client.BeginReceive(AddressOf MessageReceivedCallback, client)
        Catch ex As ObjectDisposedException
            Exit Sub
        Catch ex As SocketException
            Exit Sub
        End Try

        Dim s As String = ""
        For i As Integer = 0 To (receiveBytes.Length - 1)
            If s <> "" Then s += ","
            s &= i
        Next i

        'Process the received data.
        HandleMessage("got message length " & receiveBytes.Length)
    End Sub

    ''' <summary>
    ''' Safe to call from any thread. Off the UI thread it posts itself to the label's thread with
    ''' BeginInvoke and returns at once; the posted call then passes the InvokeRequired check and
    ''' sets the text.
    ''' </summary>
    Public Sub HandleMessage(ByVal message As String)

        If lblHeader.InvokeRequired Then
            lblHeader.BeginInvoke(New Action(Of String)(AddressOf HandleMessage), message)
            Exit Sub
        End If
        lblHeader.Text = message

    End Sub

    ''' <summary>
    ''' The singleton's GotIP and DiscoverDeviceFound events reach this dialog through the Handles
    ''' clauses below.
    ''' </summary>
    WithEvents communicationInstance As CommSocket = CommSocket.GetInstance()

    Public Sub DiscoverEventHandler2(ByVal address As String) Handles communicationInstance.GotIP
    End Sub

    ''' <summary>
    ''' Appends four generated entries and requires devices to be non-Nothing. With one existing
    ''' device, ReDim Preserve grows the upper bound to 4, and the new entries fill indexes 1 to 4.
    ''' The MAC suffix is the index padded to two digits, for example "03". A firmwareVersion of 255
    ''' later shows as version 0.255.
    ''' </summary>
    Private Sub AddFictiveDevices()
        ' add fictive devices
        Dim countDevicesToAdd As Integer = 4
        Dim curCountDevices As Integer = devices.Length
        ReDim Preserve devices(curCountDevices + countDevicesToAdd - 1)
        For i As Integer = 0 To (countDevicesToAdd - 1)
            Dim d As New Globals.DeviceDetail
            d.name = "Fictive device #" & (i + 1)
            d.ip = "192.168.254." & i
            d.motherboard = 1
            d.mac = "FF.00.00.00.00." & i.ToString.PadLeft(2, "0")
            d.type = 7
            d.firmwareVersion = 255
            devices(curCountDevices + i) = d
        Next i
    End Sub

    ''' <summary>
    ''' Appends one device and rebuilds the tree. When devices is Nothing, length is 0 and ReDim
    ''' Preserve devices(0) creates the first slot.
    ''' </summary>
    Public Sub DiscoverDeviceFoundEventHandler(ByVal device As Globals.DeviceDetail) Handles communicationInstance.DiscoverDeviceFound
        Dim length As Integer = If(devices Is Nothing, 0, devices.Length)
        ReDim Preserve devices(length)

        devices(length) = device

        RefreshSiteTree()
    End Sub

    ''' <summary>
    ''' A local siteOverview is populated here, but the tree is built only from Me.devices. The list
    ''' is emptied and shown empty, discovery runs with the stored timeout in seconds times 1000 (2
    ''' becomes 2000), and the tree is rebuilt from whatever Me.devices holds afterwards.
    ''' </summary>
    Private Sub DiscoverNetworkItems()

        ' This local shadows the devices field, so the field is reached below as Me.devices.
        Dim devices As Globals.Place
        Dim device As Globals.PlaceItem
        Dim siteOverview As New Globals.SiteOverview

        ' BUILDING
        devices = New Globals.Place("Building A")
        siteOverview.Places.Root.Nodes.Add(New Globals.DataTreeNode(siteOverview.Places.Root, devices))

        ' ROOM 1
        devices = New Globals.Place("Room 101")
        device = New Globals.PlaceItem
        device.Name = "Sony Projector SPJ-1000"
        devices.Items.Add(device)
        device = New Globals.PlaceItem
        device.Name = "Telvilor Scaler VP-419xl"
        devices.Items.Add(device)
        siteOverview.Places.Root.Nodes.Item(0).Nodes.Add( _
            New Globals.DataTreeNode(siteOverview.Places.Root, devices))


        ' ROOM 2
        devices = New Globals.Place("Room 102")
        device = New Globals.PlaceItem
        device.Name = "Toshiba LCD BT-4242"
        devices.Items.Add(device)
        device = New Globals.PlaceItem
        device.Name = "Telvilor RC-8IR"
        device.Type = Globals.PlaceItem.ItemTypes.CONTROLLER
        device.MACAddress = New Globals.MACAddress
        device.IPAddress = New Globals.IPAddress("192.168.2.39")
        device.ControllerType = Globals.DeviceTypes.RC8IR
        devices.Items.Add(device)
        siteOverview.Places.Root.Nodes.Item(0).Nodes.Add( _
            New Globals.DataTreeNode(siteOverview.Places.Root, devices))


        ' Emptying the list first makes the following refresh show "0 device(s)" while discovery
        ' is in progress.
        Me.devices = Nothing
        RefreshSiteTree()

        lblHeader.Text = "Discovering devices, please wait..."

        ' Refresh repaints synchronously, so the header text and empty tree are visible before the
        ' discovery call starts.
        Me.Refresh()

        CommSocket.GetInstance().UDPDiscoverDevices(Settings.GetInstance().discoverTimeout * 1000, Me.devices)

        If (Me.devices Is Nothing) Then
            ' An upper bound of -1 yields a zero-length array, so Length and ReDim Preserve work
            ' on it later.
            ReDim Me.devices(-1)
        End If

        RefreshSiteTree()

    End Sub

    ''' <summary>
    ''' The button is disabled and tinted for as long as DiscoverNetworkItems runs, then restored
    ''' after it returns.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        btnRefresh.BackColor = Color.LightGreen
        btnRefresh.Enabled = False
        DiscoverNetworkItems()
        btnRefresh.Enabled = True
        ' Resetting UseVisualStyleBackColor returns the button to its themed look after the custom
        ' tint.
        btnRefresh.BackColor = Color.FromName("ButtonFace")
        btnRefresh.UseVisualStyleBackColor = True

    End Sub

    ''' <summary>
    ''' Returns the selected node's Tag as a PlaceItem. The "Site" root has no Tag, so it yields
    ''' Nothing, and no selection also yields Nothing.
    ''' </summary>
    Private Function GetSelectedDevice() As Globals.PlaceItem

        Dim nd As TreeNode = SiteTreeView.SelectedNode
        If Not nd Is Nothing Then
            Return CType(nd.Tag, Globals.PlaceItem)
        End If

        Return Nothing
    End Function

    Private Sub btnIdentify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIdentify.Click
    End Sub

    Private Sub lstDevices_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RefreshSelectedPlaceItem()
    End Sub

    ''' <summary>
    ''' Every selection change and every tree rebuild ends up here. Details show only for controller
    ''' items; anything else clears the fields. The display status and keyboard are then refreshed,
    ''' and a non-empty IP field opens a new UDP session.
    ''' </summary>
    Private Sub RefreshSelectedPlaceItem()
        Dim nd As TreeNode = SiteTreeView.SelectedNode
        If nd Is Nothing OrElse nd.Tag Is Nothing OrElse _
            Not TypeOf (nd.Tag) Is Globals.PlaceItem OrElse _
            (CType(nd.Tag, Globals.PlaceItem).Type <> Globals.PlaceItem.ItemTypes.CONTROLLER) Then
            txtDeviceIP.Clear()
            txtDeviceMAC.Clear()
            txtDeviceName.Clear()
            txtDeviceType.Clear()
            txtDeviceFirmwareVersion.Clear()
        Else
            Dim selDevice As Globals.PlaceItem = CType(nd.Tag, Globals.PlaceItem)
            txtDeviceIP.Text = selDevice.IPAddress.ToString
            txtDeviceMAC.Text = selDevice.MACAddress.ToString
            txtDeviceName.Text = selDevice.Name
            txtDeviceType.Text = New Globals.DeviceProperties(selDevice.ControllerType).Name
            If Not selDevice.Version Is Nothing Then
                ' Shows Major.Minor; for example, a firmwareVersion of 258 becomes version 1.2 in
                ' RefreshSiteTree and displays "1.2".
                txtDeviceFirmwareVersion.Text = selDevice.Version.Major & "." & selDevice.Version.Minor
            Else
                txtDeviceFirmwareVersion.Clear()
            End If

        End If
        RefreshDisplayStatus()
        BuildDeviceKeyboard(pnlDeviceKeyboard)
        pnlDeviceKeyboard.BackColor = Color.FromArgb(96, 96, 96)
        RefreshDeviceKeyboard(pnlDeviceKeyboard)

        ' Port 0 is only a placeholder because ConnectDevice replaces it with its fixed port.
        If txtDeviceIP.Text <> "" Then
            Dim addr As System.Net.IPAddress = Nothing
            System.Net.IPAddress.TryParse(txtDeviceIP.Text, addr)
            Dim iep As System.Net.IPEndPoint = New System.Net.IPEndPoint(addr, 0)
            ConnectDevice(iep)
        End If

    End Sub

    ''' <summary>
    ''' Holds sample display readings that are drawn at random each time an instance is created, not
    ''' read from a device.
    ''' </summary>
    Private Class DeviceStatus
        Public buttonsCount As Integer
        Public buttonsStatus As New List(Of Integer)
        Public displayPower As String
        Public displayLampLife As String
        Public displayCurrentInput As String

        Public Sub New()
            Randomize(Now.Ticks)
            Dim rn As Single = Rnd()
            ' One uniform draw splits the power state: below 0.9 gives ON (90%), below 0.99 gives
            ' STANDBY (9%), and the rest gives N/A (1%).
            If rn < 0.9 Then
                Me.displayPower = "ON"
            ElseIf rn < 0.99 Then
                Me.displayPower = "STANDBY"
            Else
                Me.displayPower = "N/A"
            End If

            rn = Rnd()
            ' A value from 0 to 1000, rounded and stored as text through implicit conversion.
            Me.displayLampLife = Math.Round(rn * 1000)

            rn = Rnd()
            ' The input kind is CV 60%, Y/C 15% or VGA 25%, and an input number follows the
            ' prefix.
            If rn < 0.6 Then
                Me.displayCurrentInput = "CV "
            ElseIf rn < 0.75 Then
                Me.displayCurrentInput = "Y/C "
            Else
                Me.displayCurrentInput = "VGA "
            End If

            ' Rnd is below 1, so Floor(Rnd*4)+1 is 1 to 4; a draw of 0.8 gives Floor(3.2)+1 = 4.
            Me.displayCurrentInput &= Math.Floor(Rnd() * 4) + 1
        End Sub
    End Class
    ''' <summary>
    ''' Each call samples a fresh random DeviceStatus, so the labels change on every refresh.
    ''' </summary>
    Private Sub RefreshDisplayStatus()
        Dim st As New DeviceStatus()
        Me.lblDisplayPower.Text = st.displayPower
        Me.lblDisplayLampLife.Text = st.displayLampLife
        Me.lblDisplayCurrentInput.Text = st.displayCurrentInput
    End Sub
    ''' <summary>
    ''' Recursively mirrors a DataTreeNode into a TreeNode. A Place shows its name and its items as
    ''' leaf nodes, other data shows "N/A", and item leaves are added before child data nodes.
    ''' </summary>
    Private Sub FillTreeNodes( _
        ByVal vTreeNode As TreeNode, _
        ByVal dTreeNode As Globals.DataTreeNode _
    )

        vTreeNode.Tag = dTreeNode.Data
        Dim s As String = "N/A"

        If TypeOf (dTreeNode.Data) Is Globals.Place Then
            s = CType(dTreeNode.Data, Globals.Place).Name
        End If
        vTreeNode.Text = s
        ' Clearing first means refilling an already populated node does not duplicate its
        ' children.
        vTreeNode.Nodes.Clear()

        If TypeOf (dTreeNode.Data) Is Globals.Place Then
            Dim place As Globals.Place = CType(dTreeNode.Data, Globals.Place)
            For Each pi As Globals.PlaceItem In place.Items
                Dim pin As TreeNode = New TreeNode()
                pin.Tag = pi
                pin.Text = pi.Name
                vTreeNode.Nodes.Add(pin)
            Next pi
        End If

        For Each nd As Globals.DataTreeNode In dTreeNode.Nodes
            Dim ntn As TreeNode = New TreeNode
            ' The child is attached before it is filled, so siblings keep the order of
            ' dTreeNode.Nodes.
            vTreeNode.Nodes.Add(ntn)
            FillTreeNodes(ntn, nd)
        Next nd

    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree from devices under a single "Site" root. Clearing the nodes drops
    ''' the selection, so the closing RefreshSelectedPlaceItem finds no selection and clears the
    ''' fields and keyboard.
    ''' </summary>
    Private Sub RefreshSiteTree()
        Dim selDev As Globals.PlaceItem = GetSelectedDevice()
        Dim deviceLength As Integer = If(Not devices Is Nothing, devices.Length, 0)
        lblHeader.Text = "Currently listing " & deviceLength & " device(s)"

        SiteTreeView.Nodes.Clear()
        SiteTreeView.Nodes.Add("Site")
        For i As Integer = 0 To (deviceLength - 1)
            Dim tn As New TreeNode
            Dim pi As New Globals.PlaceItem
            pi.Name = devices(i).name
            pi.Type = Globals.PlaceItem.ItemTypes.CONTROLLER
            pi.MACAddress = New Globals.MACAddress(devices(i).mac)
            pi.IPAddress = New Globals.IPAddress(devices(i).ip)
            ' Splits the firmware value into high and low bytes; 258 gives Floor(258/256)=1 and
            ' 258 Mod 256=2, so the version is 1.2.
            pi.Version = New Version(Math.Floor(devices(i).firmwareVersion / 256), devices(i).firmwareVersion Mod 256)
            pi.ControllerType = Globals.GetTypeByDeviceFactorySettings(devices(i).motherboard, devices(i).type)
            tn.Tag = pi
            ' The node key is the entry's index in devices.
            tn.Name = i
            tn.Text = (devices(i).name & " [" & devices(i).ip & "]")
            SiteTreeView.Nodes.Item(0).Nodes.Add(tn)
        Next i
        SiteTreeView.ExpandAll()
        RefreshSelectedPlaceItem()
        ' DoEvents processes pending window messages, so other handlers can run before this method
        ' returns.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Rebuilds the panel's buttons from the selected controller's GUI layout, scaled by 0.75. Each
    ''' button is offset so the controls area sits centered within the scaled GUI bounds, and the
    ''' panel is then resized to those bounds and centered. For example, a GUI width of 400 and
    ''' controls width of 320 give originLeft = 80*0.75/2 = 30, so a button at x=100 lands at 75+30
    ''' = 105.
    ''' </summary>
    Private Sub BuildDeviceKeyboard(ByVal pnl As Panel)
        Dim selDev As Globals.PlaceItem = GetSelectedDevice()
        Dim clear As Boolean = False
        If selDev Is Nothing Then
            clear = True
        ElseIf (selDev.Type <> Globals.PlaceItem.ItemTypes.CONTROLLER) Then
            clear = True
        End If
        If (clear) Then
            RemoveAndDisposeControls(pnl)
            Exit Sub
        End If

        Dim dp As New Globals.DeviceProperties(selDev.ControllerType)
        ' här: skapa layout knappar oxh sätt deras våra
        Dim scale As Single = 0.75
        Dim originLeft As Integer
        Dim originTop As Integer

        RemoveAndDisposeControls(pnl)
        For Each btn As Globals.DeviceButtonGUI In dp.GUI.Buttons
            Dim pb As New Button
            ' Queries the device for each button's label, but the result is used only when the
            ' layout's caption is empty. In that case it is written back into btn.Caption.
            Dim btnText As String = CommSocket.GetInstance().CommGetButtonLabel(New ConnectionDetails(Globals.CommunicationMethods.Ethernet_UDP, selDev.IPAddress.ToString, 0), btn.Index)
            If String.IsNullOrEmpty(btn.Caption) Then btn.Caption = btnText

            pb.Size = btn.Dimensions
            pb.Location = btn.Position
            pb.BackColor = COLOR_DEVICE_LED_OFF
            pb.Tag = btn
            pb.FlatStyle = FlatStyle.Flat
            pb.FlatAppearance.BorderSize = 2
            pb.FlatAppearance.BorderColor = Color.FromArgb(144, 144, 144)

            ' The origin depends only on dp, so it is the same for every button.
            originLeft = (dp.GUI.Dimensions.Width - dp.GUI.ControlsArea.Width) * scale / 2
            originTop = (dp.GUI.Dimensions.Height - dp.GUI.ControlsArea.Height) * scale / 2
            pb.Size = New Size(pb.Size.Width * scale, pb.Size.Height * scale)
            pb.Location = New Point(pb.Location.X * scale + originLeft, pb.Location.Y * scale + originTop)

            AddHandler pb.Click, AddressOf HandleDeviceButtonClick
            AddHandler pb.MouseMove, AddressOf HandleDeviceButtonMouseMove
            AddHandler pb.MouseLeave, AddressOf HandleDeviceButtonMouseLeave

            ' The label fills the button width and is 20 pixels taller, shifted up by 10, so its
            ' text stays vertically centered. It is disabled and transparent over the button.
            Dim l As New Globals.LabelForButton()
            pb.Controls.Clear()
            pb.Controls.Add(l)
            l.TextAlign = ContentAlignment.MiddleCenter
            l.AutoSize = False
            l.Width = l.Parent.Width
            l.Height = l.Parent.Height + 20
            l.Left = 0
            l.Top = -10
            l.Enabled = False
            l.BackColor = Color.Transparent
            l.ForeColor = Color.Black
            l.Text = btn.Caption
            l.Font = btn.Font
            pnl.Controls.Add(pb)
        Next btn

        ' Centering uses the panel's width and height before the resizing below; a 500-pixel panel
        ' and a GUI width of 400 give (500-300)/2 = 100.
        originLeft = (pnlDeviceKeyboard.Width - (dp.GUI.Dimensions.Width * scale)) / 2
        originTop = (pnlDeviceKeyboard.Height - (dp.GUI.Dimensions.Height * scale)) / 2

        pnl.Width = (dp.GUI.Dimensions.Width * scale)
        pnl.Height = (dp.GUI.Dimensions.Height * scale)
        pnl.Left = originLeft
        pnl.Top = originTop

        ' The caller sets its own BackColor right after this method returns, replacing this gray.
        pnl.BackColor = Color.Gray

    End Sub

    ''' <summary>
    ''' Colors each keyboard button from the device's LED status bytes. A button's Index is 1-based,
    ''' so Index 3 reads byte 2, and a value of 1 means lit. When no status comes back, the current
    ''' colors stay as they are.
    ''' </summary>
    Private Sub RefreshDeviceKeyboard(ByVal pnl As Panel)

        Dim selDev As Globals.PlaceItem = GetSelectedDevice()
        Dim clear As Boolean = False
        If selDev Is Nothing Then
            clear = True
        ElseIf (selDev.Type <> Globals.PlaceItem.ItemTypes.CONTROLLER) Then
            clear = True
        End If
        If (clear) Then
            Exit Sub
        End If

        Dim ledsStatusR As Byte() = CommSocket.GetInstance().CommGetLedsStatus(New ConnectionDetails(Globals.CommunicationMethods.Ethernet_UDP, selDev.IPAddress.ToString, 0))
        If ledsStatusR Is Nothing Then Exit Sub

        For Each ctl As Control In pnl.Controls
            If Not TypeOf ctl Is Button Then Continue For
            If ctl.Tag Is Nothing Then Continue For
            If Not TypeOf (ctl.Tag) Is Globals.DeviceButtonGUI Then Continue For
            Dim db As Globals.DeviceButtonGUI = CType(ctl.Tag, Globals.DeviceButtonGUI)
            If (ledsStatusR(db.Index - 1) = 1) Then
                ctl.BackColor = COLOR_DEVICE_LED_ON
                CType(ctl, Button).FlatAppearance.BorderColor = Globals.GetColorRelativeABS(COLOR_DEVICE_LED_ON, -48)
            Else
                ctl.BackColor = COLOR_DEVICE_LED_OFF
                CType(ctl, Button).FlatAppearance.BorderColor = Globals.GetColorRelativeABS(COLOR_DEVICE_LED_OFF, -48)
            End If
        Next ctl

    End Sub
    ''' <summary>
    ''' Sends a test command for the clicked button's Index to the selected controller, then rereads
    ''' the LED states so the keyboard shows the result.
    ''' </summary>
    Private Sub HandleDeviceButtonClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim selectedDevice As Globals.PlaceItem = GetSelectedDevice()
        If selectedDevice Is Nothing Then Exit Sub
        If selectedDevice.Type <> Globals.PlaceItem.ItemTypes.CONTROLLER Then Exit Sub
        If Not (TypeOf (sender) Is Button) OrElse _
            Not (TypeOf (CType(sender, Button).Tag) Is Globals.DeviceButtonGUI) Then Exit Sub
        Dim deviceButton As Globals.DeviceButtonGUI = CType(CType(sender, Button).Tag, Globals.DeviceButtonGUI)


        If deviceButton Is Nothing Then Exit Sub


        Dim ipaddr As Globals.IPAddress = selectedDevice.IPAddress

        Dim ledInt As Integer = deviceButton.Index()

        Dim c As New ConnectionDetails(Globals.CommunicationMethods.Ethernet_UDP, ipaddr.ToString, 0)
        Dim testButtonR As Integer = CommSocket.GetInstance().CommTestButton(c, ledInt)

        RefreshDeviceKeyboard(pnlDeviceKeyboard)
    End Sub

    ''' <summary>
    ''' The tooltip shows the button's Description and is shown again on every move, 8 and 22 pixels
    ''' from the cursor, so it follows the mouse.
    ''' </summary>
    Private Sub HandleDeviceButtonMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        If Not TypeOf (sender) Is Button OrElse CType(sender, Button).Tag Is Nothing OrElse _
            Not TypeOf (CType(sender, Button).Tag) Is Globals.DeviceButtonGUI Then Exit Sub

        Dim pb As Button = CType(sender, Button)
        Dim ctl As Globals.DeviceButtonGUI = CType(pb.Tag, Globals.DeviceButtonGUI)

        If Not tipDeviceButtonLabel.Active Then tipDeviceButtonLabel.Active = True

        Dim s As String = ctl.Description
        tipDeviceButtonLabel.Show(s, sender, e.X + 8, e.Y + 22)
    End Sub

    ''' <summary>
    ''' The tooltip is hidden and replaced by a fresh inactive instance with no delay; the next
    ''' MouseMove activates it again.
    ''' </summary>
    Private Sub HandleDeviceButtonMouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim pb As Button = CType(sender, Button)

        tipDeviceButtonLabel.Hide(sender)
        If tipDeviceButtonLabel.Active Then
            tipDeviceButtonLabel.Active = False
        End If
        tipDeviceButtonLabel.RemoveAll()
        tipDeviceButtonLabel.Dispose()
        tipDeviceButtonLabel = New ToolTip
        tipDeviceButtonLabel.AutomaticDelay = 0
        tipDeviceButtonLabel.Active = False

    End Sub

    ''' <summary>
    ''' Clamps the timeout to 1 to 10 seconds, and any non-integer text, including an empty box,
    ''' becomes 2. Writing Text back raises this handler once more; for "25" the second pass sees
    ''' "10", which is valid and unchanged, so the cycle stops.
    ''' </summary>
    Private Sub txtTimeout_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTimeout.TextChanged
        Dim t As Integer
        If Integer.TryParse(txtTimeout.Text, t) Then
            If t < 1 Then t = 1
            If t > 10 Then t = 10
            txtTimeout.Text = t
            Settings.GetInstance.discoverTimeout = t
        Else
            ' we fallback from incorrect settings to 2 seconds
            t = 2
            txtTimeout.Text = t
            Settings.GetInstance.discoverTimeout = t
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDiscoverDevicesOld.Tick
    End Sub

    ''' <summary>
    ''' Keyboard or mouse selection changes both refresh the details and reconnect.
    ''' </summary>
    Private Sub SiteTreeView_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles SiteTreeView.AfterSelect

        RefreshSelectedPlaceItem()

    End Sub

    ''' <summary>
    ''' A TreeView does not select on right-click by default, so this selects the node under the
    ''' cursor for either the left or the right button.
    ''' </summary>
    Private Sub SiteTreeView_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SiteTreeView.MouseDown
        If (e.Button <> Windows.Forms.MouseButtons.Left) And (e.Button <> Windows.Forms.MouseButtons.Right) Then Exit Sub

        Dim selectedNode As TreeNode = SiteTreeView.GetNodeAt(e.Location)
        If selectedNode Is Nothing Then
            Exit Sub
        End If

        SiteTreeView.SelectedNode = selectedNode

    End Sub

    ''' <summary>
    ''' Resamples the display status and recolors LEDs without rebuilding the buttons or
    ''' reconnecting.
    ''' </summary>
    Private Sub btnRefreshDisplayStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshDisplayStatus.Click
        RefreshDisplayStatus()
        RefreshDeviceKeyboard(pnlDeviceKeyboard)
    End Sub

    Private Sub test1()

        Dim RecvEndPoint As New IPEndPoint(New System.Net.IPAddress(CLng("192.168.1.39")), CInt(0))

        ' Create the UDP-connection.
        Dim receiveClient As New UdpClient(RecvEndPoint)

    End Sub

End Class
