' Holds one command entry: the bytes sent to a port, a post-send delay, 32-bit LED enable and
' status masks, an expected response with branch settings, and driver identification strings. XML
' attributes set the element names, and isDriverCommand is left out of serialization. Every
' constructor chains to the parameterless one, and CopyFrom duplicates the byte arrays. ToString
' builds a fixed-width list line using the port map description from frmMain.currentConfig.
' GetCommDataAssign_OldFormat and GetCommDataAssign pack the entry into fixed-size buffers at
' offsets from Pos and Pos_2, and GetCommDataErase builds a buffer with the port set to
' Ports.DoNotChange.
Imports System.Xml.Serialization

Public Class Command
    ''' <summary>
    ''' Serialized under the element "Name". When it is non-empty, ToString uses it as the label,
    ''' and GetCommDataAssign uses it as the button label.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("Name")> Public Description As String = String.Empty

    ''' <summary>
    ''' XmlIgnore keeps this out of the XML, so a deserialized Command keeps the False set by the
    ''' parameterless constructor. When True, ToString returns only Description.
    ''' </summary>
    <XmlIgnore()> Public isDriverCommand As Boolean

    '#Region "Driver Command Members"
    <XmlElement("drvVendor")> Public DriverVendor As String
    <XmlElement("drvDevice")> Public DriverDevice As String
    <XmlElement("drvRevision")> Public DriverRevision As String
    <XmlElement("drvCommand")> Public DriverCommand As String
    '#End Region

    Public Port As Ports   ' Port to which the command is dedicated to
    ''' <summary>
    ''' Both message builders copy at most the first 324 of these bytes into the options area.
    ''' </summary>
    Public Bytes() As Byte ' Bytes sequence representing the command 

    <XmlElement("SerParams")> Public SerialParameters As SerialParams

    Public IsIR As Boolean  ' If True, Cmd isn't messaged but transmit on IR port 
    ''' <summary>
    ''' ToString divides this by 100 to show seconds, so one unit is a hundredth of a second. The
    ''' message builders send only the low 16 bits, high byte first.
    ''' </summary>
    Public Delay As Integer ' Time to wait after sending the command

    ''' <summary>
    ''' Bit j stands for LED j (0 to 31). The old message format sends only the low byte of each
    ''' mask; GetCommDataAssign sends all four bytes.
    ''' </summary>
    <XmlElement("LedsEnableByte")> Public LedsEnableFlag As Long
    <XmlElement("LedsStatusByte")> Public LedsStatusFlag As Long

    ''' <summary>
    ''' Appended after Bytes in a message only when BranchCase is Compare_Response and the port is
    ''' not an IR port.
    ''' </summary>
    Public ResponseBytes() As Byte


    ''' <summary>
    ''' Set by SetResponse. The message builders write their own computed response length instead of
    ''' this field.
    ''' </summary>
    <XmlElement("ResponseLen")> Public ResponseLength As Byte
    ''' <summary>
    ''' Starts at 1. SetResponse replaces it for every branch case except None.
    ''' </summary>
    Public ResponseDelay As Byte = 1

    Public BranchCase As Byte
    Public BranchAct As Byte


    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor. Every other constructor reaches this
    ''' one through Me.New.
    ''' </summary>
    Public Sub New()
        Me.Description = ""
        Me.isDriverCommand = False
    End Sub

    Public Sub New(ByVal Desc As String)
        Me.New()

        Me.Description = Desc
    End Sub

    ''' <summary>
    ''' The string is encoded as ASCII, so any character outside that range becomes '?'.
    ''' </summary>
    Public Sub New(ByVal Desc As String, ByVal CmdStr As String)
        Me.New(Desc)
        Me.Bytes = System.Text.Encoding.ASCII.GetBytes(CmdStr)
    End Sub

    ''' <summary>
    ''' The array is stored as given, not copied, so later changes the caller makes to CmdArr show
    ''' up in Bytes.
    ''' </summary>
    Public Sub New(ByVal Desc As String, ByVal CmdArr() As Byte)

        Me.New()

        Me.Description = Desc
        Me.Bytes = CmdArr
        Me.IsIR = False
    End Sub

    Public Sub New(ByVal Desc As String, ByVal CmdArr() As Byte, ByVal IR As Boolean)

        Me.New()

        Me.Description = Desc
        Me.Bytes = CmdArr
        Me.IsIR = IR
    End Sub

    ''' <summary>
    ''' Builds an independent copy through CopyFrom, so edits to one object's Bytes or ResponseBytes
    ''' do not reach the other.
    ''' </summary>
    Public Sub New(ByVal C As Command)
        Me.New()

        Me.CopyFrom(C)
    End Sub


    ''' <summary>
    ''' Scalar and string fields are assigned directly. The two byte arrays are reallocated and
    ''' copied, and a Nothing source array stays Nothing instead of becoming empty.
    ''' </summary>
    Public Sub CopyFrom(ByVal c As Command)
        Me.Description = c.Description

        Me.isDriverCommand = c.isDriverCommand
        Me.DriverVendor = c.DriverVendor
        Me.DriverDevice = c.DriverDevice
        Me.DriverRevision = c.DriverRevision
        Me.DriverCommand = c.DriverCommand

        Me.Port = c.Port
        Me.SerialParameters = c.SerialParameters

        Me.IsIR = c.IsIR
        Me.Delay = c.Delay
        Me.LedsEnableFlag = c.LedsEnableFlag
        Me.LedsStatusFlag = c.LedsStatusFlag

        Me.ResponseLength = c.ResponseLength
        Me.ResponseDelay = c.ResponseDelay

        Me.BranchCase = c.BranchCase
        Me.BranchAct = c.BranchAct

        If c.Bytes IsNot Nothing Then
            Me.Bytes = New Byte(c.Bytes.Length - 1) {}
            Array.Copy(c.Bytes, Me.Bytes, c.Bytes.Length)
        Else
            Me.Bytes = Nothing
        End If

        If c.ResponseBytes IsNot Nothing Then
            Me.ResponseBytes = New Byte(c.ResponseBytes.Length - 1) {}
            Array.Copy(c.ResponseBytes, Me.ResponseBytes, c.ResponseBytes.Length)
        Else
            Me.ResponseBytes = Nothing
        End If
    End Sub

    Public Sub ClearBytes()
        Me.Bytes = Nothing
    End Sub

    Public Function GetIsIRPort() As Boolean
        ' Relies on IR_1 through IR_4 being consecutive values in the Ports enum. A port outside
        ' that span counts as not IR.
        If Me.Port >= Ports.IR_1 And Me.Port <= Ports.IR_4 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Sub SetBytes(ByVal CmdArr() As Byte)
        Me.Bytes = CmdArr
    End Sub
    ''' <summary>
    ''' Returns -1 only when Bytes is Nothing; an empty array returns 0. CmdArr receives the stored
    ''' array itself, not a copy.
    ''' </summary>
    Public Function GetBytes(ByRef CmdArr() As Byte) As Integer
        If Me.Bytes IsNot Nothing Then
            CmdArr = Me.Bytes
            Return Me.Bytes.Length
        Else
            CmdArr = Nothing
            Return -1
        End If
    End Function

    Public Function GetBytesDisplayAsHex() As String
        Return BytesVectorToHex(Me.Bytes)
    End Function

    Public Function GetBytesDisplayAsDecimal() As String
        Return BytesVectorToDecimal(Me.Bytes)
    End Function

    Public Function GetBytesDisplayAsMix() As String
        Return BytesVectorToMix(Me.Bytes)
    End Function

    ''' <summary>
    ''' Treats a missing array and a zero-length array alike.
    ''' </summary>
    Public Function IsEmpty() As Boolean
        Dim result As Boolean = (Me.Bytes Is Nothing) OrElse (Me.Bytes.Length = 0)

        Return result
    End Function

    Public Sub SetIR(ByVal ir As Boolean)
        Me.IsIR = ir
    End Sub
    Public Function GetIR() As Boolean
        Return Me.IsIR
    End Function

    Public Sub SetName(ByVal S As String)
        Me.Description = S
    End Sub
    Public Function GetName() As String
        Return Me.Description
    End Function

    ''' <summary>
    ''' Produces one line: a label cut to 25 characters and padded to 42, a delay right-aligned in
    ''' 6, then the port map description padded to 10. Driver commands skip all of this and return
    ''' just Description.
    ''' </summary>
    Public Overrides Function ToString() As String

        Dim S As String
        Dim Port_S As String
        Dim Delay_S As String
        Dim Cmd_S As String
        Dim Result As String = String.Empty

        If isDriverCommand Then
            Return Me.Description
        End If


        Port_S = String.Empty
        Delay_S = String.Empty
        S = String.Empty

        ' A generated label is built only when there is no Description.
        If String.IsNullOrEmpty(Me.Description) Then
            Cmd_S = ""

            If Me.Port.ToString.StartsWith("RELAY") Then
                ' Only a single-byte payload gets a label: 0 gives "Open" and 1 gives "Close". Any
                ' other value leaves Cmd_S empty.
                If Me.Bytes IsNot Nothing AndAlso Me.Bytes.Length = 1 Then
                    If Me.Bytes(0) = 0 Then
                        Cmd_S = "Open"
                    ElseIf Me.Bytes(0) = 1 Then
                        Cmd_S = "Close"
                    End If
                End If

            ElseIf Me.Port.ToString.StartsWith("INNER") Then
                ' Four bytes starting with 0,1 are labelled with 1-based numbers, for example
                ' {0,1,2,0} gives "Button 3 Toggle 1".
                If Me.Bytes IsNot Nothing AndAlso Me.Bytes.Length = 4 Then
                    If Me.Bytes(0) = 0 And Me.Bytes(1) = 1 Then
                        Cmd_S = "Button " & Me.Bytes(2) + 1 & " Toggle " & Me.Bytes(3) + 1
                    End If
                End If
            End If


            ' Port None always yields "<No Description>". Otherwise DriverCommand, when set, wins
            ' over the generated text.
            If Me.Port <> Ports.None AndAlso (Not (String.IsNullOrEmpty(Cmd_S)) Or Not (String.IsNullOrEmpty(Me.DriverCommand))) Then

                If Not String.IsNullOrEmpty(Me.DriverCommand) Then
                    Port_S = "<" & Me.DriverCommand & ">"
                Else
                    Port_S = "<" & Cmd_S & ">"
                End If
            Else
                Port_S = "<No Description>"
            End If
        Else
            Port_S = Me.Description
        End If

        If Me.Delay > 0 Then
            ' A Delay of 250 gives Math.Round(2.5, 2), shown as "2.5s". A zero or negative delay
            ' leaves the column blank.
            Delay_S = Math.Round((Me.Delay / 100), 2) & "s"
        End If

        ' Cmd_S is reused here; the relay or button text built above has already been placed in
        ' Port_S.
        Cmd_S = frmMain.currentConfig.GetPortMapDescription(Me.Port.ToString)

        ' A 30-character Description is cut to 25 characters and then padded with 17 spaces to
        ' reach 42.
        Port_S = Port_S.Substring(0, Math.Min(Port_S.Length, 25)).PadRight(42)
        Delay_S = Delay_S.PadLeft(6)
        Cmd_S = Cmd_S.PadRight(10)

        Result = Port_S & " " & Delay_S & " " & Cmd_S

        Return Result
    End Function

    ' drivers commands
    Public Sub SetVendor(ByVal s As String)
        Me.DriverVendor = s
    End Sub
    Public Function GetVendor() As String
        Return Me.DriverVendor
    End Function

    Public Sub SetDevice(ByVal s As String)
        Me.DriverDevice = s
    End Sub
    Public Function GetDevice() As String
        Return Me.DriverDevice
    End Function

    Public Sub SetRevision(ByVal s As String)
        Me.DriverRevision = s
    End Sub
    Public Function GetRevision() As String
        Return Me.DriverRevision
    End Function

    Public Sub SetCommand(ByVal s As String)
        Me.DriverCommand = s
    End Sub
    Public Function GetCommand() As String
        Return Me.DriverCommand
    End Function

    Public Sub SetPort(ByVal strP As String)
        ' Enum.Parse accepts an enum name or a numeric string, and throws ArgumentException for
        ' anything else.
        Me.Port = CType([Enum].Parse(GetType(Ports), strP), Integer)
    End Sub

    Public Function GetPort() As String
        ' Returns the numeric value, not the name; SetPort can read it back because Enum.Parse
        ' takes numeric strings.
        Return CStr(CInt(Me.Port))
    End Function

    Public Sub SetDelay(ByVal Sec As Integer)
        ' Stored unscaled; ToString treats the value as hundredths of a second.
        Me.Delay = Sec
    End Sub
    Public Function GetDelay() As Integer
        Return Me.Delay
    End Function

    Public Sub SetLeds(ByVal LedsEnable As Long, ByVal LedsStatus As Long)
        Me.LedsEnableFlag = LedsEnable
        Me.LedsStatusFlag = LedsStatus
    End Sub
    ''' <summary>
    ''' Both arrays need at least 32 elements. Element j sets bit j, and any nonzero byte counts as
    ''' on.
    ''' </summary>
    Public Sub SetLeds(ByVal LedsEnable() As Byte, ByVal LedsStatus() As Byte)
        Me.LedsEnableFlag = 0
        Me.LedsStatusFlag = 0

        ' Each pass ORs in bit j and then shifts left, so element 31 ends at bit 31. Element 0 is
        ' handled after the loop so it is not shifted.
        For j As Int32 = 31 To 1 Step -1
            ' Enable
            If LedsEnable(j) Then Me.LedsEnableFlag = Me.LedsEnableFlag Or 1
            ' Status
            If LedsStatus(j) Then Me.LedsStatusFlag = Me.LedsStatusFlag Or 1

            Me.LedsEnableFlag <<= 1
            Me.LedsStatusFlag <<= 1

        Next


        If LedsEnable(0) Then Me.LedsEnableFlag = Me.LedsEnableFlag Or 1
        If LedsStatus(0) Then Me.LedsStatusFlag = Me.LedsStatusFlag Or 1
    End Sub

    ''' <summary>
    ''' The caller must pass arrays of at least 32 elements; they are filled in place, not
    ''' reallocated. Each element gets 0 or 1, for example a mask of 5 sets elements 0 and 2.
    ''' </summary>
    Public Sub GetLeds(ByRef LedsEnable() As Byte, ByRef LedsStatus() As Byte)
        Dim enableFlag As Long = Me.LedsEnableFlag
        Dim statusFlag As Long = Me.LedsStatusFlag

        For j As Int32 = 0 To 31
            LedsEnable(j) = enableFlag Mod 2
            LedsStatus(j) = statusFlag Mod 2

            enableFlag >>= 1
            statusFlag >>= 1
        Next
    End Sub

    ''' <summary>
    ''' The early exits define what gets stored. With None, only BranchCase changes. With
    ''' No_Response, the action and delay are also stored but earlier response bytes are kept. A
    ''' Nothing or over-long array keeps them as well. An accepted array is kept by reference.
    ''' </summary>
    Public Sub SetResponse(ByVal aBranchCase As BranchCases,
                                  ByVal aBranchAct As BranchAction,
                                  ByVal aResponseBytes As Byte(),
                                  ByVal aResponseDelay As Byte)
        Me.BranchCase = aBranchCase
        If aBranchCase = BranchCases.None Then Exit Sub

        Me.BranchAct = aBranchAct
        Me.ResponseDelay = aResponseDelay

        If aBranchCase = BranchCases.No_Response Then Exit Sub

        If aResponseBytes Is Nothing Then Exit Sub


        ' Longer responses are rejected with a message box, and the previous response stays in
        ' place.
        If aResponseBytes.Length > 30 Then
            MsgBox("Max. bytes in response is " & 30, MsgBoxStyle.Critical)
            Exit Sub
        End If

        Me.ResponseLength = aResponseBytes.Length
        Me.ResponseBytes = aResponseBytes

    End Sub

    Public Function GetResponseDelay() As Byte
        Return Me.ResponseDelay
    End Function

    Public Function GetBranchCase() As BranchCases
        Return Me.BranchCase
    End Function

    Public Function GetResponseBytes() As Byte()
        Return Me.ResponseBytes
    End Function

    ''' <summary>
    ''' Builds a 376-byte message (indices 0 to 375); any position not written stays 0. Returns
    ''' Nothing after showing a message when the command and response bytes together exceed 324, so
    ''' callers must check for Nothing.
    ''' </summary>
    Public Function GetCommDataAssign_OldFormat(ByVal buttonIndex As Byte, _
                          ByVal commandIndex As Byte, _
                          ByVal buttonMode As Byte, _
                          ByVal buttonName As String) As Byte()

        Dim TempData(375) As Byte
        Dim j, optBytesLen, resBytesLen As Int32

        TempData(Pos.MSGTYPE0) = &H0
        TempData(Pos.MSGTYPE1) = &H1
        TempData(Pos.MSGTYPE2) = &H0
        TempData(Pos.MSGTYPE3) = &H1      'message type       
        TempData(Pos.BUTTON_INDEX) = buttonIndex    ' button index          
        TempData(Pos.OPTYPE) = &H1      'operation type       

        TempData(Pos.CDA_CASE) = &H71 ' type of case      

        'button label    
        TempData(Pos.CDA_BUTTON_MODE) = buttonMode
        If buttonName Is Nothing Then
            buttonName = ""
        End If

        ' The label is cut to 32 ASCII bytes, and the rest of the 32-byte label field is
        ' zero-filled.
        If buttonName.Length > 32 Then buttonName = Microsoft.VisualBasic.Left(buttonName, 32)
        For j = 0 To buttonName.Length - 1
            TempData(Pos.CDA_BUTTON_LABEL + j) = System.Text.Encoding.ASCII.GetBytes(buttonName)(j)
        Next j

        For j = buttonName.Length To 31
            TempData(Pos.CDA_BUTTON_LABEL + j) = 0
        Next j

        TempData(Pos.CDA_CMD_INDEX) = commandIndex ' command index      

        'delay     
        TempData(Pos.CDA_DELAY0) = (Me.Delay And &HFF00) / 256
        TempData(Pos.CDA_DELAY1) = Me.Delay And &HFF

        'Port_Info
        TempData(Pos.CDA_COMM_PORT) = Me.Port ' port info       

        ' When there are neither command nor response bytes, the options length is 0 and the
        ' 324-byte options area is filled with 'U'.
        If Me.Bytes IsNot Nothing Or Me.ResponseBytes IsNot Nothing Then
            'options len
            If Me.Bytes Is Nothing Then
                optBytesLen = 0
            Else
                optBytesLen = Me.Bytes.Length
            End If
            ' IR ports never carry a response, and the zero length is also what gets written to
            ' the response length byte.
            If Me.ResponseBytes Is Nothing Or Me.GetIsIRPort Then
                resBytesLen = 0
            Else
                resBytesLen = Me.ResponseBytes.Length
            End If

            TempData(Pos.CDA_OPTIONS_LEN0) = (optBytesLen And &HFF00) / 256
            TempData(Pos.CDA_OPTIONS_LEN1) = optBytesLen And &HFF

            For j = 0 To optBytesLen - 1
                If j < 324 Then
                    TempData(Pos.CDA_OPTIONS + j) = Me.Bytes(j)
                End If
            Next j

            ' Response bytes go right after the command bytes, for example 10 command bytes and 5
            ' response bytes put the response at CDA_OPTIONS+10 through +14.
            If Me.BranchCase = BranchCases.Compare_Response Then
                If (optBytesLen + resBytesLen) > 324 Then
                    MsgBox("Total bytes for command and response should be less than or equal to " & 324 & ".", MsgBoxStyle.Critical)
                    Return Nothing

                End If

                For j = 0 To resBytesLen - 1
                    TempData(Pos.CDA_OPTIONS + optBytesLen + j) = Me.ResponseBytes(j)
                Next
            End If


        Else
            TempData(Pos.CDA_OPTIONS_LEN0) = &H0
            TempData(Pos.CDA_OPTIONS_LEN1) = &H0

            For j = 0 To 323
                TempData(Pos.CDA_OPTIONS + j) = System.Text.Encoding.ASCII.GetBytes("U")(0)
            Next j
        End If

        ' This format carries only LEDs 0 to 7 of each mask.
        TempData(Pos.CDA_LEDS0_ENABLE) = Me.LedsEnableFlag And &HFF
        TempData(Pos.CDA_LEDS0_STATUS) = Me.LedsStatusFlag And &HFF

        ' resBytesLen stays 0 when both arrays are Nothing, because the Int32 starts at zero.
        TempData(Pos.CDA_RESPONSE_LEN) = resBytesLen
        TempData(Pos.CDA_RESPONSE_DELAY) = Me.ResponseDelay
        TempData(Pos.CDA_BRANCH_CASE) = Me.BranchCase

        TempData(Pos.CDA_BRANCH_ACTION) = Me.BranchAct

        Return TempData
    End Function

    ''' <summary>
    ''' Builds a 457-byte message with Pos_2 offsets. The operation code MODIFY goes in two bytes,
    ''' high byte first, followed by the macro and command indexes. The label comes from
    ''' Description, and the same 324-byte limit and Nothing return apply as in the old format.
    ''' </summary>
    Public Function GetCommDataAssign(ByVal buttonIndex As Byte, _
                          ByVal macroIndex As Byte, _
                          ByVal commandIndex As Byte) As Byte()

        Dim TempData(456) As Byte
        Dim j, optBytesLen, resBytesLen As Int32

        TempData(Pos_2.MSG_TYPE0) = &H0
        TempData(Pos_2.MSG_TYPE1) = &H1
        TempData(Pos_2.MSG_TYPE2) = &H0
        TempData(Pos_2.MSG_TYPE3) = &H1
        TempData(Pos_2.RC_INDEX) = buttonIndex


        Dim anOperation As Int32 = Operations.MODIFY

        TempData(Pos_2.OPERATION0) = Math.Floor(anOperation / 256)
        TempData(Pos_2.OPERATION1) = anOperation Mod 256

        TempData(Pos_2.MACRO_INDEX) = macroIndex
        TempData(Pos_2.CMD_INDEX) = commandIndex


        ' Only the first 25 characters of Description go into the label.
        For j = 0 To Me.Description.Length - 1
            If j < 25 Then
                TempData(Pos_2.CDA_BUTTON_LABEL + j) = System.Text.Encoding.ASCII.GetBytes(Me.Description)(j)
            End If
        Next

        ' Zero-fills the rest of the 25-byte label, for example positions 10 to 24 for a
        ' 10-character Description. The loop does not run once the length reaches 25.
        For j = 0 To 24 - Me.Description.Length
            TempData(Pos_2.CDA_BUTTON_LABEL + Me.Description.Length + j) = 0
        Next j

        TempData(Pos_2.CDA_DELAY0) = Math.Floor((Me.Delay And &HFF00) / 256)
        TempData(Pos_2.CDA_DELAY1) = Me.Delay And &HFF

        TempData(Pos_2.CDA_COMM_PORT) = Me.Port

        If Me.Bytes IsNot Nothing Or Me.ResponseBytes IsNot Nothing Then
            'options len
            If Me.Bytes Is Nothing Then
                optBytesLen = 0
            Else
                optBytesLen = Me.Bytes.Length
            End If
            If Me.ResponseBytes Is Nothing Or Me.GetIsIRPort Then
                resBytesLen = 0
            Else
                resBytesLen = Me.ResponseBytes.Length
            End If

            TempData(Pos_2.CDA_OPTIONS_LEN0) = (optBytesLen And &HFF00) / 256
            TempData(Pos_2.CDA_OPTIONS_LEN1) = optBytesLen And &HFF

            For j = 0 To optBytesLen - 1
                If j < 324 Then
                    TempData(Pos_2.CDA_OPTIONS + j) = Me.Bytes(j)
                End If
            Next j

            If Me.BranchCase = BranchCases.Compare_Response Then
                If (optBytesLen + resBytesLen) > 324 Then
                    MsgBox("Total bytes for command and response should be less than or equal to " & 324 & ".", MsgBoxStyle.Critical)
                    Return Nothing

                End If

                For j = 0 To resBytesLen - 1
                    TempData(Pos_2.CDA_OPTIONS + optBytesLen + j) = Me.ResponseBytes(j)
                Next
            End If


        Else
            TempData(Pos_2.CDA_OPTIONS_LEN0) = &H0
            TempData(Pos_2.CDA_OPTIONS_LEN1) = &H0

            For j = 0 To 323
                TempData(Pos_2.CDA_OPTIONS + j) = System.Text.Encoding.ASCII.GetBytes("U")(0)
            Next j
        End If

        ' Each mask is split into four bytes, least significant first, for example &H00000105
        ' becomes 5, 1, 0, 0.
        TempData(Pos_2.LEDS0_ENABLE0) = Math.Floor(Me.LedsEnableFlag / 256 ^ 0) Mod 256
        TempData(Pos_2.LEDS0_ENABLE1) = Math.Floor(Me.LedsEnableFlag / 256 ^ 1) Mod 256
        TempData(Pos_2.LEDS0_ENABLE2) = Math.Floor(Me.LedsEnableFlag / 256 ^ 2) Mod 256
        TempData(Pos_2.LEDS0_ENABLE3) = Math.Floor(Me.LedsEnableFlag / 256 ^ 3) Mod 256

        TempData(Pos_2.LEDS0_STATUS0) = Math.Floor(Me.LedsStatusFlag / 256 ^ 0) Mod 256
        TempData(Pos_2.LEDS0_STATUS1) = Math.Floor(Me.LedsStatusFlag / 256 ^ 1) Mod 256
        TempData(Pos_2.LEDS0_STATUS2) = Math.Floor(Me.LedsStatusFlag / 256 ^ 2) Mod 256
        TempData(Pos_2.LEDS0_STATUS3) = Math.Floor(Me.LedsStatusFlag / 256 ^ 3) Mod 256


        TempData(Pos_2.CDA_RESPONSE_LEN) = resBytesLen
        TempData(Pos_2.CDA_RESPONSE_DELAY) = Me.ResponseDelay
        TempData(Pos_2.CDA_BRANCH_CASE) = Me.BranchCase

        TempData(Pos_2.CDA_BRANCH_ACTION) = Me.BranchAct


        Return TempData
    End Function


    ''' <summary>
    ''' Uses the same header and MODIFY operation as GetCommDataAssign, but sets no label, delay,
    ''' options or LEDs, so those positions stay 0 in the new array. The port byte is set to
    ''' Ports.DoNotChange.
    ''' </summary>
    Public Function GetCommDataErase(ByVal buttonIndex As Byte, _
                                     ByVal commandIndex As Byte) As Byte()
        Dim TempData(456) As Byte
        Dim anOperation As Int32 = Operations.MODIFY


        For Each TempByte As Byte In TempData
            TempByte = 0
        Next TempByte

        TempData(Pos_2.MSG_TYPE0) = 0
        TempData(Pos_2.MSG_TYPE1) = 1
        TempData(Pos_2.MSG_TYPE2) = 0
        TempData(Pos_2.MSG_TYPE3) = 1
        TempData(Pos_2.RC_INDEX) = buttonIndex

        TempData(Pos_2.OPERATION0) = Math.Floor(anOperation / 256)
        TempData(Pos_2.OPERATION1) = anOperation Mod 256


        TempData(7) = 1
        TempData(Pos_2.CMD_INDEX) = commandIndex
        TempData(Pos_2.CDA_COMM_PORT) = Ports.DoNotChange

        Return TempData
    End Function
End Class
