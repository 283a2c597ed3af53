''' <summary>
''' Models a button and its macros: an RCMacro holds an ordered list of Command objects capped by a
''' maximum count, and an RCButton owns four RCMacro slots, of which MacrosCount (0 to 4) are in
''' use. Callers edit commands through AddCommand, RemoveCommand and the get/set methods. Some of
''' these hand out or store the live list and others build new Command objects, so the choice
''' decides whether edits reach the macro. Set the maximum count before filling a macro, because
''' AddCommand refuses inserts once the count reaches it. RCButton keeps its current macro index
''' between -1 and MacrosCount - 1 and rechecks it whenever either value changes.
''' </summary>
Public Class RCMacro
    Private _type As Globals.MacroTypes
    Private _name As String
    Private _description As String
    Private _userDescription As String
    Private _inactivityTimeout As Integer
    Private _digitalEvent As Globals.DigitalEvents
    Private _digitalTriggerTimeout As Integer
    Private _available As Boolean
    ''' <summary>
    ''' Can be the very list a caller passed to the constructor or to SetCommands, so outside edits
    ''' to that list show up here.
    ''' </summary>
    Private _commandsList As List(Of Command)
    ''' <summary>
    ''' Upper limit used by AddCommand, GetCommands, GetCommandsCopy and TrimExcessCommands; setting
    ''' it lower does not remove commands by itself.
    ''' </summary>
    Private _maxCommandsCount As Integer

    Public Property Type() As Globals.MacroTypes
        Get
            Return _type
        End Get
        Set(ByVal value As Globals.MacroTypes)
            _type = value
        End Set
    End Property
    ''' <summary>
    ''' Startup, inactivity and digital-input macros report a fixed name whatever was stored, so the
    ''' setter only shows through for the other types.
    ''' </summary>
    Public Property Name() As String
        Get
            If (Type = Globals.MacroTypes.STARTUP) Then
                Return "Startup"
            ElseIf (Type = Globals.MacroTypes.INACTIVITY) Then
                Return "Inactivity Timeout"
            ElseIf (Type = Globals.MacroTypes.DIGITAL_IN) Then
                Return "Digital Input Event"
            Else
                Return _name
            End If
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property

    ''' <summary>
    ''' Same rule as Name: the three fixed types return built-in text and ignore the stored
    ''' description.
    ''' </summary>
    Public Property Description() As String
        Get
            If (Type = Globals.MacroTypes.STARTUP) Then
                Return "Executes on unit startup."
            ElseIf (Type = Globals.MacroTypes.INACTIVITY) Then
                Return "Executes after the unit remains idle for a set amount of time." & vbNewLine & "Can be used for automatic system shutdown."
            ElseIf (Type = Globals.MacroTypes.DIGITAL_IN) Then
                Return "Executes upon receiving a digital input event."
            Else
                Return _description
            End If
        End Get
        Set(ByVal value As String)
            _description = value
        End Set
    End Property
    Public Property UserDescription() As String
        Get
            Return _userDescription
        End Get
        Set(ByVal value As String)
            _userDescription = value
        End Set
    End Property
    Public Property InactivityTimeout() As Integer
        Get
            Return _inactivityTimeout
        End Get
        Set(ByVal value As Integer)
            _inactivityTimeout = value
        End Set
    End Property
    Public Property DigitalEvent() As Globals.DigitalEvents
        Get
            Return _digitalEvent
        End Get
        Set(ByVal value As Globals.DigitalEvents)
            _digitalEvent = value
        End Set
    End Property
    Public Property DigitalTriggerTimeout() As Integer
        Get
            Return _digitalTriggerTimeout
        End Get
        Set(ByVal value As Integer)
            _digitalTriggerTimeout = value
        End Set
    End Property

    Public Property Available() As Boolean
        Get
            Return _available
        End Get
        Set(ByVal value As Boolean)
            _available = value
        End Set
    End Property

    Public Property Commands() As List(Of Command)
        Get
            Return _commandsList
        End Get
        Set(ByVal value As List(Of Command))
            _commandsList = value
        End Set
    End Property

    ''' <summary>
    ''' Only CUSTOM macros append the user description, e.g. name "Lights" with user description
    ''' "Evening" gives "Lights (Evening)"; an empty or null description gives just the name.
    ''' </summary>
    Public Overrides Function ToString() As String
        If ((_type = Globals.MacroTypes.CUSTOM)) Then
            If (String.IsNullOrEmpty(_userDescription)) Then
                Return Name
            Else
                Return (Name & (" (" & (_userDescription & ")")))
            End If
        End If
        Return Name
    End Function

    ''' <summary>
    ''' The 15 assigned first is replaced at once by SetMaxCommandsCount; the list goes to
    ''' SetCommands as is, neither copied nor trimmed, so it may start out longer than the limit.
    ''' </summary>
    Public Sub New(ByVal commandsList As List(Of Command), ByVal maxCommandsCount As Integer)
        Me._type = Globals.MacroTypes.BUTTON
        Me._name = String.Empty
        Me._description = String.Empty
        Me._userDescription = String.Empty
        Me._inactivityTimeout = 0
        Me._digitalEvent = Globals.DigitalEvents.HIGH_TO_LOW
        Me._digitalTriggerTimeout = 1
        Me._available = True
        Me._maxCommandsCount = 15
        SetMaxCommandsCount(maxCommandsCount)
        SetCommands(commandsList)
    End Sub

    Public Sub New()
        Me.New(New List(Of Command), 15)
    End Sub

    ''' <summary>
    ''' Calls the parameterless constructor first so every default is in place before the type is
    ''' set.
    ''' </summary>
    Public Sub New(ByVal type As Globals.MacroTypes)
        Me.New()
        Me.Type = type
    End Sub

    Public Sub New(ByVal commandsList As List(Of Command))
        Me.New(commandsList, 15)
    End Sub

    ''' <summary>
    ''' Max count is set before SetCommandsCopy because the copy goes through AddCommand, which
    ''' drops commands past the limit; with a max of 10 and 12 source commands, only the first 10
    ''' arrive. Name and Description are read through the getters, so a fixed type stores its
    ''' built-in text in this macro's fields.
    ''' </summary>
    Public Function CopyFromOther(ByVal otherMacro As RCMacro) As Boolean
        If (otherMacro Is Nothing) Then
            Return False
        End If
        ' Cannot directly copy macros from other macros because the listbox.selectedIndexChanged handler doesn't trigger for the current selection
        Me.Description = otherMacro.Description
        Me.DigitalEvent = otherMacro.DigitalEvent
        Me.DigitalTriggerTimeout = otherMacro.DigitalTriggerTimeout
        Me.InactivityTimeout = otherMacro.InactivityTimeout
        Me.Name = otherMacro.Name
        Me.Type = otherMacro.Type
        Me.UserDescription = otherMacro.UserDescription
        Me.SetMaxCommandsCount(otherMacro.GetMaxCommandsCount)
        Me.SetCommandsCopy(otherMacro.GetCommands())
        Return True

    End Function

    ''' <summary>
    ''' Skips null entries, and each resulting macro wraps its inner list directly with the default
    ''' limit of 15, sharing that list with the caller.
    ''' </summary>
    Public Shared Function RCMacroListFromCommandsList(ByVal macros As List(Of List(Of Command)))
        Dim newMacrosList As List(Of RCMacro) = New List(Of RCMacro)
        If Not (macros Is Nothing) Then
            For Each macro As List(Of Command) In macros
                If Not (macro Is Nothing) Then
                    newMacrosList.Add(New RCMacro(macro))
                End If
            Next
        End If
        Return newMacrosList

    End Function

    Public Sub Clear()
        Me._commandsList.Clear()
    End Sub

    Public Sub AddCommand(ByVal cmd As Command)
        ' Appends by inserting at the current count, so it obeys the same limit as the indexed
        ' overload.
        AddCommand(GetCommandsCount, cmd)
    End Sub
    Public Sub AddCommand(ByVal commandIndex As Integer, ByVal cmd As Command)
        ' When the macro is full the command is silently ignored; an index below zero or above the
        ' count makes List.Insert throw.
        If GetCommandsCount < GetMaxCommandsCount() Then
            Me._commandsList.Insert(commandIndex, cmd)
        End If
    End Sub

    Public Sub RemoveCommand(ByVal commandIndex As Integer)
        ' Make sure commands don't exceed their limitation
        TrimExcessCommands()
        If (commandIndex < Me._commandsList.Count) Then
            Me._commandsList.RemoveAt(commandIndex)
        End If
    End Sub

    Public Function GetCommand(ByVal commandIndex As Integer) As Command
        ' Out-of-range indices and a null list give Nothing instead of an exception.
        If _commandsList Is Nothing OrElse commandIndex < 0 OrElse commandIndex >= _commandsList.Count Then
            Return Nothing
        End If
        Return _commandsList(commandIndex)
    End Function

    Public Function GetCommands() As List(Of Command)
        If _commandsList Is Nothing Then
            Return Nothing
        ElseIf _commandsList.Count > _maxCommandsCount Then
            Return GetCommandsCopy()
        Else
            Return Me._commandsList
        End If
    End Function
    ''' <summary>
    ''' Returns a copy of the commands in the RCMacro. DO NOT USE THE OTHER GETCOMMANDS() FUNCTION. It return the actual list of commands, not a copy.
    ''' </summary>
    Public Function GetCommandsCopy(lowIndex As Integer, highIndex As Integer) As List(Of Command)
        ' Rejects a negative low index or a high index past the end; a high index below the low
        ' one passes and yields an empty list.
        If _commandsList Is Nothing OrElse lowIndex < 0 OrElse highIndex > _commandsList.Count - 1 Then
            Return Nothing
        End If
        ' Return a new list so our list of commands cannot be modified directly
        Dim commandsCopy As List(Of Command) = _commandsList
        Dim newList As New List(Of Command)
        For i = lowIndex To highIndex
            ' A new Command is built from each stored one, so edits to the returned list or to the
            ' Command objects in it do not reach this macro's stored list.
            Dim cmd As New Command(commandsCopy(i))
            newList.Add(cmd)
        Next
        Return newList
    End Function

    ''' <summary>
    ''' Returns a copy of the commands in the RCMacro. DO NOT USE THE OTHER GETCOMMANDS() FUNCTION. It return the actual list of commands, not a copy.
    ''' </summary>
    Public Function GetCommandsCopy() As List(Of Command)
        If _commandsList Is Nothing Then
            Return Nothing
        Else
            ' Example: 20 commands with a limit of 15 copies indices 0 to 14; an empty list calls
            ' (0, -1), which passes the range check and returns an empty list.
            Return GetCommandsCopy(0, Math.Min(_commandsList.Count, _maxCommandsCount) - 1)
        End If
    End Function

    Public Function GetCommandsCount() As Integer
        Return Me._commandsList.Count
    End Function
    Public Function GetMaxCommandsCount()
        Return Me._maxCommandsCount
    End Function

    Public Sub SetCommands(ByVal commands As List(Of Command))
        ' Stores the reference as given, so the caller and the macro share one list.
        Me._commandsList = commands
    End Sub
    Public Sub SetCommandsCopy(ByVal commands As List(Of Command))
        ' Starts from a new list and fills it through AddCommand, so anything past the current max
        ' count is dropped.
        _commandsList = New List(Of Command)
        For i As Integer = 0 To commands.Count - 1
            AddCommand(New Command(commands(i)))
        Next
    End Sub
    Public Sub SetMaxCommandsCount(maxCommandsCount As Integer)
        Me._maxCommandsCount = maxCommandsCount
    End Sub

    Public Sub ResetMaxCommandsCount()
        SetMaxCommandsCount(15)
    End Sub

    ''' <summary>
    ''' Example: 18 commands with a limit of 15 calls RemoveRange(15, 3), keeping the first 15.
    ''' </summary>
    Public Sub TrimExcessCommands()
        If Not _commandsList Is Nothing AndAlso _commandsList.Count > _maxCommandsCount Then
            _commandsList.RemoveRange(_maxCommandsCount, (_commandsList.Count - _maxCommandsCount))
        End If
    End Sub
