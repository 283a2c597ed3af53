Imports System.Xml.Serialization

''' <summary>
''' Types, constants and helpers shared by the whole program.
''' </summary>
Public Module Globals

#Region "Enums"
    Public Enum CommunicationMethods
        No_Communication
        Serial_COM
        Ethernet_UDP
    End Enum

    ''' <summary>
    ''' The value is the port byte the panel uses; 255 marks the end of a command list.
    ''' </summary>
    Public Enum Ports
        None = 0
        RS232_1 = 1
        RS232_2 = 2
        RS485 = 3
        IR_1 = 4
        IR_2 = 5
        IR_3 = 6
        IR_4 = 7
        RELAY_1 = 8
        RELAY_2 = 9
        RELAY_3 = 10
        RELAY_4 = 11
        ETH_1 = 12
        ETH_2 = 13
        ETH_3 = 14
        ETH_4 = 15
        ETH_5 = 16
        INNER_1 = 17
        DoNotChange = 254
    End Enum

    Public Enum SerialParities
        None = 0
        Odd = 1
        Even = 2
    End Enum

    Public Enum SerialDataBits
        DataBits_7 = 7
        DataBits_8 = 8
        DataBits_9 = 9
    End Enum

    Public Enum SerialStopBits
        StopBits_1 = 1
        StopBits_2 = 2
    End Enum

    Public Enum SerialBaudRates
        BaudRate_1200 = 1200
        BaudRate_2400 = 2400
        BaudRate_4800 = 4800
        BaudRate_9600 = 9600
        BaudRate_19200 = 19200
        BaudRate_38400 = 38400
        BaudRate_57600 = 57600
        BaudRate_115200 = 115200
    End Enum

    Public Enum DeviceFamilies
        RC7
        RC8
        RC84
        VP23RC
    End Enum

    Public Enum DeviceTypes
        RC6
        RC6E
        RC6P
        RC8
        RC8E
        RC8P
        RC6IR
        RC6IRE
        RC6IRP
        RC8IR
        RC8IRE
        RC8IRP
        RC84
        RC84E
        RC7B
        RC7BE
        RC7RL
        RC7RLE
        RC7LC
        RC7LCE
        VP23RC
    End Enum

    Public Enum DeviceLayouts
        DYNAMIC
        VERTICAL_8
        VERTICAL_6
        HORIZONTAL_8_REVERSE
        HORIZONTAL_24
    End Enum

    ''' <summary>
    ''' Sent to the panel as the button mode byte.
    ''' </summary>
    Public Enum ButtonModes
        UNDEFINED = 0
        MACRO_ON_RELEASE = 1
        MACRO_ON_HOLD = 2
        MACRO_HOLD_AND_WAIT = 3
        MACRO_TOGGLE_STATES = 4
        MACRO_TOGGLE_PRESS_RELEASE = 5
        MACRO_TOGGLE_STATES_MANUAL = 6
        DISABLED = 7
        Lighting = MACRO_ON_RELEASE
    End Enum

    Public Enum MacroTypes
        BUTTON
        STARTUP
        INACTIVITY
        DIGITAL_IN
        CUSTOM
    End Enum

    Public Enum DigitalEvents
        HIGH_TO_LOW = 0
        LOW_TO_HIGH = 1
    End Enum

    Public Enum DisplayResponseAs
        HEX = 0
        [DECIMAL] = 1
        [STRING] = 2
    End Enum

    Public Enum BytesDisplayFormats
        BYTES_DISPLAY_HEX = DisplayResponseAs.HEX
        BYTES_DISPLAY_DECIMAL = DisplayResponseAs.DECIMAL
        BYTES_DISPLAY_STRING = DisplayResponseAs.STRING
    End Enum

    Public Enum CommandTypes
        SERIAL
        IR
    End Enum

    Public Enum BranchCases
        None = 0
        No_Response = 1
        Response_Mismatch = 2
        Compare_Response = Response_Mismatch
    End Enum

    Public Enum BranchAction
        None = 0
        EXIT_MACRO = 1
        [Exit] = EXIT_MACRO
    End Enum

    ''' <summary>
    ''' Byte offsets of the 376-byte command frame of the older firmware.
    ''' </summary>
    Public Enum Pos
        MSGTYPE0 = 0
        MSGTYPE1 = 1
        MSGTYPE2 = 2
        MSGTYPE3 = 3
        BUTTON_INDEX = 4
        OPTYPE = 5
        CDA_CASE = 6
        CDA_BUTTON_MODE = 7
        CDA_BUTTON_LABEL = 8
        CDA_CMD_INDEX = 40
        CDA_DELAY0 = 41
        CDA_DELAY1 = 42
        CDA_COMM_PORT = 43
        CDA_OPTIONS_LEN0 = 44
        CDA_OPTIONS_LEN1 = 45
        CDA_OPTIONS = 46
        CDA_LEDS0_ENABLE = 370
        CDA_LEDS0_STATUS = 371
        CDA_RESPONSE_LEN = 372
        CDA_RESPONSE_DELAY = 373
        CDA_BRANCH_CASE = 374
        CDA_BRANCH_ACTION = 375
    End Enum

    ''' <summary>
    ''' Byte offsets of the 457-byte command frame (RCDevice.CommDataToCommand reads the same).
    ''' </summary>
    Public Enum Pos_2
        MSG_TYPE0 = 0
        MSG_TYPE1 = 1
        MSG_TYPE2 = 2
        MSG_TYPE3 = 3
        RC_INDEX = 4
        OPERATION0 = 5
        OPERATION1 = 6
        MACRO_INDEX = 55
        CMD_INDEX = 56
        CDA_BUTTON_LABEL = 57
        CDA_DELAY0 = 82
        CDA_DELAY1 = 83
        CDA_COMM_PORT = 84
        CDA_OPTIONS_LEN0 = 85
        CDA_OPTIONS_LEN1 = 86
        CDA_OPTIONS = 87
        LEDS0_ENABLE0 = 411
        LEDS0_ENABLE1 = 412
        LEDS0_ENABLE2 = 413
        LEDS0_ENABLE3 = 414
        LEDS0_STATUS0 = 415
        LEDS0_STATUS1 = 416
        LEDS0_STATUS2 = 417
        LEDS0_STATUS3 = 418
        CDA_RESPONSE_LEN = 419
        CDA_RESPONSE_DELAY = 420
        CDA_BRANCH_CASE = 421
        CDA_BRANCH_ACTION = 422
    End Enum

    ''' <summary>
    ''' Written into bytes 5-6 of a command frame, where other frames carry their payload length.
    ''' </summary>
    Public Enum Operations
        MODIFY = 450
    End Enum
