' Holds the single in-memory model of a remote-control device and converts between that model and
' the byte frames exchanged with the hardware. Buttons live in one array in logical order, and
' each button also carries a visual index, so lookups scan the array for the wanted index. The
' Read and Write methods send a request through CommSocket and hand the reply to a matching
' CommDataTo parser, while the ToCommData builders produce the frames that the Write methods send.
' Every frame starts with a seven-byte header, and each parser and builder here uses fixed offsets
' from byte 7 onward. Callers reach the shared instance through GetInstance, and several methods
' also read the global configuration on frmMain.
Imports System.Text
Imports System.Globalization

Public Class RCDevice

#Region "Members"

    ''' <summary>
    ''' The one shared instance, created lazily by GetInstance while the mutex below is held.
    ''' </summary>
    Private Shared _singleton As RCDevice
    ''' <summary>
    ''' Serializes the first-creation check in GetInstance so that two threads cannot each build an
    ''' instance.
    ''' </summary>
    Private Shared _mu As New System.Threading.Mutex

    ''' <summary>
    ''' Buttons stored by logical order, and sized by Init. Lookups by visual index must scan the
    ''' array, because a button's position in the array need not match its visual index once
    ''' ResetDevice has remapped them.
    ''' </summary>
    Private _logicalButtons() As RCButton ' RC maximum is 48.
    ''' <summary>
    ''' The count passed to Init. It is kept separately from the array length and returned as is by
    ''' GetButtonsCount.
    ''' </summary>
    Private _buttonsCount As Integer
    ''' <summary>
    ''' Per-group macro index, with 17 slots covering group IDs 0 through 16. Init and ResetDevice
    ''' clear every slot to 0.
    ''' </summary>
    Private _groupMacroIndexes(16) As Integer
    ''' <summary>
    ''' The special macros (startup, inactivity, digital input). Init and LoadSpecialMacros both
    ''' make sure one of each type is present.
    ''' </summary>
    Private _specialMacros As List(Of RCMacro)

    Private CurrentVisualButton As RCButton      ' Currently selected button
    Private CurrentVisualButtonIndex As Integer ' Currently selected button index -- VISUAL INDEX
#End Region

    Public Property SpecialMacros() As List(Of RCMacro)
        Get
            Return _specialMacros
        End Get
        Set(ByVal value As List(Of RCMacro))
            _specialMacros = value
        End Set
    End Property

