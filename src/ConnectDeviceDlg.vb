''' <summary>
''' Lets the user choose a device connection, either a UDP Ethernet address or a serial COM port,
''' and checks that a device answers before accepting it. On load it pre-fills the last IP address
''' from Settings. It also stores the current method and COM port from the CommSocket singleton as
''' the originals. OK validates the input, pings through CommSocket and closes with DialogResult.OK
''' only when the ping succeeds; otherwise the dialog stays open. Any other close makes FormClosing
''' put the selected method and port back to the originals, so callers should read the public fields
''' after the dialog closes.
''' </summary>
Public Class ConnectDeviceDlg
    'PRIVATE VARS ============================================================
    Private originalComPort As Integer
    ''' <summary>
    ''' Captured on load so FormClosing can undo a selection that was made but never confirmed.
    ''' </summary>
    Private originalCommunicationMethod As Globals.CommunicationMethods

    'PUBLIC VARS ============================================================
    Public selectedIPAddress As String
    Public selectedComPort As Integer
    Public selectedCommunicationMethod As Globals.CommunicationMethods

    'Button OK
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        If Me.rbnEthernet.Checked Then
            selectedCommunicationMethod = Globals.CommunicationMethods.Ethernet_UDP
            Dim ipAddress As String = Me.iptxtAddress.IPaddress()
            ' An empty address and the all-zero address are both rejected before any ping is sent.
            If (ipAddress = "") Or (ipAddress = "0.0.0.0") Then
                MsgBox("Invalid IP address", MsgBoxStyle.Critical, Nothing)
                Return
            End If
            selectedIPAddress = ipAddress

            ' The ping runs synchronously on the UI thread, so the form is disabled meanwhile to
            ' block repeat clicks and input changes.
            Me.Enabled = False
            Dim socket As CommSocket = CommSocket.GetInstance()
            ' The ping uses a new ConnectionDetails built from the dialog's input, not the
            ' socket's current connection.
            Dim newConnection As New ConnectionDetails(Globals.CommunicationMethods.Ethernet_UDP, selectedIPAddress, 0)
            Dim bSuccessful As Boolean = socket.CommPingDevice(newConnection)
            Me.Enabled = True

            ' Returning keeps the dialog open with the new method already stored; cancelling later
            ' restores the original.
            If bSuccessful = False Then
                MsgBox("No response from device", MsgBoxStyle.Critical, Nothing)
                Return
            End If

        Else
            ' The -1 value is never used, because a missing selection returns before the port is
            ' stored.
            Dim ncomPort As Integer = -1
            Dim selectedItem As COMPortItem = CType(Me.cmbComPorts.SelectedItem, COMPortItem)
            If selectedItem IsNot Nothing Then
                ncomPort = selectedItem.Number
            Else
                MsgBox("Select a COM port", MsgBoxStyle.Information, Nothing)
                Return
            End If
            selectedCommunicationMethod = Globals.CommunicationMethods.Serial_COM
            selectedComPort = ncomPort


            Me.Enabled = False
            Dim socket As CommSocket = CommSocket.GetInstance()
            Dim newConnection As New ConnectionDetails(Globals.CommunicationMethods.Serial_COM, Nothing, selectedComPort)
            Dim bSuccessful As Boolean = socket.CommPingDevice(newConnection)
            Me.Enabled = True

            If (bSuccessful = False) Then
                MsgBox("Device not connected to COM port " & ncomPort, MsgBoxStyle.Critical, Nothing)
                Return
            End If
        End If


        ' DialogResult is set before Close so FormClosing sees OK and keeps the new selection.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ConnectDeviceDlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.iptxtAddress.IPaddress = Settings.GetInstance().GetLastConnection()._IPAddress

        Me.originalCommunicationMethod = CommSocket.GetInstance().connection._CommunicationMethod
        Me.originalComPort = CommSocket.GetInstance().connection._ComPort

        Me.cmbComPorts.Items.Clear()
        ' Only names made of "COM" followed by an integer are listed. For example, "COM12" gives
        ' 12, while "COM" or "COMA" is skipped.
        For Each sPort As String In My.Computer.Ports.SerialPortNames
            If sPort.StartsWith("COM") AndAlso sPort.Length > 3 Then
                Dim nPortNo As Integer
                If Int32.TryParse(sPort.Substring(3), nPortNo) Then
                    Me.cmbComPorts.Items.Add(New COMPortItem(sPort, nPortNo))
                End If
            End If
        Next
        If Me.cmbComPorts.Items.Count > 0 Then
            ' Defaults to the first port, then switches to the last used port if it is still
            ' present.
            Me.cmbComPorts.SelectedIndex = 0

            'Select last COM port used
            For Each cpi As COMPortItem In Me.cmbComPorts.Items
                If cpi.Number = Me.originalComPort Then
                    Me.cmbComPorts.SelectedItem = cpi
                    Exit For
                End If
            Next
        End If

        ' Any method other than Serial_COM checks the Ethernet button. That raises CheckedChanged,
        ' which enables the matching group box.
        If (Me.originalCommunicationMethod = Globals.CommunicationMethods.Serial_COM) Then
            Me.rbnSerial.Checked = True
        Else
            Me.rbnEthernet.Checked = True
        End If
    End Sub

    Private Sub ConnectDeviceDlg_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Covers Cancel, the title-bar close button and any other non-OK close.
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            Me.selectedCommunicationMethod = Me.originalCommunicationMethod
            Me.selectedComPort = Me.originalComPort
        End If

    End Sub

    ''' <summary>
    ''' Both buttons share this handler, and it checks only rbnEthernet, so the result is the same
    ''' whichever button raised it.
    ''' </summary>
    Private Sub rbnConnectionMethod_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnEthernet.CheckedChanged, rbnSerial.CheckedChanged
        If Me.rbnEthernet.Checked Then
            Me.grpEthernet.Enabled = True
            Me.grpSerial.Enabled = False
        Else
            Me.grpEthernet.Enabled = False
            Me.grpSerial.Enabled = True
            ' This only warns; OK still blocks the connection with its own prompt when no port is
            ' selected.
            If Me.cmbComPorts.Items.Count = 0 Then
                MsgBox("There are no available COM ports", MsgBoxStyle.Exclamation, Nothing)
            End If
        End If
    End Sub

    Private Sub btnFactoryDefaultAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFactoryDefaultAddress.Click
        ' Only fills in the field; the address is pinged when OK is pressed.
        Me.iptxtAddress.IPaddress = "192.168.1.39"
    End Sub


    ''' <summary>
    ''' Pairs the port name with its parsed number. ToString returns the name, so the combo box
    ''' shows "COM3" while OK uses Number 3.
    ''' </summary>
    Private Class COMPortItem
        Private _name As String
        Public Property Name() As String
            Get
                Return Me._name
            End Get
            Set(ByVal value As String)
                Me._name = value
            End Set
        End Property

        Private _number As Integer
        Public Property Number() As Integer
            Get
                Return Me._number
            End Get
            Set(ByVal value As Integer)
                Me._number = value
            End Set
        End Property

        Public Sub New(ByVal name As String, ByVal number As Integer)
            Me.Name = name
            Me.Number = number
        End Sub

        Public Overrides Function ToString() As String
            Return Me.Name
        End Function
    End Class
End Class