#End Region

#Region "Constants"
    Public ReadOnly COLOR_LED_STATE_ON As Color = Color.LimeGreen
    Public ReadOnly COLOR_LED_STATE_OFF As Color = Color.Red
    Public ReadOnly COLOR_LED_STATE_DONT_CHANGE As Color = Color.LightGray
    Public ReadOnly COLOR_LED_STATE_DISABLED As Color = Color.DimGray
#End Region

#Region "Functions"
    Public Function BytesVectorToMix(ByVal bytes As Byte()) As String
        Return Drivers.BytesVectorToMix(bytes, False, "0x", "", ", ")
    End Function

    Public Function BytesVectorToHex(ByVal bytes As Byte()) As String
        Return Drivers.BytesVectorToHex(bytes, "0x", "", ", ")
    End Function

    Public Function BytesVectorToDecimal(ByVal bytes As Byte()) As String
        Return Drivers.BytesVectorToDecimal(bytes, "", "", ", ")
    End Function

    Public Function CompareByteVectors(ByVal bytes1 As Byte(), ByVal bytes2 As Byte()) As Boolean
        Return frmMain.CompareCommandBytes(bytes1, bytes2)
    End Function

    ''' <summary>
    ''' Takes every control out of parent, then disposes it. Under Mono a control disposed while it
    ''' is still in its parent leaves a back buffer whose finalizer throws when the program exits.
    ''' </summary>
    Public Sub RemoveAndDisposeControls(ByVal parent As Control)
        Dim oldControls(parent.Controls.Count - 1) As Control
        parent.Controls.CopyTo(oldControls, 0)
        parent.Controls.Clear()
        For Each oldControl As Control In oldControls
            oldControl.Dispose()
        Next
    End Sub

    Public Function GetPortNamesSorted() As String()
        Dim names() As String = [Enum].GetNames(GetType(Ports))
        Array.Sort(names, StringComparer.Ordinal)
        Return names
    End Function

    ''' <summary>
    ''' The ports each family has, as ConfigurationTransferDlg reads them back, plus the keypad itself.
    ''' </summary>
    Public Function IsDevicePortValid(ByVal props As DeviceProperties, ByVal port As PortMap) As Boolean
        Dim p As Ports
        If props Is Nothing OrElse port Is Nothing OrElse Not [Enum].TryParse(port.portName, p) Then Return False
        Select Case p
            Case Ports.RS232_1, Ports.RS232_2, Ports.IR_1, Ports.IR_2, Ports.RELAY_1, Ports.RELAY_2, Ports.INNER_1
                Return True
            Case Ports.RS485
                Return props.Family <> DeviceFamilies.VP23RC OrElse props.Type = DeviceTypes.VP23RC
            Case Ports.IR_3
                Return props.Family = DeviceFamilies.RC84 Or props.Family = DeviceFamilies.VP23RC
            Case Ports.IR_4
                Return props.Family = DeviceFamilies.RC84
            Case Ports.RELAY_3, Ports.RELAY_4
                Return props.Family = DeviceFamilies.RC7 Or props.Family = DeviceFamilies.VP23RC
            Case Ports.ETH_1 To Ports.ETH_5
                Return props.Family <> DeviceFamilies.RC7
        End Select
        Return False
    End Function

    ''' <summary>
    ''' The panel reports its kind as a motherboard byte and a type byte.
    ''' </summary>
    Public Function GetTypeByDeviceFactorySettings(ByVal motherboard As Integer, ByVal type As Integer) As DeviceTypes
        Select Case motherboard * 256 + type
            Case &H104 : Return DeviceTypes.RC6IR
            Case &H105 : Return DeviceTypes.RC6IRE
            Case &H106 : Return DeviceTypes.RC6IRP
            Case &H107 : Return DeviceTypes.RC8IR
            Case &H108 : Return DeviceTypes.RC8IRE
            Case &H109 : Return DeviceTypes.RC8IRP
            Case &H201 : Return DeviceTypes.RC84
            Case &H202 : Return DeviceTypes.RC84E
            Case &H301 : Return DeviceTypes.RC7B
            Case &H302 : Return DeviceTypes.RC7BE
            Case &H303 : Return DeviceTypes.RC7RL
            Case &H304 : Return DeviceTypes.RC7RLE
            Case &H305 : Return DeviceTypes.RC7LC
            Case &H306 : Return DeviceTypes.RC7LCE
            Case &H401 : Return DeviceTypes.VP23RC
        End Select
        Return DeviceTypes.RC8IR
    End Function

    Public Function GetFirmwareVersionString(ByVal firmwareVersion As Long) As String
        Return firmwareVersion \ 256 & "." & firmwareVersion Mod 256
    End Function

    ''' <summary>
    ''' Adds delta to each colour component, kept within 0 to 255.
    ''' </summary>
    Public Function GetColorRelativeABS(ByVal baseColor As Color, ByVal delta As Integer) As Color
        Return Color.FromArgb(baseColor.A, Math.Max(0, Math.Min(255, baseColor.R + delta)), Math.Max(0, Math.Min(255, baseColor.G + delta)), Math.Max(0, Math.Min(255, baseColor.B + delta)))
    End Function
#End Region

#Region "Device"
    Public Class DeviceDetail
        Public ip As String = "0.0.0.0"
        Public gateway As String = "0.0.0.0"
        Public netMask As String = "0.0.0.0"
        Public mac As String = ""
        Public motherboard As Integer
        Public type As Integer
        Public firmwareVersion As Long
        Public name As String = ""

        Public Overrides Function ToString() As String
            Return name & " (" & ip & ")"
        End Function
    End Class

    Public Class DeviceButtonGUI
        Private ReadOnly _index As Integer
        Public Caption As String
        Public Description As String
        Public Font As Font
        Public Dimensions As Size
        Public Position As Point

        Public Sub New(ByVal index As Integer, ByVal caption As String, ByVal position As Point, ByVal dimensions As Size, ByVal font As Font)
            _index = index
            Me.Caption = caption
            Me.Description = If(String.IsNullOrEmpty(caption), "Button " & index, caption)
            Me.Position = position
            Me.Dimensions = dimensions
            Me.Font = font
        End Sub

        ''' <summary>
        ''' The button's number on the keypad, from 1.
        ''' </summary>
        Public ReadOnly Property Index() As Integer
            Get
                Return _index
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The keypad drawing: buttons placed inside the controls area, which sits inside a margin.
    ''' </summary>
    Public Class DeviceGUI
        Public Buttons As New List(Of DeviceButtonGUI)
        Public Margin As New Padding(12)
        Public Dimensions As Size
        Public ControlsArea As Rectangle

        ''' <summary>
        ''' Adds count buttons from index firstIndex, row by row in the given number of columns,
        ''' starting at left and top within the controls area.
        ''' </summary>
        Public Sub AddButtons(ByVal firstIndex As Integer, ByVal count As Integer, ByVal columns As Integer, ByVal left As Integer, ByVal top As Integer, ByVal size As Size, Optional ByVal captionPrefix As String = "")
            Dim font As New Font("Microsoft Sans Serif", 8.25!)
            For i As Integer = 0 To count - 1
                Dim position As New Point(left + (i Mod columns) * (size.Width + 8), top + (i \ columns) * (size.Height + 8))
                Buttons.Add(New DeviceButtonGUI(firstIndex + i, If(captionPrefix = "", "", captionPrefix & (i + 1)), position, size, font))
                ControlsArea.Width = Math.Max(ControlsArea.Width, position.X + size.Width)
                ControlsArea.Height = Math.Max(ControlsArea.Height, position.Y + size.Height)
            Next
            ControlsArea.Location = New Point(Margin.Left, Margin.Top)
            Dimensions = New Size(ControlsArea.Width + Margin.Horizontal, ControlsArea.Height + Margin.Vertical)
        End Sub
    End Class

    ''' <summary>
    ''' What the program knows of one panel type. Only Type is stored in a configuration; the rest
    ''' follows from it.
    ''' </summary>
    Public Class DeviceProperties
        Private _type As DeviceTypes = DeviceTypes.RC8IR
        Private _gui As DeviceGUI

        Public Sub New()
        End Sub

        Public Sub New(ByVal type As DeviceTypes)
            _type = type
        End Sub

        Public Property Type As DeviceTypes
            Get
                Return _type
            End Get
            Set(value As DeviceTypes)
                _type = value
                _gui = Nothing
            End Set
        End Property

        Public ReadOnly Property Name As String
            Get
                Dim s As String = _type.ToString()
                Return s.Substring(0, 2) & "-" & s.Substring(2)
            End Get
        End Property

        Public ReadOnly Property Family As DeviceFamilies
            Get
                Dim s As String = _type.ToString()
                If s.StartsWith("RC84") Then Return DeviceFamilies.RC84
                If s.StartsWith("RC7") Then Return DeviceFamilies.RC7
                If s.StartsWith("VP23") Then Return DeviceFamilies.VP23RC
                Return DeviceFamilies.RC8
            End Get
        End Property

        Public ReadOnly Property Layout As DeviceLayouts
            Get
                Return DeviceLayouts.DYNAMIC
            End Get
        End Property

        Public ReadOnly Property ButtonsCount As Integer
            Get
                Return GUI.Buttons.Count
            End Get
        End Property

        <XmlIgnore()> Public ReadOnly Property GUI As DeviceGUI
            Get
                If _gui Is Nothing Then
                    Dim key As New Size(60, 40)
                    _gui = New DeviceGUI
                    Select Case Family
                        Case DeviceFamilies.RC84
                            ' Keypad, the four bank buttons, then the 13 buttons of the selected bank.
                            _gui.AddButtons(1, 8, 2, 0, 0, key)
                            _gui.AddButtons(9, 4, 1, 2 * 68 + 8, 0, key, "Bank ")
                            _gui.AddButtons(13, 13, 3, 3 * 68 + 16, 0, New Size(44, 24))
                        Case DeviceFamilies.VP23RC
                            For block As Integer = 0 To 2
                                _gui.AddButtons(block * 8 + 1, 8, 4, block * (4 * 68 + 16), 0, key)
                            Next
                        Case Else
                            _gui.AddButtons(1, If(_type.ToString().StartsWith("RC6"), 6, 8), 2, 0, 0, key)
                    End Select
                End If
                Return _gui
            End Get
        End Property

        Public Function GetIndexVisualByLogical(ByVal index As Integer) As Integer
            If Family = DeviceFamilies.VP23RC AndAlso index >= 17 AndAlso index <= 24 Then
                Return If(index <= 20, index + 4, index - 4)
            End If
            Return index
        End Function

        Public Function GetIndexLogicalByVisual(ByVal index As Integer) As Integer
            Return GetIndexVisualByLogical(index)
        End Function

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    ''' <summary>
    ''' The caption drawn on a keypad button.
    ''' </summary>
    Public Class LabelForButton
        Inherits Label
    End Class

    Public Class ButtonModeOption
        Public Mode As ButtonModes

        Public Sub New(ByVal mode As ButtonModes)
            Me.Mode = mode
        End Sub

        Public Overrides Function ToString() As String
            Select Case Mode
                Case ButtonModes.MACRO_ON_RELEASE : Return "Activate on Release (default)"
                Case ButtonModes.MACRO_ON_HOLD : Return "Activate on Press and Hold"
                Case ButtonModes.MACRO_HOLD_AND_WAIT : Return "Activate on Hold and Wait"
                Case ButtonModes.MACRO_TOGGLE_STATES, ButtonModes.MACRO_TOGGLE_STATES_MANUAL : Return "Toggle 1-2-3-4"
                Case ButtonModes.MACRO_TOGGLE_PRESS_RELEASE : Return "Toggle Press-Release"
                Case ButtonModes.DISABLED : Return "Disabled"
            End Select
            Return Mode.ToString()
        End Function
    End Class