#Region "Methods"
    ' Implementation of the Singleton pattern
    Public Shared Function GetInstance() As RCDevice

        ' WaitOne blocks until the mutex is free, and the Finally releases it, so an exception in
        ' the constructor cannot leave the mutex held.
        _mu.WaitOne()
        Try
            If _singleton Is Nothing Then
                _singleton = New RCDevice
            End If
        Finally
            _mu.ReleaseMutex()
        End Try
        Return _singleton

    End Function

    Private Sub New()
        ' The private constructor always builds the full 48-button layout.
        Init(48)
    End Sub

    ''' <summary>
    ''' Rebuilds the button array with fresh buttons whose logical and visual indexes are both
    ''' 1-based and equal, for example array slot 0 gets 1 and 1. It then clears the group indexes
    ''' and recreates the three default special macros. Any earlier buttons and macros are dropped.
    ''' </summary>
    Sub Init(ByVal pButtonsCount As Byte)

        Dim i As Byte
        Dim m As RCMacro

        ' ReDim to count minus one, because VB array bounds are inclusive; a count of 48 gives
        ' slots 0 to 47.
        ReDim _logicalButtons(pButtonsCount - 1)

        For i = 0 To CType((_logicalButtons.Length - 1), Byte)
            _logicalButtons(i) = New RCButton
            _logicalButtons(i).LogicalIndex = i + 1
            _logicalButtons(i).VisualIndex = i + 1
        Next i

        _buttonsCount = pButtonsCount

        For i = 0 To _groupMacroIndexes.Length - 1
            _groupMacroIndexes(i) = 0
        Next

        ' Replaces rather than clears the list, so a list handed out earlier through SpecialMacros
        ' no longer reflects the device.
        _specialMacros = New List(Of RCMacro)
        m = New RCMacro(MacroTypes.STARTUP)
        _specialMacros.Add(m)
        m = New RCMacro(MacroTypes.INACTIVITY)
        _specialMacros.Add(m)
        m = New RCMacro(MacroTypes.DIGITAL_IN)
        _specialMacros.Add(m)

    End Sub

    ''' <summary>
    ''' Adopts the given list as the special macros and appends a blank macro for each of the three
    ''' required types it lacks. When the list is Nothing, the result holds exactly the three blank
    ''' macros.
    ''' </summary>
    Sub LoadSpecialMacros(ByVal sml As List(Of RCMacro))
        Dim m As RCMacro

        If sml Is Nothing Then
            _specialMacros = New List(Of RCMacro)
        Else
            ' The caller's list object is kept, not copied, so the Add calls below also change the
            ' list the caller holds.
            _specialMacros = sml
        End If

        Dim SuMacroExists As Boolean = False
        Dim IaMacroExists As Boolean = False
        Dim DiMacroExists As Boolean = False

        ' Each type is searched separately. If a type appears more than once, its duplicates are
        ' kept and only a missing type is added.
        For Each m In _specialMacros
            If m.Type = MacroTypes.STARTUP Then
                SuMacroExists = True
            End If
        Next

        For Each m In _specialMacros
            If m.Type = MacroTypes.INACTIVITY Then
                IaMacroExists = True
            End If
        Next

        For Each m In _specialMacros
            If m.Type = MacroTypes.DIGITAL_IN Then
                DiMacroExists = True
            End If
        Next

        If SuMacroExists = False Then
            _specialMacros.Add(New RCMacro(MacroTypes.STARTUP))
        End If
        If IaMacroExists = False Then
            _specialMacros.Add(New RCMacro(MacroTypes.INACTIVITY))
        End If
        If DiMacroExists = False Then
            _specialMacros.Add(New RCMacro(MacroTypes.DIGITAL_IN))
        End If

    End Sub

    ' Resets buttons structure
    Sub ResetButtons()
        ' Clears each button's fixed label and resets the command limit on every macro of every
        ' button. It leaves indexes, group state and the current selection as they are.
        For Each button As RCButton In _logicalButtons
            button.SetFixedLabel(String.Empty)
            For Each macro As RCMacro In button.GetMacros()
                macro.ResetMaxCommandsCount()
            Next
        Next

    End Sub

    ' Resets device structure
    Sub ResetDevice(ByVal props As DeviceProperties)

        Dim i As Integer
        ' Reassigns indexes for the first ButtonsCount slots: logical stays slot plus one, and
        ' visual comes from the properties' mapping. For example, slot 0 gets logical 1 and
        ' whatever visual index props maps logical 1 to. Slots beyond the count are not touched.
        For i = 0 To props.ButtonsCount - 1
            _logicalButtons(i).LogicalIndex = i + 1
            _logicalButtons(i).VisualIndex = props.GetIndexVisualByLogical(i + 1)
            _logicalButtons(i).ResetCurrentMacroIndex()
        Next

        For i = 0 To _groupMacroIndexes.Length - 1
            _groupMacroIndexes(i) = 0
        Next

    End Sub

    ''' <summary>
    ''' Returns the stored macro index for a group, or -1 when groupID is outside 0 to 16. A caller
    ''' can therefore tell an invalid group from a stored value of 0.
    ''' </summary>
    Function GetGroupMacroIndex(ByVal groupID As Integer) As Integer

        If groupID < 0 Or groupID > _groupMacroIndexes.Length - 1 Then
            Return -1
        End If
        Return _groupMacroIndexes(groupID)

    End Function

    ''' <summary>
    ''' Stores a group's macro index. An out-of-range groupID is silently ignored, which mirrors the
    ''' -1 guard in GetGroupMacroIndex.
    ''' </summary>
    Sub SetGroupMacroIndex(ByVal groupID As Integer, ByVal index As Integer)

        If groupID < 0 Or groupID > _groupMacroIndexes.Length - 1 Then
            Exit Sub
        End If
        _groupMacroIndexes(groupID) = index

    End Sub

    Function GetButtonsCount() As Integer
        Return _buttonsCount
    End Function

    ''' <summary>
    ''' Returns the internal array itself, so callers that modify its elements modify the device
    ''' model directly.
    ''' </summary>
    Function GetButtons() As RCButton()
        Return _logicalButtons
    End Function

    ''' <summary>
    ''' Builds the result by growing it one slot per match. Matches keep their logical-array order;
    ''' for example, group IDs 1, 2, 1 with groupID 1 give the first and third buttons. The result
    ''' is an empty array, not Nothing, when nothing matches.
    ''' </summary>
    Function GetButtonsByGroupID(ByVal groupID As Integer) As RCButton()

        GetButtonsByGroupID = New RCButton() {}
        For Each b As RCButton In _logicalButtons
            If (b.GetGroupID() = groupID) Then
                ' ReDim Preserve to the current length adds exactly one slot (bounds are
                ' inclusive), and SetValue then fills that new last slot.
                ReDim Preserve GetButtonsByGroupID(GetButtonsByGroupID.Length)
                GetButtonsByGroupID.SetValue(b, GetButtonsByGroupID.Length - 1)
            End If
        Next
    End Function

    ''' <summary>
    ''' Takes a zero-based position and looks up the 1-based visual index, so GetButton(0) returns
    ''' the button whose VisualIndex is 1. It returns Nothing when no button has that visual index.
    ''' </summary>
    Function GetButton(ByVal index As Byte) As RCButton
        Return GetButtonByVisualIndex(index + 1)
    End Function

    ' Returns a pointer to the button with the given logical index
    Function GetButtonByLogicalIndex(ByVal index As Byte) As RCButton

        Dim i As Integer

        ' Linear scan that returns the first button whose LogicalIndex matches, or Nothing.
        ' Logical indexes are unique after Init and ResetDevice, so the first match is the only
        ' one.
        For i = 0 To _logicalButtons.Length - 1 ' Search by screen order
            If (_logicalButtons(i).LogicalIndex = index) Then
                Return _logicalButtons(i) ' Matching button found
            End If
        Next i

        Return Nothing

    End Function

    ' Returns a pointer to the button with the given visual index
    Function GetButtonByVisualIndex(ByVal index As Byte) As RCButton

        Dim i As Integer

        ' Same scan as GetButtonByLogicalIndex but matching VisualIndex. Nothing means no button
        ' currently shows at that position.
        For i = 0 To _logicalButtons.Length - 1 ' Search by screen order
            If (_logicalButtons(i).VisualIndex = index) Then
                Return _logicalButtons(i) ' Matching button found
            End If
        Next i

        Return Nothing

    End Function

    Function GetCurrentButton() As RCButton

        Return CurrentVisualButton

    End Function

    Function GetCurrentButtonIndex() As Integer

        Return CurrentVisualButtonIndex

    End Function

    ' Returns the logical index of the current button (CurrentVisualButtonIndex)
    Function GetCurrentButtonLogicalIndex() As Integer

        ' Dereferences the current button directly, so this requires a prior SetCurrentButton with
        ' an index that matched a button.
        Return GetCurrentButton.LogicalIndex

    End Function

    ' Returns the logical index for the button with the given visual index
    Private Function GetIndexLogicalByVisual(ByVal index As Integer)

        ' Has no declared return type, so it returns Object. The value is 0 when no button has the
        ' visual index, and since real indexes start at 1, 0 can serve as "not found".
        Dim i As Integer

        For i = 0 To _logicalButtons.Length - 1 ' Search by screen order
            If (_logicalButtons(i).VisualIndex = index) Then
                Return _logicalButtons(i).LogicalIndex
            End If
        Next i

        Return 0

    End Function

    ' Returns the visual index for the button with the given logical index
    Private Function GetIndexVisualByLogical(ByVal index As Integer)

        ' Inverse of GetIndexLogicalByVisual: it returns the visual index of the button with the
        ' given logical index, or 0 when none matches.
        Dim i As Integer

        For i = 0 To _logicalButtons.Length - 1 ' Search by logical order
            If (_logicalButtons(i).LogicalIndex = index) Then
                Return _logicalButtons(i).VisualIndex
            End If
        Next i

        Return 0

    End Function

    Sub SetCurrentButton(ByVal index As Byte)

        Dim i As Integer

        ' The index is stored before the search, so GetCurrentButtonIndex reports it even when no
        ' button matches.
        CurrentVisualButtonIndex = index

        ' The Integer is converted to Boolean, so any non-zero index selects and 0 clears the
        ' selection. If a non-zero index matches no button, CurrentVisualButton keeps its previous
        ' value.
        If CurrentVisualButtonIndex Then ' If a non-zero index specified
            For i = 0 To _logicalButtons.Length - 1 ' Search for button with pIndex
                If (_logicalButtons(i).VisualIndex = CurrentVisualButtonIndex) Then
                    CurrentVisualButton = _logicalButtons(i)
                    Exit For
                End If
            Next i
        Else ' If a zero index (unselection) specified
            CurrentVisualButton = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Extracts the button label from a reply frame. It reads at most 32 bytes starting at offset 8
    ''' and stops at the first 0 or 255 byte, so the reply must reach offset 39 unless a terminator
    ''' comes earlier. Each byte becomes one character through Chr.
    ''' </summary>
    Function CommDataButtonLabel(ByVal commData() As Byte) As String

        Dim i As Integer ' General purpose counter
        Dim byteValue As Byte              ' A temporary byte value

        If commData Is Nothing Then
            Return ""
        End If

        CommDataButtonLabel = ""
        For i = 8 To 8 + 31
            byteValue = commData(i)
            If byteValue = 0 Or byteValue = 255 Then
                Exit For ' Reach end of label
            End If
            CommDataButtonLabel &= Chr(byteValue)
        Next i

    End Function

    ''' <summary>
    ''' Builds a detached RCButton from a button reply: byte 7 is the mode, bytes 8 to 39 the label
    ''' (ended by 0 or 255), and byte 40 the macro count. The returned button is not placed in the
    ''' device's button array.
    ''' </summary>
    Function CommDataButtonHeader(ByVal commData() As Byte) As RCButton
        Dim i As Integer ' General purpose counter
        Dim byteValue As Byte              ' A temporary byte value
        Dim buttonMode As Byte
        Dim macroCount As Byte
        Dim label As String
        Dim rcButtonFromCommData As RCButton

        If commData Is Nothing Then
            Return Nothing
        End If

        rcButtonFromCommData = New RCButton
        buttonMode = commData(7)
        macroCount = commData(40)

        label = ""
        For i = 0 To 31
            byteValue = commData(8 + i)
            If byteValue = 0 Or byteValue = 255 Then
                Exit For ' Reach end of label
            End If
            label &= Chr(byteValue)
        Next i

        rcButtonFromCommData.SetMode(CType(buttonMode, ButtonModes))
        rcButtonFromCommData.MacrosCount = macroCount
        rcButtonFromCommData.SetLabel(label)
        Return rcButtonFromCommData
    End Function

    ' Converts a few bytes from bytes array into a string
    Function BytesToString(ByVal bytes() As Byte, ByVal startIndex As Integer, ByVal maxLength As Integer) As String

        Dim i As Integer ' General purpose counter
        Dim sIndex As Integer

        BytesToString = ""

        If bytes Is Nothing Then Exit Function
        If startIndex + maxLength > bytes.Length Then Exit Function

        ' Scan characters until reaching null, space, or maximal length
        For i = 0 To maxLength - 1
            sIndex = startIndex + i
            If bytes(sIndex) = 0 Or bytes(sIndex) = 255 Then Exit Function ' Reached 0 or FF
            BytesToString &= Chr(bytes(sIndex)) ' Add character to string
        Next i

    End Function

    ' Parse comm data, returned when calling CommGetDeviceDetail
    Function CommDataToDeviceDetail(ByVal commData() As Byte) As DeviceDetail
        Dim returnDevice As DeviceDetail

        If commData Is Nothing Then Return Nothing
        If commData.Length < 50 Then Return Nothing
        returnDevice = New DeviceDetail
        With returnDevice
            .ip = commData(7) & "." & commData(8) & "." & commData(9) & "." & commData(10)
            ' Hex gives no leading zero, so a byte of 10 appears as "A" rather than "0A".
            ' AdvancedDeviceDetailToCommData splits this dotted form back into bytes.
            .mac = Hex(commData(11)) & "." & Hex(commData(12)) & "." & Hex(commData(13)) & "." & Hex(commData(14)) & "." & Hex(commData(15)) & "." & Hex(commData(16))
            .gateway = commData(17) & "." & commData(18) & "." & commData(19) & "." & commData(20)
            .netMask = commData(21) & "." & commData(22) & "." & commData(23) & "." & commData(24)
            .motherboard = commData(26)
            .type = commData(27)
            ' The firmware version is big-endian across two bytes; bytes 1 and 2 give 1*256+2 =
            ' 258.
            .firmwareVersion = (commData(28) * 256) + commData(29)
            .name = BytesToString(commData, 30, 20)
        End With
        Return returnDevice
    End Function

    ' Convert DeviceDetail object into comm data for CommSetDeviceDetail
    Function DeviceDetailToCommData(ByVal detail As DeviceDetail) As Byte()
        Dim commData(39) As Byte
        commData(0) = 0
        commData(1) = 1
        commData(2) = 0
        commData(3) = 0
        commData(4) = 0
        commData(5) = 0
        commData(6) = 32
        Dim tempBytes() As Byte

        ' The ipTextBox control parses each dotted string into its four range values, so this
        ' method depends on that control's parsing of detail.ip, gateway and netMask.
        Dim tempIP As New ipTextbox.ipTextBox
        tempIP.IPaddress = detail.ip
        commData(7) = tempIP.RangeAValue
        commData(8) = tempIP.RangeBValue
        commData(9) = tempIP.RangeCValue
        commData(10) = tempIP.RangeDValue

        tempIP.IPaddress = detail.gateway
        commData(11) = tempIP.RangeAValue
        commData(12) = tempIP.RangeBValue
        commData(13) = tempIP.RangeCValue
        commData(14) = tempIP.RangeDValue

        tempIP.IPaddress = detail.netMask
        commData(15) = tempIP.RangeAValue
        commData(16) = tempIP.RangeBValue
        commData(17) = tempIP.RangeCValue
        commData(18) = tempIP.RangeDValue

        ' ASCII encoding turns any non-ASCII character into a question mark. Names longer than 20
        ' bytes are cut off, and shorter ones are padded with zero bytes, so "Lab" gives three
        ' letters and seventeen zeros.
        tempBytes = System.Text.ASCIIEncoding.ASCII.GetBytes(detail.name)
        For temp = 0 To 19
            If temp > tempBytes.Length - 1 Then
                commData(19 + temp) = 0
            Else
                commData(19 + temp) = tempBytes(temp)
            End If
        Next

        Return commData

    End Function

    ' Build comm data for CommAdvancedSetDeviceDetail
    ' for now this just loads the password, mac, motherboard and type fields.
    Function AdvancedDeviceDetailToCommData(ByVal detail As DeviceDetail, ByVal password As String) As Byte()
        Dim i As Integer ' General purpose counter
        Dim commData(21) As Byte
        commData(0) = 0
        commData(1) = 1
        commData(2) = 0
        commData(3) = 9
        commData(4) = 0
        commData(5) = 0
        commData(6) = 14

        ' Add password
        If password Is Nothing Then password = "" ' Make sure password isn't null
        ' Passwords shorter than six characters are padded with spaces, so "abc" becomes "abc"
        ' followed by three spaces. Only the first six characters are sent, so longer passwords
        ' are truncated.
        If password.Length < 6 Then
            Dim tempString As String = ""
            For i = password.Length + 1 To 6
                tempString &= " "
            Next
            password &= tempString
        End If
        commData(7) = Asc(password(0))
        commData(8) = Asc(password(1))
        commData(9) = Asc(password(2))
        commData(10) = Asc(password(3))
        commData(11) = Asc(password(4))
        commData(12) = Asc(password(5))

        Try
            ' Expects the dotted hex form written by CommDataToDeviceDetail, such as
            ' "0.1A.2B.3C.4D.5E". Fewer than six parts or a non-hex part raises an exception, and
            ' the Catch turns it into Nothing.
            Dim tempMac As String() = detail.mac.Split(".")
            commData(13) = System.Byte.Parse(tempMac(0), Globalization.NumberStyles.HexNumber)
            commData(14) = System.Byte.Parse(tempMac(1), Globalization.NumberStyles.HexNumber)
            commData(15) = System.Byte.Parse(tempMac(2), Globalization.NumberStyles.HexNumber)
            commData(16) = System.Byte.Parse(tempMac(3), Globalization.NumberStyles.HexNumber)
            commData(17) = System.Byte.Parse(tempMac(4), Globalization.NumberStyles.HexNumber)
            commData(18) = System.Byte.Parse(tempMac(5), Globalization.NumberStyles.HexNumber)
        Catch ex As Exception
            ' problem parsing mac
            Return Nothing
        End Try


        commData(19) = detail.motherboard
        commData(20) = detail.type


        Return commData
    End Function

    ' Parse comm data, returned when calling CommGetPortMap
    Function CommDataToPortMap(ByVal commData() As Byte) As PortMap
        Dim i As Integer ' General purpose counter
        Dim pm As PortMap
        If commData Is Nothing Then Return Nothing
        If commData.Length < 98 Then Return Nothing
        Dim strDescription As String = String.Empty
        Dim strDefaultDescription As String = String.Empty
        Dim strVendor As String = String.Empty
        Dim strDevice As String = String.Empty
        Dim strRevision As String = String.Empty

        ' Enum.GetName returns Nothing for a byte that matches no Ports member, and that Nothing
        ' then serves as the fallback description.
        strDefaultDescription = System.Enum.GetName(GetType(Ports), commData(7))

        ' Port description
        i = 8
        Dim tmp As String = String.Empty
        For x = 0 To 24
            If commData(i + x) = 0 Or commData(i + x) = 255 Then
                ' terminate the string
                Exit For
            End If
            tmp &= Chr(commData(i + x))
        Next

        ' An empty description field falls back to the port's enum name. IIf evaluates both
        ' branches first, which is harmless here because both are plain strings.
        strDescription = CType(IIf(String.IsNullOrEmpty(tmp), strDefaultDescription, tmp), String)

        ' Driver Vendor
        i += 25
        tmp = String.Empty
        For x = 0 To 24
            If commData(i + x) = 0 Or commData(i + x) = 255 Then
                ' terminate the string
                Exit For
            End If
            tmp &= Chr(commData(i + x))
        Next
        strVendor = tmp

        ' Driver Device
        i += 25
        tmp = String.Empty
        For x = 0 To 24
            If commData(i + x) = 0 Or commData(i + x) = 255 Then
                ' terminate the string
                Exit For
            End If
            tmp &= Chr(commData(i + x))
        Next
        strDevice = tmp

        ' Driver Revision
        i += 25
        tmp = String.Empty
        For x = 0 To 14
            If commData(i + x) = 0 Or commData(i + x) = 255 Then
                ' terminate the string
                Exit For
            End If
            tmp &= Chr(commData(i + x))
        Next
        strRevision = tmp

        pm = New PortMap(strDefaultDescription, strDescription)
        pm.portDefaultDriver.strVendor = strVendor
        pm.portDefaultDriver.strDevice = strDevice
        pm.portDefaultDriver.strRevision = strRevision

        Return pm

    End Function

    ' Parse comm data, returned when calling CommGetSerialSettings
    Function CommDataToSerialSettings(ByVal commData() As Byte) As List(Of PortMap)
        Dim pm As PortMap
        Dim settings As List(Of PortMap)

        If commData Is Nothing Then Return Nothing
        If commData.Length < 19 Then Return Nothing
        settings = New List(Of PortMap)

        pm = New PortMap("RS232_1")
        ' Baud rates are sent as multiples of 1200, so a byte value of 8 gives 9600.
        pm.portSerialParameters.BaudRate = commData(7) * 1200
        pm.portSerialParameters.DataBits = commData(8)
        ' The parity letter is compared case-insensitively. Any letter other than N, E or O leaves
        ' Parity at whatever default PortMap gives it.
        Select Case Char.ToUpper(Chr(commData(9)))
            Case "N"
                pm.portSerialParameters.Parity = SerialParities.None
            Case "E"
                pm.portSerialParameters.Parity = SerialParities.Even
            Case "O"
                pm.portSerialParameters.Parity = SerialParities.Odd
        End Select
        settings.Add(pm)

        pm = New PortMap("RS232_2")
        pm.portSerialParameters.BaudRate = commData(11) * 1200
        pm.portSerialParameters.DataBits = commData(12)
        Select Case Char.ToUpper(Chr(commData(13)))
            Case "N"
                pm.portSerialParameters.Parity = SerialParities.None
            Case "E"
                pm.portSerialParameters.Parity = SerialParities.Even
            Case "O"
                pm.portSerialParameters.Parity = SerialParities.Odd
        End Select
        settings.Add(pm)

        pm = New PortMap("RS485")
        pm.portSerialParameters.BaudRate = commData(15) * 1200
        pm.portSerialParameters.DataBits = commData(16)
        Select Case Char.ToUpper(Chr(commData(17)))
            Case "N"
                pm.portSerialParameters.Parity = SerialParities.None
            Case "E"
                pm.portSerialParameters.Parity = SerialParities.Even
            Case "O"
                pm.portSerialParameters.Parity = SerialParities.Odd
        End Select
        settings.Add(pm)

        Return settings

    End Function

    ' Convert PortMap object into comm data for CommSetPortMap
    Function PortMapToCommData(ByVal pm As PortMap) As Byte()
        Dim i As Integer ' general purpose counter
        Dim commData(6 + 91) As Byte
        Dim tmp As String

        commData(0) = 0
        commData(1) = 1
        commData(2) = 0
        commData(3) = 13
        commData(4) = 0
        commData(5) = 0
        commData(6) = 91

        commData(7) = CType(pm.GetPort(), Byte)

        ' port description
        i = 8
        tmp = pm.portDescription
        ' Writes each text field at fixed width: characters past the width are dropped and the
        ' rest of the field is zero-filled. This keeps the next field at its fixed offset.
        For x = 0 To 24
            If x < tmp.Length Then
                commData(i + x) = Asc(tmp(x))
            Else
                commData(i + x) = 0
            End If
        Next

        ' vendor
        i += 25
        tmp = pm.portDefaultDriver.strVendor
        For x = 0 To 24
            If x < tmp.Length Then
                commData(i + x) = Asc(tmp(x))
            Else
                commData(i + x) = 0
            End If
        Next

        ' device
        i += 25
        tmp = pm.portDefaultDriver.strDevice
        For x = 0 To 24
            If x < tmp.Length Then
                commData(i + x) = Asc(tmp(x))
            Else
                commData(i + x) = 0
            End If
        Next

        ' revision
        i += 25
        tmp = pm.portDefaultDriver.strRevision
        For x = 0 To 14
            If x < tmp.Length Then
                commData(i + x) = Asc(tmp(x))
            Else
                commData(i + x) = 0
            End If
        Next

        Return commData
    End Function

    ' Convert SerialSettings settings into comm data for CommSetSerialSettings
    Function SerialSettingsToCommData(ByVal serialSettings As List(Of PortMap)) As Byte()
        Dim port As PortMap
        Dim i As Integer ' general purpose counter
        Dim commData(6 + 12) As Byte

        commData(0) = 0
        commData(1) = 1
        commData(2) = 0
        commData(3) = 2
        commData(4) = 0
        commData(5) = 0
        commData(6) = 12

        For Each port In serialSettings
            If port.portName = "RS232_1" Then
                i = 7
            ElseIf port.portName = "RS232_2" Then
                i = 11
            ElseIf port.portName = "RS485" Then
                i = 15
            Else
                i = -1
            End If

            If i > 0 Then
                Dim par As String = "N"
                Select Case port.portSerialParameters.Parity
                    Case SerialParities.None
                        par = "N"
                    Case SerialParities.Even
                        par = "E"
                    Case SerialParities.Odd
                        par = "O"
                End Select

                ' The baud rate is divided by 1200 and rounded to a byte, so 9600 gives 8 and
                ' 115200 gives 96. A rate above 306000 cannot fit in a byte, and the conversion
                ' then throws.
                commData(i + 0) = CType(port.portSerialParameters.BaudRate / 1200, Byte)
                commData(i + 1) = port.portSerialParameters.DataBits
                commData(i + 2) = Asc(par)
                ' The fourth byte is always 1. CommDataToSerialSettings does not read it back.
                commData(i + 3) = 1 ' auto timeout
            End If
        Next

        Return commData

    End Function

    ' Parse comm data, returned when calling CommGetEthernetSettings
    Function CommDataToEthernetSettings(ByVal commData() As Byte) As List(Of PortMap)
        Dim i As Integer ' Offset in commData
        Dim pm As PortMap
        Dim settings As List(Of PortMap)
        If commData Is Nothing Then Return Nothing
        If commData.Length < 37 Then Return Nothing
        settings = New List(Of PortMap)

        i = 7
        pm = New PortMap("ETH_1")
        pm.portEthernetParameters.ip = commData(i + 0) & "." & _
                                        commData(i + 1) & "." & _
                                        commData(i + 2) & "." & _
                                        commData(i + 3)
        ' The port number is big-endian, so bytes 19 and 136 give 19*256+136 = 5000.
        pm.portEthernetParameters.port = commData(i + 4) * 256 + commData(i + 5)
        settings.Add(pm)

        i = 13
        pm = New PortMap("ETH_2")
        pm.portEthernetParameters.ip = commData(i + 0) & "." & _
                                        commData(i + 1) & "." & _
                                        commData(i + 2) & "." & _
                                        commData(i + 3)
        pm.portEthernetParameters.port = commData(i + 4) * 256 + commData(i + 5)
        settings.Add(pm)

        i = 19
        pm = New PortMap("ETH_3")
        pm.portEthernetParameters.ip = commData(i + 0) & "." & _
                                        commData(i + 1) & "." & _
                                        commData(i + 2) & "." & _
                                        commData(i + 3)
        pm.portEthernetParameters.port = commData(i + 4) * 256 + commData(i + 5)
        settings.Add(pm)

        i = 25
        pm = New PortMap("ETH_4")
        pm.portEthernetParameters.ip = commData(i + 0) & "." & _
                                        commData(i + 1) & "." & _
                                        commData(i + 2) & "." & _
                                        commData(i + 3)
        pm.portEthernetParameters.port = commData(i + 4) * 256 + commData(i + 5)
        settings.Add(pm)

        i = 31
        pm = New PortMap("ETH_5")
        pm.portEthernetParameters.ip = commData(i + 0) & "." & _
                                        commData(i + 1) & "." & _
                                        commData(i + 2) & "." & _
                                        commData(i + 3)
        pm.portEthernetParameters.port = commData(i + 4) * 256 + commData(i + 5)
        settings.Add(pm)

        Return settings

    End Function

    ' Convert EthernetSettings settings into comm data for CommSetEthernetSettings
    Function EthernetSettingsToCommData(ByVal portMaps As List(Of PortMap)) As Byte()

        Dim i As Integer ' general purpose counter
        Dim commData(6 + 31) As Byte

        commData(0) = 0
        commData(1) = 1
        commData(2) = 0
        commData(3) = 3
        commData(4) = 0
        commData(5) = 0
        commData(6) = 30

        For Each pm As PortMap In portMaps
            If pm.portName = "ETH_1" Then
                i = 7
            ElseIf pm.portName = "ETH_2" Then
                i = 13
            ElseIf pm.portName = "ETH_3" Then
                i = 19
            ElseIf pm.portName = "ETH_4" Then
                i = 25
            ElseIf pm.portName = "ETH_5" Then
                i = 31
            Else
                i = -1
            End If
            If i > 0 Then

                commData(i + 0) = pm.portEthernetParameters.GetRangeA()
                commData(i + 1) = pm.portEthernetParameters.GetRangeB()
                commData(i + 2) = pm.portEthernetParameters.GetRangeC()
                commData(i + 3) = pm.portEthernetParameters.GetRangeD()
                ' Splits the port number into a high and low byte, reversing the decode: 5000
                ' gives Fix(5000/256) = 19 and 5000 Mod 256 = 136.
                commData(i + 4) = CType(Fix(pm.portEthernetParameters.port / 256), Byte) ' high port number
                commData(i + 5) = pm.portEthernetParameters.port Mod 256 ' low port number
            End If
        Next

        Return commData

    End Function

    ''' <summary>
    ''' Treats a port as IR when its number lies between IR_1 and IR_4 inclusive. The test therefore
    ''' relies on the IR members of Ports having consecutive values.
    ''' </summary>
    Shared Function IsCommandIR(ByVal port As Byte) As Boolean
        If port >= Ports.IR_1 And port <= Ports.IR_4 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Command overload that converts the command's port to a byte and applies the same range test.
    ''' </summary>
    Shared Function IsCommandIR(ByVal cmd As Command) As Boolean
        Return IsCommandIR(CType(cmd.Port, Byte))
    End Function


    ' Parse comm data, returned when calling CommDataToCommand
    Function CommDataToCommand_OldFormat(ByVal commData() As Byte) As Command
        Dim i As Integer ' General purpose counter
        Dim c As Command
        Dim leds1 As Long
        Dim leds2 As Long
        Dim delay As Integer
        Dim cmdLength As Integer
        Dim respLength As Byte
        Dim byteValue As Byte
        Dim responseSucc As Byte
        Dim responseFail As Byte
        Dim respCase As Byte
        Dim buttonIndex As Byte
        Dim cmdRaw() As Byte = Nothing
        Dim cmdDescription As String = ""

        Dim cmdIsIR As Boolean
        Dim port As Byte
        Dim commDataOffset As Integer

        Dim respRaw() As Byte = Nothing

        If commData Is Nothing Then Return Nothing
        If commData.Length < 376 Then Return Nothing

        c = New Command
        cmdIsIR = False
        buttonIndex = commData(40)

        ' end of command?
        If commData(43) = 255 Then
            Return Nothing
        End If

        port = commData(43)

        ' The delay is big-endian; bytes 1 and 244 give 500.
        delay = CInt(commData(41) * 256 + commData(42))

        cmdIsIR = IsCommandIR(port)

        ' Command and response lengths
        cmdLength = commData(44) * 256 + commData(45)
        respLength = commData(372)
        ' IR commands carry no response, so their response length is forced to 0 and every data
        ' byte goes to the command.
        If cmdIsIR Then
            respLength = 0
        End If
        ' A response length is capped at 30 bytes and then shortened so that command plus response
        ' fit in the 324-byte data area. For example, a command length of 310 and a stored
        ' response length of 40 gives a response length of 14. A stored length of 30 or less is
        ' used as is.
        If respLength > 30 Then
            respLength = 30
            If cmdLength + respLength > 324 Then respLength = CType(324 - cmdLength, Byte)
            If respLength < 0 Then respLength = 0
        End If

        ' Command stuff
        commDataOffset = 46

        ' Read contents of Command
        For i = 0 To cmdLength + respLength - 1
            ' Stops at 324 bytes, the size of the data area, even if the declared lengths add up
            ' to more.
            If i >= 324 Then Exit For


            byteValue = commData(commDataOffset + i)
            ' Neither branch of this test has any effect, so 0 and 255 bytes are copied like any
            ' other byte.
            If (byteValue = 0 Or byteValue = 255) Then
                If cmdIsIR And byteValue = 0 And i = 0 Then
                    ' continue reading IR command
                Else
                    ' Break on these byte values
                End If
            End If


            ' The first cmdLength bytes go to cmdRaw and the rest to respRaw. Each array grows one
            ' slot per byte, and each stays Nothing if it receives no bytes.
            If (i > (cmdLength - 1)) Then
                If (byteValue = 0 Or byteValue = 255) Then
                    ' Do nothing
                End If
                Dim k As Integer = i - cmdLength
                ReDim Preserve respRaw(k)
                respRaw(k) = byteValue
            Else
                ReDim Preserve cmdRaw(i)
                cmdRaw(i) = byteValue
            End If
        Next i


        ' port
        Dim portEnum As Ports = CType(port, Ports)
        ' Relay ports are recognized by the Ports enum name starting with RELAY. An empty command
        ' is treated as a single 0 byte; a first byte of 0 labels the command Close, and any other
        ' value labels it Open.
        If portEnum.ToString.StartsWith("RELAY") Then
            ' Check if Close or Open
            If cmdRaw Is Nothing Then
                ReDim cmdRaw(0)
                cmdRaw(0) = 0
            End If
            If cmdRaw(0) = 0 Then
                c.SetCommand("Close")
            Else
                c.SetCommand("Open")
            End If
        End If


        ' leds
        leds1 = commData(370)
        leds2 = commData(371)

        ' Response

        ' Success
        respCase = commData(373)
        responseSucc = commData(374)

        ' Fail
        responseFail = commData(375)

        ' Put everything together

        c.SetName("Command #" & CStr(buttonIndex))
        c.SetDelay(delay)
        c.SetPort(CStr(port))
        c.SetBytes(cmdRaw)
        c.SetIR(cmdIsIR)
        c.SetLeds(leds1, leds2)
        c.SetResponse(CType(responseSucc, BranchCases), CType(responseFail, BranchAction), respRaw, respCase)
        Return c

    End Function

    ' Parse comm data, returned when calling CommDataToCommand
    Function CommDataToCommand(ByVal commData() As Byte) As Command
        Dim i As Integer ' General purpose counter
        Dim c As Command
        Dim leds1 As Long
        Dim leds2 As Long
        Dim delay As Integer
        Dim cmdLength As Integer
        Dim respLength As Byte
        Dim byteValue As Byte
        Dim responseSucc As Byte
        Dim responseFail As Byte
        Dim respCase As Byte
        Dim buttonIndex As Byte
        Dim cmdRaw() As Byte = Nothing
        Dim cmdDescription As String = ""

        Dim cmdIsIR As Boolean
        Dim port As Byte
        Dim commDataOffset As Integer

        Dim respRaw() As Byte = Nothing

        If commData Is Nothing Then Return Nothing

        If commData.Length < 457 Then Return Nothing

        c = New Command
        cmdIsIR = False
        buttonIndex = commData(56)

        ' end of command?
        If commData(84) = 255 Then
            Return Nothing
        End If

        ' The description is up to 25 bytes and ends at the first 0 or 255 byte. It becomes the
        ' command's name.
        For i = 0 To 24
            byteValue = commData(57 + i)
            If byteValue = 0 Or byteValue = 255 Then
                Exit For ' Reach end of label
            End If
            cmdDescription &= Chr(byteValue)
        Next

        delay = commData(82) * 256 + commData(83)
        port = commData(84)

        cmdIsIR = IsCommandIR(port)

        ' Command and response lengths
        cmdLength = commData(85) * 256 + commData(86)
        ' 87 + 332 = 419, so the response length sits just past the data area and the two LED
        ' words.
        respLength = commData(87 + 332)
        If cmdIsIR Then
            respLength = 0
        End If
        ' Applies the same 30-byte cap and 324-byte fit as the earlier layout; for example, a
        ' command length of 300 with a stored 50 gives a response length of 24.
        If respLength > 30 Then
            respLength = 30
            If cmdLength + respLength > 324 Then respLength = CType(324 - cmdLength, Byte)
            If respLength < 0 Then respLength = 0
        End If

        ' Command stuff
        commDataOffset = 87

        ' Read contents of Command
        For i = 0 To cmdLength + respLength - 1
            If i >= 324 Then Exit For


            byteValue = commData(commDataOffset + i)
            If (byteValue = 0 Or byteValue = 255) Then
                If cmdIsIR And byteValue = 0 And i = 0 Then
                    ' continue reading IR command
                Else
                    ' Break on these byte values
                End If
            End If


            If (i > (cmdLength - 1)) Then
                If (byteValue = 0 Or byteValue = 255) Then
                    ' Do nothing
                End If
                Dim k As Integer = i - cmdLength
                ReDim Preserve respRaw(k)
                respRaw(k) = byteValue
            Else
                ReDim Preserve cmdRaw(i)
                cmdRaw(i) = byteValue
            End If
        Next i


        ' port
        Dim portEnum As Ports = CType(port, Ports)
        ' In this layout an empty relay command becomes a single 1 byte, and no Open or Close
        ' label is set.
        If portEnum.ToString.StartsWith("RELAY") Then
            ' Check if Close or Open
            If cmdRaw Is Nothing Then
                ReDim cmdRaw(0)
                cmdRaw(0) = 1
            End If
        End If


        ' leds
        leds1 = 0
        leds1 += commData(411) * (256 ^ 0)
        leds1 += commData(412) * (256 ^ 1)
        leds1 += commData(413) * (256 ^ 2)
        leds1 += commData(414) * (256 ^ 3)

        leds2 = 0
        leds2 += commData(415) * (256 ^ 0)
        leds2 += commData(416) * (256 ^ 1)
        leds2 += commData(417) * (256 ^ 2)
        leds2 += commData(418) * (256 ^ 3)

        ' Response

        ' Success
        respCase = commData(420)
        responseSucc = commData(421)

        ' Fail
        responseFail = commData(422)

        ' Put everything together

        c.SetName(cmdDescription)
        c.SetDelay(delay)
        c.SetPort(CStr(port))
        c.SetBytes(cmdRaw)
        c.SetIR(cmdIsIR)
        c.SetLeds(leds1, leds2)
        c.SetResponse(CType(responseSucc, BranchCases), CType(responseFail, BranchAction), respRaw, respCase)
        Return c

    End Function

    ' For a button specified by buttonIndex, reads the command from index
    ' Note: This does a Comm with the device!
    Function ReadCommandFromButton(ByVal buttonIndex As Integer, ByVal macroIndex As Integer, ByVal commandIndex As Integer) As Command

        Dim currentCommand As Command

        ' Comm prepare: build comm data for CommGetCommand
        Dim commData() As Byte = {0, 0, 0, 1, CType(buttonIndex, Byte), 0, 1}
        Dim receivedCommData() As Byte = Nothing

        ' ReDim Preserve keeps the seven header bytes and zero-fills the frame up to index 456,
        ' making it 457 bytes long.
        ReDim Preserve commData(456) ' 456 is the maximal length of a command

        ' The macro index is written at offset 55 and the zero-based command index at 56, so
        ' commandIndex 1 is sent as 0.
        commData(7 + 48) = CType(macroIndex, Byte)
        commData(7 + 49) = CType(commandIndex - 1, Byte)

        ' Comm: this is where the device is actually contacted
        ' For a button specified by buttonIndex, reads the command from index
        CommSocket.GetInstance.CommunicateWithConnectedDevice(commData, receivedCommData)

        ' Analyze: extract command information from retrieved data
        currentCommand = CommDataToCommand(receivedCommData)

        If (currentCommand IsNot Nothing) Then

            ' Command was retrieved correctly

            ' Load help info from driver
            Dim foundInDriver As Boolean = False
            Dim pm As PortMap = frmMain.currentConfig.GetPortMap(currentCommand.Port)

            If (pm IsNot Nothing) Then

                ' Sets the vendor/device/revision for IR commands
                Dim nodeToUse As DriverTreeNode
                nodeToUse = pm.portDefaultDriver

                ' For that device family on the RS485 port, a fixed driver node replaces the
                ' port's default driver unless the default already names the same device.
                If (frmMain.currentConfig.deviceProps.Family = DeviceFamilies.VP23RC) AndAlso _
                    (pm.GetPort() = Ports.RS485) AndAlso _
                    (nodeToUse.strDevice <> "VP-23RC") Then
                    ' VP
                    nodeToUse = New DriverTreeNode
                    nodeToUse.strVendor = "Telvilor"
                    nodeToUse.strDevice = "VP-23RC"
                    nodeToUse.strRevision = "A"

                End If

                ' A targeted search is attempted only when the node has a vendor, device and
                ' revision. Otherwise the Else branch searches all drivers.
                Dim enoughDataForIR As Boolean = (nodeToUse IsNot Nothing) AndAlso (Not String.IsNullOrEmpty(nodeToUse.strVendor)) AndAlso _
                    (Not String.IsNullOrEmpty(nodeToUse.strDevice)) AndAlso (Not String.IsNullOrEmpty(nodeToUse.strRevision))

                ' Prefer to find the command in the default revision
                If enoughDataForIR Then


                    ' Search for the command in the specific dev/rev
                    Dim deviceRev As Revision = nodeToUse.GetRevision
                    ' When the node resolves no revision, no lookup is done and the command keeps
                    ' its parsed fields.
                    If deviceRev IsNot Nothing Then

                        Dim rawCommand As Byte() = Nothing
                        currentCommand.GetBytes(rawCommand)
                        Dim foundCommands As List(Of Command) = _
                        Drivers.GetInstance.FindCommands(rawCommand, deviceRev)

                        ' The search widens step by step: revision, then device, then vendor, then
                        ' every driver. Each step runs only if the previous one found nothing.
                        If foundCommands.Count = 0 Then ' Didn't find a command for this revision
                            foundCommands = _
                            Drivers.GetInstance.FindCommands(rawCommand, nodeToUse.GetDevice) ' Try to find commands for specific device
                        End If

                        If foundCommands.Count = 0 Then ' Didn't find a command for this revision
                            foundCommands = _
                            Drivers.GetInstance.FindCommands(rawCommand, nodeToUse.GetVendor) ' Try to find commands for specific vendor
                        End If


                        If foundCommands.Count = 0 Then  ' Didn't find a command for this revision, device or vendor
                            ' Searching for command in all drivers
                            foundCommands = Drivers.GetInstance.FindCommands(rawCommand)
                        End If

                        Dim vendor As String
                        Dim device As String
                        Dim revision As String

                        ' Use desired device/vendor/revision if possible
                        If foundCommands.Count > 0 Then

                            ' The first match wins. Any blank vendor, device or revision in the
                            ' match is filled from the node, so the command still names a driver.
                            vendor = foundCommands(0).GetVendor
                            device = foundCommands(0).GetDevice
                            revision = foundCommands(0).GetRevision

                            If String.IsNullOrEmpty(vendor) Then vendor = nodeToUse.strVendor
                            If String.IsNullOrEmpty(device) Then device = nodeToUse.strDevice
                            If String.IsNullOrEmpty(revision) Then revision = nodeToUse.strRevision

                            currentCommand.SetVendor(vendor)
                            currentCommand.SetDevice(device)
                            currentCommand.SetRevision(revision)
                            currentCommand.SetCommand(foundCommands(0).GetCommand)
                            foundInDriver = True
                        End If

                    End If

                Else


                    Dim outVendor As String
                    Dim outDevice As String
                    Dim outRevision As String

                    Dim rawCommand As Byte() = Nothing
                    currentCommand.GetBytes(rawCommand)
                    Dim foundCommands As List(Of Command) = _
                    Drivers.GetInstance.FindCommands(rawCommand)

                    ' Use desired device/vendor/revision if possible
                    If foundCommands.Count > 0 Then

                        ' In this branch the match's vendor, device and revision are copied as
                        ' they are, blank or not, because the node has no complete values to fall
                        ' back on.
                        outVendor = foundCommands(0).GetVendor
                        outDevice = foundCommands(0).GetDevice
                        outRevision = foundCommands(0).GetRevision

                        currentCommand.SetVendor(outVendor)
                        currentCommand.SetDevice(outDevice)
                        currentCommand.SetRevision(outRevision)
                        currentCommand.SetCommand(foundCommands(0).GetCommand)
                        foundInDriver = True
                    End If

                End If

            End If

        End If

        Return currentCommand


    End Function

    ''' <summary>
    ''' Reads a special macro stored on button 41, 42 or 43: the header, then commands 1 to 15 of
    ''' macro 0, stopping at the first Nothing. Any other button index leaves the macro type at its
    ''' default. It returns Nothing when the reply is missing or shorter than 456 bytes.
    ''' </summary>
    Function ReadSpecialMacroFromButton(ByVal buttonIndex As Integer) As RCMacro
        Dim command As Command
        Dim macro As RCMacro
        Dim commData() As Byte = {0, 0, 0, 1, CType(buttonIndex, Byte), 0, 1}
        Dim receivedCommData() As Byte = Nothing

        CommSocket.GetInstance.CommunicateWithConnectedDevice(commData, receivedCommData)

        If receivedCommData Is Nothing Then Return Nothing
        If receivedCommData.Length < (456) Then Return Nothing

        macro = New RCMacro

        If buttonIndex = 41 Then
            macro.Type = MacroTypes.STARTUP
        ElseIf buttonIndex = 42 Then
            macro.Type = MacroTypes.INACTIVITY
            ' The inactivity timeout is big-endian at offsets 41-42; bytes 0 and 60 give 60.
            macro.InactivityTimeout = receivedCommData(7 + 34) * 256 + receivedCommData(7 + 35)
        ElseIf buttonIndex = 43 Then
            macro.Type = MacroTypes.DIGITAL_IN
            ' For digital input, byte 41 holds the event and bytes 42-43 a big-endian trigger
            ' timeout, so these fields overlap the inactivity field's offsets.
            macro.DigitalEvent = CType(receivedCommData(7 + 34), DigitalEvents)
            macro.DigitalTriggerTimeout = receivedCommData(7 + 35) * 256 + receivedCommData(7 + 36)
        End If

        Dim n As Integer
        ' Each command is a separate device round trip, so a full macro costs up to 15 requests.
        For n = 1 To 15
            command = ReadCommandFromButton(buttonIndex, 0, n)

            If command IsNot Nothing Then
                macro.AddCommand(command)
            Else
                ' End of commands reached
                Exit For
            End If

        Next n

        Return macro

    End Function

    ' Read the commands of a button's macro from the device
    Function ReadMacroFromButton(ByVal buttonIndex As Integer, ByVal macroIndex As Integer) As List(Of Command)
        Dim command As Command
        Dim commands As New List(Of Command)
        Dim comBtn As RCButton

        If (frmMain.currentConfig.deviceProps.Family = DeviceFamilies.RC84 And buttonIndex > 12) Then
            ' For RC-84 deal with multiple possible base/aux buttons per index
            comBtn = Me.GetButton(CType(buttonIndex - 1, Byte))
            Dim vi As Integer = macroIndex
            Dim li As Integer
            Dim mi As Integer
            Dim ci As Integer
            ' Converts the visual position into logical button li and command offset mi; commands
            ' mi+1 to mi+15 are then read from li.
            frmMain.VisualIndexToLogicalIndex(buttonIndex, vi, 0, li, mi)

            ' In this branch Nothing results are kept as placeholders, so the list always has
            ' exactly 15 entries and each entry keeps its position.
            For ci = 1 To 15
                command = Me.ReadCommandFromButton(li, macroIndex, mi + ci)
                If command Is Nothing Then
                    commands.Add(Nothing)
                Else
                    commands.Add(command)
                End If
            Next ci

        Else
            ' In this branch reading stops at the first missing command, so the list holds only
            ' the leading commands, between 0 and 15.
            For ci = 1 To 15
                command = Me.ReadCommandFromButton(buttonIndex, macroIndex, ci)

                If command IsNot Nothing Then
                    commands.Add(command)
                Else
                    ' End of commands reached
                    Exit For
                End If

            Next ci
        End If

        Return commands

    End Function


    ' Delete button configuration from device
    Function EraseButtonConfiguration() As Boolean

        Dim commData() As Byte = {0, 1, 0, 10, 0, 0, 0}
        Dim receivedCommData() As Byte = Nothing

        Dim res As Integer = CommSocket.GetInstance.CommunicateWithConnectedDevice(commData, receivedCommData)

        Return IIf(res >= 0, True, False)

    End Function

    ' Read the label of a specific button from the device
    Function ReadLabelFromButton(ByVal buttonIndex As Integer) As String

        Dim commData() As Byte = {0, 0, 0, 1, CType(buttonIndex, Byte), 0, 1, 0}
        Dim receivedCommData() As Byte = Nothing

        CommSocket.GetInstance.CommunicateWithConnectedDevice(commData, receivedCommData)

        Return CommDataButtonLabel(receivedCommData)

    End Function

    ' Read the RCButton object of a specific button from the device
    Function ReadButtonHeader(ByVal buttonIndex As Integer) As RCButton

        Dim commData() As Byte = {0, 0, 0, 1, CType(buttonIndex, Byte), 0, 1, 0}
        Dim receivedCommData() As Byte = Nothing

        CommSocket.GetInstance.CommunicateWithConnectedDevice(commData, receivedCommData)

        Return CommDataButtonHeader(receivedCommData)

    End Function

    ' Read the IR code in specified command
    Function ReadIRFromCommand(ByVal buttonIndex As Integer, ByVal macroIndex As Integer, ByVal commandIndex As Integer) As Byte()

        Dim c As Command = ReadCommandFromButton(buttonIndex + 1, macroIndex, commandIndex + 1)
        Dim commandBytes() As Byte = Nothing

        If c IsNot Nothing Then
            If c.Port = Ports.IR_1 And c.Description.Equals("IR capture") Then
                If c.Bytes IsNot Nothing AndAlso c.Bytes.Length > 2 Then
                    commandBytes = c.Bytes
                End If
            End If
        End If

        Return commandBytes

    End Function

    ' Lock the RC device
    ' Returns true if success
    Function LockDevice() As Boolean
        Dim commData() As Byte = {0, 1, 0, 8, 0, 0, 2, 1, 255}
        Dim receivedCommData() As Byte = Nothing

        CommSocket.GetInstance.CommunicateWithConnectedDevice(commData, receivedCommData)

        If receivedCommData Is Nothing Then Return False
        Dim s As String = System.Text.ASCIIEncoding.ASCII.GetString(receivedCommData)
        If s.StartsWith("OK DEVICE FLAGS") Then
            Return True
        End If

        Return False
    End Function

    ' Unlock the RC device
    ' Returns true if success
    Function UnlockDevice() As Boolean
        Dim commData() As Byte = {0, 1, 0, 8, 0, 0, 2, 0, 255}
        Dim receivedCommData() As Byte = Nothing

        CommSocket.GetInstance.CommunicateWithConnectedDevice(commData, receivedCommData)

        If receivedCommData Is Nothing Then Return False
        Dim s As String = System.Text.ASCIIEncoding.ASCII.GetString(receivedCommData)
        If s.StartsWith("OK DEVICE FLAGS") Then
            Return True
        End If

        Return False
    End Function

    ' Get remote IP address on RC device.
    Function ReadRemoteIPFromDevice() As EthernetPort()
        Dim index As Integer
        Dim offset As Integer
        Dim port As EthernetPort()
        Dim recvLen As Integer

        Dim commData() As Byte = {0, 0, 0, 3, 0, 0, 0}
        Dim receivedCommData() As Byte = Nothing
        offset = 7
        index = 0
        ReDim port(4)
        recvLen = CommSocket.GetInstance.CommunicateWithConnectedDevice(commData, receivedCommData)

        If recvLen >= 37 Then

            ' The index starts at offset 7 and advances 6 bytes per entry, giving blocks at 7, 13,
            ' 19, 25 and 31.
            index = offset + index
            port(0) = New EthernetPort()
            port(0).ip = receivedCommData(index + 0) & "." & _
            receivedCommData(index + 1) & "." & _
            receivedCommData(index + 2) & "." & _
            receivedCommData(index + 3)
            port(0).port = receivedCommData(index + 4) * 256 + receivedCommData(index + 5)
            index += 6

            port(1) = New EthernetPort()
            port(1).ip = receivedCommData(index + 0) & "." & _
            receivedCommData(index + 1) & "." & _
            receivedCommData(index + 2) & "." & _
            receivedCommData(index + 3)
            port(1).port = receivedCommData(index + 4) * 256 + receivedCommData(index + 5)
            index += 6

            port(2) = New EthernetPort()
            port(2).ip = receivedCommData(index + 0) & "." & _
            receivedCommData(index + 1) & "." & _
            receivedCommData(index + 2) & "." & _
            receivedCommData(index + 3)
            port(2).port = receivedCommData(index + 4) * 256 + receivedCommData(index + 5)
            index += 6

            port(3) = New EthernetPort()
            port(3).ip = receivedCommData(index + 0) & "." & _
            receivedCommData(index + 1) & "." & _
            receivedCommData(index + 2) & "." & _
            receivedCommData(index + 3)
            port(3).port = receivedCommData(index + 4) * 256 + receivedCommData(index + 5)
            index += 6

            port(4) = New EthernetPort()
            port(4).ip = receivedCommData(index + 0) & "." & _
            receivedCommData(index + 1) & "." & _
            receivedCommData(index + 2) & "." & _
            receivedCommData(index + 3)
            port(4).port = receivedCommData(index + 4) * 256 + receivedCommData(index + 5)

        Else ' problem reading
            Return Nothing
        End If

        Return port

    End Function

    ' Gets a single port map from the device.
    Function ReadPortMapFromDevice(ByVal portIndex As Integer) As PortMap

        Dim pBytes() As Byte = CommSocket.GetInstance.CommGetPortMap(Nothing, portIndex)

        If pBytes Is Nothing Then Return Nothing
        Return RCDevice.GetInstance.CommDataToPortMap(pBytes)

    End Function

    ' Writes port maps to the RC
    ' Returns true if success
    Function WritePortMapsToDevice(ByVal portMaps As List(Of PortMap)) As Boolean

        For Each pm As PortMap In portMaps
            If pm.IsEmptyPort = False And pm.IsInnerPort = False _
            And Not (frmMain.currentConfig.deviceProps.Family = DeviceFamilies.VP23RC And pm.IsRS485Port) Then

                If frmMain.currentConfig.deviceProps.Family = DeviceFamilies.VP23RC And pm.IsRS485Port Then
                    ' For VP in RS485, driver is fixed to VP-23RC A
                End If

                Dim commData() As Byte = RCDevice.GetInstance.PortMapToCommData(pm)
                ' Comm: this is where the device is actually contacted
                Dim res As Integer = CommSocket.GetInstance.CommSetPortMap(Nothing, commData)

                If res < 0 Then
                    Return False
                End If
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Fetches and parses the three serial port settings. A missing reply gives Nothing.
    ''' </summary>
    Function ReadSerialSettingsFromDevice() As List(Of PortMap)

        Dim settingsRaw() As Byte = CommSocket.GetInstance.CommGetSerialSettings(Nothing)

        If settingsRaw Is Nothing Then Return Nothing
        Dim settings As List(Of PortMap) = RCDevice.GetInstance.CommDataToSerialSettings(settingsRaw)
        Return settings

    End Function

    ''' <summary>
    ''' Builds exactly three serial entries, RS232_1, RS232_2 and RS485. Each starts at 9600 baud, 8
    ''' data bits and no parity, and is then overwritten from the first same-named entry in
    ''' portMaps. It warns about and replaces 7 data bits and 2 stop bits, then sends one frame.
    ''' False means the socket reported a negative result.
    ''' </summary>
    Function WriteSerialSettingsToDevice(ByVal portMaps As List(Of PortMap)) As Boolean
        Dim serialSettings As List(Of PortMap)
        Dim baud As Integer
        Dim data As Byte
        Dim parity As SerialParities
        Dim pm As PortMap

        serialSettings = New List(Of PortMap)

        baud = 9600
        data = 8
        parity = SerialParities.None

        ' first init the ports we're going to send with the defaults just in case
        ' we try and send a port that doesn't exist.
        pm = New PortMap("RS232_1")
        pm.portSerialParameters.BaudRate = baud
        pm.portSerialParameters.DataBits = data
        pm.portSerialParameters.Parity = parity

        ' Only the first entry with a matching name is used. A port absent from portMaps is sent
        ' with the defaults and an empty description.
        For Each n In portMaps
            If n.portName = "RS232_1" Then
                pm.portDescription = n.portDescription
                pm.portSerialParameters.BaudRate = n.portSerialParameters.BaudRate
                pm.portSerialParameters.DataBits = n.portSerialParameters.DataBits
                pm.portSerialParameters.Parity = n.portSerialParameters.Parity
                pm.portSerialParameters.StopBits = n.portSerialParameters.StopBits
                Exit For
            End If
        Next

        ' The device does not support these values, so we round them up to the closest supported value.
        If pm.portSerialParameters.DataBits = 7 Then
            MsgBox("Unsupported serial settings for (" + pm.portDescription + "): 7 data bits." + vbCrLf + _
            "Data bits set to 8.", MsgBoxStyle.Exclamation)

            pm.portSerialParameters.DataBits = 8
        End If
        ' Stop bits are corrected here, but SerialSettingsToCommData encodes only baud, data bits
        ' and parity, so the stop-bit value is not part of the frame.
        If pm.portSerialParameters.StopBits = 2 Then
            MsgBox("Unsupported serial settings for (" + pm.portDescription + "): 2 stop bits." + vbCrLf + _
            "Stop bits set to 1.", MsgBoxStyle.Exclamation)

            pm.portSerialParameters.StopBits = 1
        End If
        serialSettings.Add(pm)

        pm = New PortMap("RS232_2")
        pm.portSerialParameters.BaudRate = baud
        pm.portSerialParameters.DataBits = data
        pm.portSerialParameters.Parity = parity

        For Each n In portMaps
            If n.portName = "RS232_2" Then
                pm.portDescription = n.portDescription
                pm.portSerialParameters.BaudRate = n.portSerialParameters.BaudRate
                pm.portSerialParameters.DataBits = n.portSerialParameters.DataBits
                pm.portSerialParameters.Parity = n.portSerialParameters.Parity
                pm.portSerialParameters.StopBits = n.portSerialParameters.StopBits
                Exit For
            End If
        Next

        ' The device does not support these values, so we round them up to the closest supported value.
        If pm.portSerialParameters.DataBits = 7 Then
            MsgBox("Unsupported serial settings for (" + pm.portDescription + "): 7 data bits." + vbCrLf + _
            "Data bits set to 8.", MsgBoxStyle.Exclamation)

            pm.portSerialParameters.DataBits = 8
        End If
        If pm.portSerialParameters.StopBits = 2 Then
            MsgBox("Unsupported serial settings for (" + pm.portDescription + "): 2 stop bits." + vbCrLf + _
            "Stop bits set to 1.", MsgBoxStyle.Exclamation)

            pm.portSerialParameters.StopBits = 1
        End If
        serialSettings.Add(pm)

        pm = New PortMap("RS485")
        pm.portSerialParameters.BaudRate = baud
        pm.portSerialParameters.DataBits = data
        pm.portSerialParameters.Parity = parity

        For Each n In portMaps
            If n.portName = "RS485" Then
                pm.portDescription = n.portDescription
                pm.portSerialParameters.BaudRate = n.portSerialParameters.BaudRate
                pm.portSerialParameters.DataBits = n.portSerialParameters.DataBits
                pm.portSerialParameters.Parity = n.portSerialParameters.Parity
                pm.portSerialParameters.StopBits = n.portSerialParameters.StopBits
                Exit For
            End If
        Next

        ' The device does not support these values, so we round them up to the closest supported value.
        If pm.portSerialParameters.DataBits = 7 Then
            MsgBox("Unsupported serial settings for (" + pm.portDescription + "): 7 data bits." + vbCrLf + _
            "Data bits set to 8.", MsgBoxStyle.Exclamation)

            pm.portSerialParameters.DataBits = 8
        End If
        If pm.portSerialParameters.StopBits = 2 Then
            MsgBox("Unsupported serial settings for (" + pm.portDescription + "): 2 stop bits." + vbCrLf + _
            "Stop bits set to 1.", MsgBoxStyle.Exclamation)

            pm.portSerialParameters.StopBits = 1
        End If
        serialSettings.Add(pm)

        ' The three entries are encoded together, so a single write always covers all three ports.
        Dim commData() As Byte = RCDevice.GetInstance.SerialSettingsToCommData(serialSettings)
        Dim wlen As Integer = CommSocket.GetInstance.CommSetSerialSettings(Nothing, commData)

        ' response is not currently important, we could check for errors later.
        If wlen < 0 Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Fetches and parses the five Ethernet port settings. A missing reply gives Nothing.
    ''' </summary>
    Function ReadEthernetSettingsFromDevice() As List(Of PortMap)
        Dim settings As List(Of PortMap)

        Dim settingsRaw() As Byte = CommSocket.GetInstance.CommGetEthernetSettings(Nothing)

        If settingsRaw Is Nothing Then Return Nothing
        settings = RCDevice.GetInstance.CommDataToEthernetSettings(settingsRaw)
        Return settings

    End Function

    ''' <summary>
    ''' Encodes the given maps into one frame and sends it. Ports not in the list are written as
    ''' zeros, and False means the socket reported a negative result.
    ''' </summary>
    Function WriteEthernetSettingsToDevice(ByVal portMaps As List(Of PortMap)) As Boolean

        Dim commData() As Byte = RCDevice.GetInstance.EthernetSettingsToCommData(portMaps)
        Dim wlen As Integer = CommSocket.GetInstance.CommSetEthernetSettings(Nothing, commData)

        ' response is not currently important, we could check for errors later.
        If wlen < 0 Then
            Return False
        End If

        Return True

    End Function

#End Region

End Class