End Class

    Public Class RCButton
    Private _mode As Globals.ButtonModes
    Private _autoToggle As Boolean
    Private _label As String
    Private _fixedLabel As String
    ''' <summary>
    ''' Always filled with four macros by the constructor; MacrosCount says how many of them are in
    ''' use.
    ''' </summary>
    Private _macros As List(Of RCMacro)
    Private _macrosCount As Integer
    Private _logicalIndex As Integer 'index of the button within the logical layout (including the groups)
    Private _visualIndex As Integer 'index of the button within the visual layout
    ''' <summary>
    ''' Kept between -1 and MacrosCount - 1 by ValidateCurrentMacroIndex.
    ''' </summary>
    Private _currentMacroIndex As Integer
    Private _groupID As Integer

    Public Property LogicalIndex() As Integer
        Get
            Return Me._logicalIndex
        End Get
        Set(value As Integer)
            Me._logicalIndex = value
        End Set
    End Property

    Public Property VisualIndex() As Integer
        Get
            Return Me._visualIndex
        End Get
        Set(value As Integer)
            Me._visualIndex = value
        End Set
    End Property
    ''' <summary>
    ''' Example: setting 7 stores 4; setting 2 while the current index is 3 moves it to 1; setting 0
    ''' moves it to -1.
    ''' </summary>
    Public Property MacrosCount() As Integer
        Get
            Return _macrosCount
        End Get
        Set(value As Integer)
            'clamp the value
            If (value < 0) Then
                value = 0
            End If
            If (value > 4) Then
                value = 4
            End If

            Me._macrosCount = value

            'in case we lowered the macros count bellow the current idx
            ValidateCurrentMacroIndex()
        End Set
    End Property

    Public Property AutoToggle() As Boolean
        Get
            Return Me._autoToggle
        End Get

        Set(value As Boolean)
            Me._autoToggle = value
        End Set
    End Property
    ''' <summary>
    ''' True when any in-use macro holds at least one command; macros beyond MacrosCount are not
    ''' checked, and a list shorter than MacrosCount counts as having none.
    ''' </summary>
    Public ReadOnly Property HasActiveCommands() As Boolean
        Get
            If (_macros Is Nothing OrElse _macros.Count < MacrosCount) Then
                Return False
            End If
            For i As Integer = 0 To (MacrosCount - 1)
                If (_macros(i).GetCommandsCount() > 0) Then
                    Return True
                End If
            Next
            Return False
        End Get
    End Property

    ''' <summary>
    ''' _macrosCount is assigned directly rather than through the property, and
    ''' ResetCurrentMacroIndex then sets the index to 0, which is valid for a count of 1.
    ''' </summary>
    Public Sub New()
        Me._mode = Globals.ButtonModes.MACRO_ON_RELEASE
        Me._autoToggle = True
        _macrosCount = 1
        Me._currentMacroIndex = 0

        Me._groupID = 0
        Me._macros = New List(Of RCMacro)
        For i As Integer = 0 To 3
            Me._macros.Add(New RCMacro)
        Next
        ResetCurrentMacroIndex()
        Me._groupID = 0
    End Sub

    Public Sub New(ByVal logicalIndex As Integer, ByVal visualIndex As Integer)
        Me.New()
        Me._logicalIndex = logicalIndex
        Me._visualIndex = visualIndex
    End Sub

#Region "Functions"

    ''' <summary>
    ''' Only commands are cleared; MacrosCount, the current index and each macro's type and names
    ''' keep their values.
    ''' </summary>
    Public Sub ResetDefault()
        Me.SetMode(Globals.ButtonModes.MACRO_ON_RELEASE)
        Me.SetLabel(String.Empty)
        For Each macro As RCMacro In Me.GetMacros()
            macro.Clear()
        Next
    End Sub

    ''' <summary>
    ''' MacrosCount is copied before the current index so the index is validated against the new
    ''' count. LogicalIndex and VisualIndex keep this button's own values.
    ''' </summary>
    Public Function CopyFromOther(ByVal otherButton As RCButton) As Boolean
        If (otherButton Is Nothing) Then
            Return False
        End If
        ' Cannot directly copy macros from other macro because the listbox.selectedIndexChanged handler doesn't trigger for the current selection
        Me.SetMode(otherButton.GetMode)
        Me.AutoToggle = otherButton.AutoToggle
        Me.MacrosCount = otherButton.MacrosCount
        Me.SetCurrentMacroIndex(otherButton.GetCurrentMacroIndex)
        Me.SetLabel(otherButton.GetLabel)
        Me.SetGroupID(otherButton.GetGroupID)

        Dim otherMacros As List(Of RCMacro) = otherButton.GetMacros()
        Dim macros As List(Of RCMacro) = Nothing
        ' Each macro is rebuilt through RCMacro.CopyFromOther, so the two buttons do not share
        ' macro objects or command lists; a null source list leaves this button with a null list.
        If Not (otherMacros Is Nothing) Then
            macros = New List(Of RCMacro)
            For i As Integer = 0 To (otherMacros.Count - 1)
                Dim newMacro As New RCMacro
                newMacro.CopyFromOther(otherMacros(i))
                macros.Add(newMacro)
            Next
        End If
        SetMacros(macros)
        Return True

    End Function

    Public Function GetMacros() As List(Of RCMacro)
        Return Me._macros
    End Function

    Public Sub SetMacros(ByVal macros As List(Of RCMacro))
        Me._macros = macros
    End Sub

    Public Function GetMacro(ByVal macroIndex As Integer) As RCMacro
        ' List indexer: an index outside the list throws, which includes -1.
        Return Me._macros(macroIndex)
    End Function

    Public Function GetCurrentMacro() As RCMacro
        ' When MacrosCount is 0 the current index is -1, so this call throws.
        Return (GetMacro(_currentMacroIndex))
    End Function


    Public Function GetCurrentMacroIndex() As Integer
        Return _currentMacroIndex
    End Function

    Public Sub SetCurrentMacroIndex(ByVal macroIndex As Integer)
        ' Any value is accepted and then clamped, e.g. with MacrosCount 2, passing 5 stores 1 and
        ' passing -3 stores -1.
        Me._currentMacroIndex = macroIndex
        ValidateCurrentMacroIndex()
    End Sub

    Public Sub ResetCurrentMacroIndex()
        SetCurrentMacroIndex(0)
    End Sub

    Public Function GetGroupID() As Integer
        Return Me._groupID
    End Function

    Public Sub SetGroupID(ByVal groupID As Integer)
        Me._groupID = groupID
    End Sub

    Public Sub ClearMacros()
        ' Clears every macro in the list, including those beyond MacrosCount.
        For i As Integer = 0 To (_macros.Count - 1)
            _macros(i).Clear()
        Next

    End Sub

#End Region

    Public Sub SetMode(ByVal mode As Globals.ButtonModes)
        Me._mode = mode
    End Sub

    Public Function GetMode() As Globals.ButtonModes
        ' An UNDEFINED mode is reported as MACRO_ON_RELEASE, so callers never see UNDEFINED from
        ' this getter.
        Return IIf(Me._mode = Globals.ButtonModes.UNDEFINED, Globals.ButtonModes.MACRO_ON_RELEASE, Me._mode)
    End Function

    Public Sub SetLabel(ByVal label As String)
        Me._label = label
    End Sub

    Public Function GetLabel() As String
        Return Me._label
    End Function

    ''' <summary>
    ''' Separate from the label set by SetLabel; ResetDefault and CopyFromOther leave it unchanged.
    ''' </summary>
    Public Sub SetFixedLabel(ByVal label As String)
        _fixedLabel = label
    End Sub

    Public Function GetFixedLabel() As String
        Return _fixedLabel
    End Function


    Private Sub ValidateCurrentMacroIndex()
        ' Upper clamp runs first, so with MacrosCount 0 the index becomes -1, which the lower
        ' bound then keeps.
        If _currentMacroIndex >= MacrosCount Then
            _currentMacroIndex = MacrosCount - 1
        End If
        If _currentMacroIndex < -1 Then
            _currentMacroIndex = -1
        End If
    End Sub

End Class