#End Region

#Region "Ports"
    Public Class SerialParams
        Public BaudRate As Integer = 9600
        Public DataBits As Byte = 8
        Public Parity As SerialParities = SerialParities.None
        Public StopBits As Byte = 1

        Public Sub New()
        End Sub

        Public Sub New(ByVal other As SerialParams)
            BaudRate = other.BaudRate
            DataBits = other.DataBits
            Parity = other.Parity
            StopBits = other.StopBits
        End Sub

        ''' <summary>
        ''' The panel takes neither 7 data bits nor 2 stop bits.
        ''' </summary>
        Public Function IsSuppported() As Boolean
            Return DataBits <> 7 And StopBits <> 2
        End Function

        Public Overrides Function ToString() As String
            Return BaudRate & "," & DataBits & "," & Parity.ToString().Substring(0, 1) & "," & StopBits
        End Function
    End Class

    Public Class EthernetPort
        Public ip As String = "0.0.0.0"
        Public port As Integer

        Public Sub New()
        End Sub

        Public Sub New(ByVal other As EthernetPort)
            ip = other.ip
            port = other.port
        End Sub

        Private Function GetRange(ByVal i As Integer) As Byte
            Dim parts() As String = If(ip, "").Split("."c)
            Dim value As Byte
            If i < parts.Length Then Byte.TryParse(parts(i), value)
            Return value
        End Function

        Public Function GetRangeA() As Byte
            Return GetRange(0)
        End Function
        Public Function GetRangeB() As Byte
            Return GetRange(1)
        End Function
        Public Function GetRangeC() As Byte
            Return GetRange(2)
        End Function
        Public Function GetRangeD() As Byte
            Return GetRange(3)
        End Function

        Public Function IsEmpty() As Boolean
            Return String.IsNullOrEmpty(ip) OrElse ip = "0.0.0.0"
        End Function

        Public Overrides Function ToString() As String
            Return ip & ":" & port
        End Function
    End Class

    Public Class PortMap
        Public portName As String = ""
        Public portDescription As String = ""
        Public portDefaultDriver As New DriverTreeNode
        Public portSerialParameters As New SerialParams
        Public portEthernetParameters As New EthernetPort

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String)
            portName = name
            portDescription = name
        End Sub

        Public Sub New(ByVal name As String, ByVal description As String)
            portName = name
            portDescription = description
        End Sub

        Public Sub New(ByVal other As PortMap)
            portName = other.portName
            portDescription = other.portDescription
            If other.portDefaultDriver IsNot Nothing Then portDefaultDriver = New DriverTreeNode(other.portDefaultDriver)
            If other.portSerialParameters IsNot Nothing Then portSerialParameters = New SerialParams(other.portSerialParameters)
            If other.portEthernetParameters IsNot Nothing Then portEthernetParameters = New EthernetPort(other.portEthernetParameters)
        End Sub

        Public Function GetPort() As Ports
            Dim p As Ports = Ports.None
            [Enum].TryParse(portName, p)
            Return p
        End Function

        Public Function IsIRPort() As Boolean
            Return portName.StartsWith("IR")
        End Function
        Public Function IsRS232Port() As Boolean
            Return portName.StartsWith("RS232")
        End Function
        Public Function IsRS485Port() As Boolean
            Return portName.StartsWith("RS485")
        End Function
        Public Function IsEthernetPort() As Boolean
            Return portName.StartsWith("ETH")
        End Function
        Public Function IsRelayPort() As Boolean
            Return portName.StartsWith("RELAY")
        End Function
        Public Function IsInnerPort() As Boolean
            Return portName.StartsWith("INNER")
        End Function
        Public Function IsEmptyPort() As Boolean
            Return String.IsNullOrEmpty(portName) OrElse portName = Ports.None.ToString()
        End Function
        ''' <summary>
        ''' Whether the Port Manager lists the port: the keypad itself and the markers are not mapped.
        ''' </summary>
        Public Function IsMappable() As Boolean
            Return Not (IsEmptyPort() OrElse IsInnerPort() OrElse portName = Ports.DoNotChange.ToString())
        End Function

        Public Overrides Function ToString() As String
            If String.IsNullOrEmpty(portDescription) OrElse portDescription = portName Then Return portName
            Return portName & " - " & portDescription
        End Function
    End Class
