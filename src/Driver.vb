''' <summary>
''' Holds a device driver's description in memory: identity fields, serial line settings, IR carrier
''' and bit timing values, and two command lists. DriverCommand pairs a name with a command type and
''' a data string, and Driver keeps separate lists of these for serial and IR. Every property passes
''' straight through to its backing field, with no validation or change notification. Nothing here
''' reads or writes files; other code fills these objects and consumes them.
''' </summary>
Public Class DriverCommand
    Private _name As String = String.Empty
    ''' <summary>
    ''' Type defaults to SERIAL, so a command whose Type is never set counts as a serial command.
    ''' Name and Data start as empty strings rather than Nothing.
    ''' </summary>
    Private _type As Globals.CommandTypes = Globals.CommandTypes.SERIAL
    Private _data As String = String.Empty

    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property

    Public Property Type() As Globals.CommandTypes
        Get
            Return _type
        End Get
        Set(ByVal value As Globals.CommandTypes)
            _type = value
        End Set
    End Property

    Public Property Data() As String
        Get
            Return _data
        End Get
        Set(ByVal value As String)
            _data = value
        End Set
    End Property

End Class

''' <summary>
''' Fields that are never assigned keep .NET defaults: Nothing for strings, 0 for numbers, the zero
''' value for the enums, and DateTime.MinValue for DriverDate. Only the two command lists are
''' created up front, so they are non-Nothing unless a caller assigns Nothing through their setters.
''' </summary>
Public Class Driver
    Private _fileName As String
    Private _fileVersion As Double
    Private _vendor As String
    Private _device As String
    Private _revision As String
    Private _driverDate As System.DateTime

    Private _serialBaudRate As Globals.SerialBaudRates
    Private _serialDataBits As Globals.SerialDataBits
    Private _serialParity As Globals.SerialParities
    Private _serialStopBits As Globals.SerialStopBits

    Private _irCarrierFrequency As Integer
    Private _irCarrierDutyCycle As Integer
    Private _irTime0L As Integer
    Private _irTime0H As Integer
    Private _irTime1L As Integer
    Private _irTime1H As Integer

    ''' <summary>
    ''' Serial and IR commands are kept apart, so a command's Type is not what decides which list it
    ''' belongs to; the caller chooses the list.
    ''' </summary>
    Private _serialCommands As New List(Of DriverCommand)
    Private _irCommands As New List(Of DriverCommand)

    Public Property FileName() As String
        Get
            Return _fileName
        End Get
        Set(ByVal value As String)
            _fileName = value
        End Set
    End Property
    Public Property FileVersion() As Double
        Get
            Return _fileVersion
        End Get
        Set(ByVal value As Double)
            _fileVersion = value
        End Set
    End Property
    Public Property Vendor() As String
        Get
            Return _vendor
        End Get
        Set(ByVal value As String)
            _vendor = value
        End Set
    End Property
    Public Property Device() As String
        Get
            Return _device
        End Get
        Set(ByVal value As String)
            _device = value
        End Set
    End Property
    Public Property Revision() As String
        Get
            Return _revision
        End Get
        Set(ByVal value As String)
            _revision = value
        End Set
    End Property
    Public Property DriverDate() As System.DateTime
        Get
            Return _driverDate
        End Get
        Set(ByVal value As System.DateTime)
            _driverDate = value
        End Set
    End Property
    Public Property Serial_BaudRate() As Globals.SerialBaudRates
        Get
            Return _serialBaudRate
        End Get
        Set(ByVal value As Globals.SerialBaudRates)
            _serialBaudRate = value
        End Set
    End Property
    Public Property Serial_DataBits() As Globals.SerialDataBits
        Get
            Return _serialDataBits
        End Get
        Set(ByVal value As Globals.SerialDataBits)
            _serialDataBits = value
        End Set
    End Property
    Public Property Serial_Parity() As Globals.SerialParities
        Get
            Return _serialParity
        End Get
        Set(ByVal value As Globals.SerialParities)
            _serialParity = value
        End Set
    End Property
    Public Property Serial_StopBits() As Globals.SerialStopBits
        Get
            Return _serialStopBits
        End Get
        Set(ByVal value As Globals.SerialStopBits)
            _serialStopBits = value
        End Set
    End Property
    Public Property IR_CarrierFrequency() As Integer
        Get
            Return _irCarrierFrequency
        End Get
        Set(ByVal value As Integer)
            _irCarrierFrequency = value
        End Set
    End Property
    Public Property IR_CarrierDutyCycle() As Integer
        Get
            Return _irCarrierDutyCycle
        End Get
        Set(ByVal value As Integer)
            _irCarrierDutyCycle = value
        End Set
    End Property
    Public Property IR_Time0L() As Integer
        Get
            Return _irTime0L
        End Get
        Set(ByVal value As Integer)
            _irTime0L = value
        End Set
    End Property
    Public Property IR_Time0H() As Integer
        Get
            Return _irTime0H
        End Get
        Set(ByVal value As Integer)
            _irTime0H = value
        End Set
    End Property
    Public Property IR_Time1L() As Integer
        Get
            Return _irTime1L
        End Get
        Set(ByVal value As Integer)
            _irTime1L = value
        End Set
    End Property
    Public Property IR_Time1H() As Integer
        Get
            Return _irTime1H
        End Get
        Set(ByVal value As Integer)
            _irTime1H = value
        End Set
    End Property
    ''' <summary>
    ''' The getter hands out the live list, not a copy, so a caller that adds or removes items
    ''' changes this driver directly. The setter replaces the reference outright.
    ''' </summary>
    Public Property SerialCommands As List(Of DriverCommand)
        Get
            Return _serialCommands
        End Get
        Set(value As List(Of DriverCommand))
            _serialCommands = value
        End Set
    End Property
    ''' <summary>
    ''' Works like SerialCommands: the IR list is shared by reference, and assigning through the
    ''' setter replaces it.
    ''' </summary>
    Public Property IRCommands As List(Of DriverCommand)
        Get
            Return _irCommands
        End Get
        Set(value As List(Of DriverCommand))
            _irCommands = value
        End Set
    End Property

    ''' <summary>
    ''' Joins three fields with " | "; for example, Vendor "V", Device "D" and Revision "R1" give "V
    ''' | D | R1". VB string concatenation treats Nothing as empty, so a Revision that was never set
    ''' gives "V | D | ".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Me.Vendor + " | " + Me.Device + " | " + Me.Revision
    End Function
End Class
