''' <summary>
''' A serial line by COM port number, opened through System.IO.Ports.SerialPort.
''' </summary>
Public Class Rs232

    Public Enum DataStopBit
        StopBit_1 = IO.Ports.StopBits.One
        StopBit_2 = IO.Ports.StopBits.Two
    End Enum

    Public Enum DataParity
        Parity_None = IO.Ports.Parity.None
        Parity_Odd = IO.Ports.Parity.Odd
        Parity_Even = IO.Ports.Parity.Even
    End Enum

    Private ReadOnly _port As New IO.Ports.SerialPort

    Public Port As Integer = 1
    Public BaudRate As Integer = 9600
    Public DataBit As Integer = 8
    Public StopBit As DataStopBit = DataStopBit.StopBit_1
    Public Parity As DataParity = DataParity.Parity_None
    ''' <summary>Read and write timeout in milliseconds.</summary>
    Public Timeout As Integer = 1000

    Public Sub Open()
        _port.PortName = "COM" & Port
        _port.BaudRate = BaudRate
        _port.DataBits = DataBit
        _port.StopBits = CType(StopBit, IO.Ports.StopBits)
        _port.Parity = CType(Parity, IO.Ports.Parity)
        _port.ReadTimeout = Timeout
        _port.WriteTimeout = Timeout
        _port.Open()
    End Sub

    Public ReadOnly Property IsOpen As Boolean
        Get
            Return _port.IsOpen
        End Get
    End Property

    Public Sub Close()
        _port.Close()
    End Sub

End Class