#End Region

#Region "Drivers"
    ''' <summary>
    ''' A vendor, device and revision chosen from the driver library, held by name.
    ''' </summary>
    ''' <summary>
    ''' A device list entry that carries its device.
    ''' </summary>
    Public Class VendorDevicePair
        Public _device As Device
    End Class

    Public Class DriverTreeNode
        Public strVendor As String = ""
        Public strDevice As String = ""
        Public strRevision As String = ""

        Public Sub New()
        End Sub

        ''' <summary>
        ''' path is "Vendor\Device" or "Vendor\Device\Revision".
        ''' </summary>
        Public Sub New(ByVal path As String)
            Dim parts() As String = path.Split("\"c)
            strVendor = parts(0)
            If parts.Length > 1 Then strDevice = parts(1)
            If parts.Length > 2 Then strRevision = parts(2)
        End Sub

        Public Sub New(ByVal other As DriverTreeNode)
            strVendor = other.strVendor
            strDevice = other.strDevice
            strRevision = other.strRevision
        End Sub

        Public Function GetVendor() As Vendor
            Return Drivers.GetInstance().Vendors.Find(Function(v) v.Name = strVendor)
        End Function

        Public Function GetDevice() As Device
            Dim v As Vendor = GetVendor()
            If v Is Nothing Then Return Nothing
            Return v.GetDevices().Find(Function(d) d.Name = strDevice)
        End Function

        Public Function GetRevision() As Revision
            Dim d As Device = GetDevice()
            If d Is Nothing Then Return Nothing
            Return d.GetRevisions().Find(Function(r) r.Name = strRevision)
        End Function

        Public Function GetLatestRevision() As Revision
            Dim d As Device = GetDevice()
            If d Is Nothing Then Return Nothing
            Return d.GetLatestRevision()
        End Function

        Public Overrides Function ToString() As String
            If String.IsNullOrEmpty(strVendor) Then Return ""
            Return strVendor & " | " & strDevice & " | " & strRevision
        End Function
    End Class

    ''' <summary>
    ''' One driver as read from a .drv file (or made for a new library entry).
    ''' </summary>
    Public Class DriverFile
        Public Vendor As String
        Public Device As String
        Public Revision As String
        Public RevisionDate As Date
        Public SerParams As SerialParams
        Public Commands As List(Of Command)
    End Class

    Public Class Vendor
        Implements IComparable(Of Vendor)

        Public Name As String = ""
        Public Devices As New List(Of Device)

        Public Sub New()
        End Sub

        Public Sub New(ByVal data As DriverFile)
            Name = data.Vendor
            AddDevice(data)
        End Sub

        Public Function GetName() As String
            Return Name
        End Function
        Public Sub SetName(ByVal s As String)
            Name = s
        End Sub
        Public Function GetDevices() As List(Of Device)
            Return Devices
        End Function

        ''' <summary>
        ''' Adds the driver's device, or its revision to the device of the same name.
        ''' </summary>
        Public Sub AddDevice(ByVal data As DriverFile)
            If String.IsNullOrEmpty(data.Device) Then Exit Sub
            Dim existing As Device = Devices.Find(Function(d) String.Equals(d.Name, data.Device, StringComparison.OrdinalIgnoreCase))
            If existing Is Nothing Then
                existing = New Device With {.Name = data.Device}
                Devices.Add(existing)
            End If
            existing.AddRevision(data)
        End Sub

        Public Function HasCommandsOfType(ByVal isIR As Boolean, ByVal isSerial As Boolean) As Boolean
            Return Devices.Exists(Function(d) d.HasCommandsOfType(isIR, isSerial))
        End Function

        Public Function CompareTo(ByVal other As Vendor) As Integer Implements IComparable(Of Vendor).CompareTo
            Return String.Compare(Name, other.Name, StringComparison.OrdinalIgnoreCase)
        End Function

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    Public Class Device
        Public Name As String = ""
        Public Revisions As New List(Of Revision)

        Public Function GetName() As String
            Return Name
        End Function
        Public Sub SetName(ByVal s As String)
            Name = s
        End Sub
        Public Function GetRevisions() As List(Of Revision)
            Return Revisions
        End Function

        ''' <summary>
        ''' Adds the driver's revision. One that exists already is replaced or kept as the user
        ''' chooses once for the whole import (Drivers' overwrite mode).
        ''' </summary>
        Public Sub AddRevision(ByVal data As DriverFile)
            If String.IsNullOrEmpty(data.Revision) Then Exit Sub
            Dim newRevision As New Revision With {.Name = data.Revision, .CreationDate = data.RevisionDate}
            If data.SerParams IsNot Nothing Then newRevision.SerialSettings = data.SerParams
            newRevision.AddCommands(data)
            Dim index As Integer = Revisions.FindIndex(Function(r) String.Equals(r.Name, data.Revision, StringComparison.OrdinalIgnoreCase))
            If index = -1 Then
                Revisions.Add(newRevision)
                Exit Sub
            End If
            Dim library As Drivers = Drivers.GetInstance()
            If library.GetOverwriteMode() = Drivers.OVERWRITE_MODE_NA Then
                Dim answer As MsgBoxResult = MsgBox("Revision " & data.Revision & " of " & Name & " already exists." & vbCrLf & "Replace existing revisions?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
                library.SetOverwriteMode(If(answer = MsgBoxResult.Yes, Drivers.OVERWRITE_MODE_ALL, Drivers.OVERWRITE_MODE_NONE))
            End If
            If library.GetOverwriteMode() = Drivers.OVERWRITE_MODE_ALL Then Revisions(index) = newRevision
        End Sub

        ''' <summary>
        ''' The revision with the latest date; the last one listed among equal dates.
        ''' </summary>
        Public Function GetLatestRevision() As Revision
            Dim latest As Revision = Nothing
            For Each r As Revision In Revisions
                If latest Is Nothing OrElse r.CreationDate >= latest.CreationDate Then latest = r
            Next
            Return latest
        End Function

        Public Function HasCommandsOfType(ByVal isIR As Boolean, ByVal isSerial As Boolean) As Boolean
            Return Revisions.Exists(Function(r) r.HasCommandsOfType(isIR, isSerial))
        End Function

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    Public Class Revision
        Public Name As String = ""
        Public CreationDate As Date
        Public SerialSettings As New SerialParams
        Public Commands As New List(Of Command)

        Public Function GetName() As String
            Return Name
        End Function
        Public Sub SetName(ByVal s As String)
            Name = s
        End Sub
        Public Function GetCommands() As List(Of Command)
            Return Commands
        End Function

        Public Sub AddCommands(ByVal data As DriverFile)
            If data.Commands IsNot Nothing Then Commands.AddRange(data.Commands)
        End Sub

        Public Function GetCommandByBytes(ByVal bytes As Byte()) As Command
            Return Commands.Find(Function(c) CompareByteVectors(c.Bytes, bytes))
        End Function

        Public Function HasCommandsOfType(ByVal isIR As Boolean, ByVal isSerial As Boolean) As Boolean
            Return Commands.Exists(Function(c) (isIR And c.IsIR) Or (isSerial And Not c.IsIR))
        End Function

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class
#End Region

#Region "Site"
    Public Class IPAddress
        Private ReadOnly _address As String

        Public Sub New(ByVal address As String)
            _address = System.Net.IPAddress.Parse(address).ToString()
        End Sub

        Public Overrides Function ToString() As String
            Return _address
        End Function
    End Class

    Public Class MACAddress
        Private ReadOnly _bytes(5) As Byte

        Public Sub New()
        End Sub

        ''' <summary>
        ''' mac is hex bytes joined by dots, as DeviceDetail.mac holds it.
        ''' </summary>
        Public Sub New(ByVal mac As String)
            Dim parts() As String = mac.Split("."c)
            For i As Integer = 0 To Math.Min(5, parts.Length - 1)
                _bytes(i) = Convert.ToByte(parts(i), 16)
            Next
        End Sub

        Public Overrides Function ToString() As String
            Return BitConverter.ToString(_bytes)
        End Function
    End Class

    Public Class PlaceItem
        Public Enum ItemTypes
            GENERIC
            CONTROLLER
        End Enum

        Public Name As String
        Public Type As ItemTypes
        Public MACAddress As MACAddress
        Public IPAddress As IPAddress
        Public ControllerType As DeviceTypes
        Public Version As Version
    End Class

    Public Class Place
        Public Name As String
        Public Items As New List(Of PlaceItem)

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class DataTreeNode
        Public Parent As DataTreeNode
        Public Data As Object
        Public Nodes As New List(Of DataTreeNode)

        Public Sub New(ByVal parent As DataTreeNode, ByVal data As Object)
            Me.Parent = parent
            Me.Data = data
        End Sub
    End Class

    Public Class DataTree
        Public Root As New DataTreeNode(Nothing, Nothing)
    End Class

    Public Class SiteOverview
        Public Places As New DataTree
    End Class
#End Region

End Module
