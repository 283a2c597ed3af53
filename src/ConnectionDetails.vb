''' <summary>
''' Holds one connection's settings: the communication method, IP address, UDP port and COM port,
''' which all start empty or at defaults until set.
''' </summary>
Public Class ConnectionDetails

    Public _CommunicationMethod As Globals.CommunicationMethods
    Public _IPAddress As String
    Public _UDPPort As Integer = CommSocket.UDP_DEFAULT_PORT
    Public _ComPort As Integer

    Sub New()
        _CommunicationMethod = MeldaVia.Globals.CommunicationMethods.No_Communication
        _IPAddress = "0.0.0.0"
        _ComPort = 1
    End Sub

    ''' <summary>
    ''' The UDP port is not a parameter here, so it keeps the default of CommSocket.UDP_DEFAULT_PORT
    ''' from its field initializer.
    ''' </summary>
    Sub New(ByVal pCommunicationMethod As Globals.CommunicationMethods, ByVal pIPAddress As String, ByVal pComPort As Integer)

        _CommunicationMethod = pCommunicationMethod
        _IPAddress = pIPAddress
        _ComPort = pComPort

    End Sub

End Class
