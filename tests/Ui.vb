Imports System.Threading
Imports System.Windows.Forms

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's windows on one UI thread, as the program does, and answers its modal
''' dialogs and message boxes in the order the test queued the answers.
''' </summary>
Public Module Ui
    Private marshal As Control
    Private ReadOnly answers As New Queue(Of Tuple(Of Func(Of Form, Boolean), Action(Of Form)))
    ''' <summary>The caption and text of every dialog answered, oldest first.</summary>
    Public ReadOnly Seen As New List(Of String)

    Private Sub EnsureThread()
        If marshal IsNot Nothing Then Return
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                ' An exception in a handler is reported by the test instead of ending the thread.
                                Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException)
                                AddHandler Application.ThreadException, Sub(s, e) unexpected = e.Exception.ToString()
                                marshal = New Control()
                                marshal.CreateControl()
                                Dim timer As New Windows.Forms.Timer With {.Interval = 50}
                                AddHandler timer.Tick, AddressOf AnswerDialog
                                timer.Start()
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ready.WaitOne()
    End Sub

    Private waiting As Form
    Private waitingSince As Date
    Private unexpected As String

    ''' <summary>
    ''' Answers the top modal dialog from the queue; one nobody expected is closed after 5 s and
    ''' reported, so that a test fails instead of hanging.
    ''' </summary>
    Private Sub AnswerDialog(sender As Object, e As EventArgs)
        Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso f.Enabled)
        If top Is Nothing Then Return
        ' While the program waits in a loop of its own (a device exchange or a load), the user
        ' waits too.
        If InProgramLoop() Then Return
        If answers.Count > 0 AndAlso answers.Peek().Item1(top) Then
            Seen.Add(top.Text & ": " & MessageText(top))
            ' Posted, so that dialogs the answer opens are answered by later ticks.
            Dim answer As Action(Of Form) = answers.Dequeue().Item2
            waiting = top
            waitingSince = Now.AddHours(1)
            marshal.BeginInvoke(Sub()
                                    Try
                                        answer(top)
                                    Catch ex As Exception
                                        unexpected = ex.ToString()
                                        top.DialogResult = DialogResult.Cancel
                                    End Try
                                End Sub)
        ElseIf answers.Count > 0 Then
            Return
        ElseIf top IsNot waiting Then
            waiting = top
            waitingSince = Now
        ElseIf (Now - waitingSince).TotalSeconds > 5 Then
            unexpected = top.Text & ": " & MessageText(top)
            top.DialogResult = DialogResult.Cancel
        End If
    End Sub

    ''' <summary>Whether the program is inside a DoEvents loop of its own.</summary>
    Private Function InProgramLoop() As Boolean
        Dim frames = New StackTrace().GetFrames()
        For i As Integer = 0 To frames.Length - 1
            If frames(i).GetMethod().Name <> "DoEvents" Then Continue For
            Dim caller = frames.Skip(i + 1).Select(Function(fr) fr.GetMethod()).FirstOrDefault(Function(m) m.Name <> "DoEvents")
            If caller IsNot Nothing AndAlso caller.DeclaringType IsNot Nothing AndAlso caller.DeclaringType.Assembly Is GetType(frmMain).Assembly Then Return True
        Next
        Return False
    End Function

    Private Function MessageText(f As Form) As String
        Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(field Is Nothing, "", CStr(field.GetValue(f)))
    End Function

    ''' <summary>Queues answers: each closes the next modal dialog with that result.</summary>
    Public Sub Reply(ParamArray results As DialogResult())
        For Each r As DialogResult In results
            ReplyWith(Sub(f) f.DialogResult = r)
        Next
    End Sub

    ''' <summary>Queues an action that fills in and closes the next modal dialog.</summary>
    Public Sub ReplyWith(action As Action(Of Form))
        ReplyWhen(Function(f) True, action)
    End Sub

    ''' <summary>Queues an action for the next modal dialog, run once ready is true of it.</summary>
    Public Sub ReplyWhen(ready As Func(Of Form, Boolean), action As Action(Of Form))
        answers.Enqueue(Tuple.Create(ready, action))
    End Sub

    ''' <summary>Queues a name typed into the next GenericInputBox, then OK.</summary>
    Public Sub ReplyText(text As String)
        ReplyWith(Sub(f)
                      CType(f, GenericInputBox).txtInput.Text = text
                      f.DialogResult = DialogResult.OK
                  End Sub)
    End Sub

    ''' <summary>Queues a file typed into the next open or save file dialog, then Open or Save.</summary>
    Public Sub ReplyFile(file As String)
        ReplyWith(Sub(f)
                      Dim owner = f.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).First(Function(x) GetType(CommonDialog).IsAssignableFrom(x.FieldType))
                      Dim dialog As FileDialog = CType(owner.GetValue(f), FileDialog)
                      Dim part = Function(name As String) GetType(FileDialog).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog)
                      CType(part("fileNameComboBox"), ComboBox).Text = file
                      CType(part("openSaveButton"), Button).PerformClick()
                  End Sub)
    End Sub

    ''' <summary>Clicks a control with the left mouse button.</summary>
    Public Sub ClickOn(c As Control)
        GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
    End Sub

    ''' <summary>Presses a key in a control, as typing does.</summary>
    Public Sub Press(c As Control, key As Char)
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New KeyPressEventArgs(key)})
    End Sub

    ''' <summary>Runs action on the UI thread; dialogs it opens are answered from the queue.</summary>
    Public Sub Run(action As Action)
        EnsureThread()
        Dim err As Exception = Nothing
        marshal.Invoke(Sub()
                           Try
                               action()
                           Catch ex As Exception
                               err = ex
                           End Try
                       End Sub)
        If unexpected IsNot Nothing Then
            err = New Exception("unexpected dialog " & unexpected, err)
            unexpected = Nothing
        End If
        If err IsNot Nothing Then Throw New Exception(err.ToString(), err)
        If answers.Count > 0 Then answers.Clear() : Assert.Fail("unanswered; seen: " & String.Join(" | ", Seen))
    End Sub

    Public Function Main() As frmMain
        Return Global.MeldaVia.My.MyProject.Forms.frmMain
    End Function

    ''' <summary>
    ''' Starts the program on a working folder of its own, as after a first start.
    ''' </summary>
    Public Function StartProgram(Optional folder As String = Nothing) As String
        folder = If(folder, NewFolder())
        Run(Sub()
                If Application.OpenForms.OfType(Of frmMain).Any() Then CloseProgram()
                ' As in a new process, the singletons start afresh and read the folder.
                For Each t As Type In {GetType(Settings), GetType(Drivers), GetType(RCDevice)}
                    t.GetField("_singleton", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, Nothing)
                Next
                CommSocket.GetInstance().connection = New ConnectionDetails()
                Global.MeldaVia.My.MyProject.Forms.WorkingDirectoryDlg.SetWorkingDirectory(folder)
                If Not IO.File.Exists(IO.Path.Combine(folder, "Drivers2.xml")) Then Reply(DialogResult.OK)
                Main().Show()
                ' The start ends once the window is shown and its start-up notice answered.
                Dim until As Date = Now.AddSeconds(10)
                While answers.Count > 0 AndAlso Now < until
                    Application.DoEvents()
                    Threading.Thread.Sleep(10)
                End While
            End Sub)
        Return folder
    End Function

    ''' <summary>File > Exit, answering Yes.</summary>
    Public Sub CloseProgram()
        Reply(DialogResult.Yes)
        Main().ExitToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs work with the stand-in panel answering on 127.0.0.1, the address discovery is sent to.
    ''' </summary>
    Public Sub WithPanel(work As Action(Of RcPanel.PanelServer), Optional motherboard As Byte = 1, Optional type As Byte = 7)
        Dim panel As New RcPanel.PanelServer With {.Name = "Hall A", .Motherboard = motherboard, .Type = type}
        panel.Start()
        Try
            Settings.GetInstance().discoverAddress = "127.0.0.1"
            Settings.GetInstance().discoverTimeout = 1
            work(panel)
        Finally
            panel.Stop()
        End Try
    End Sub

    ''' <summary>Device > Connect... to address.</summary>
    Public Sub ConnectTo(address As String)
        ReplyWith(Sub(f)
                      CType(f, ConnectDeviceDlg).iptxtAddress.IPaddress = address
                      CType(f, ConnectDeviceDlg).OK_Button.PerformClick()
                  End Sub)
        Main().ConnectToolStripMenuItem1.PerformClick()
    End Sub

    ''' <summary>Waits up to 20 s for work a stand-in does after the program has moved on.</summary>
    Public Sub WaitFor(done As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(20)
        While Not done() AndAlso Now < until
            Thread.Sleep(100)
        End While
    End Sub

    Public Function NewFolder() As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "meldavia-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Return folder
    End Function
End Module

''' <summary>
''' Reaches the main window's parts as the user does: its keypad buttons and its handlers.
''' </summary>
Public Module MainWindow
    ''' <summary>The keypad button with this number.</summary>
    Public Function Keypad(index As Integer) As Button
        Return AllControls(Main()).OfType(Of Button)().First(Function(b) TypeOf b.Tag Is Globals.DeviceButtonGUI AndAlso CType(b.Tag, Globals.DeviceButtonGUI).Index = index AndAlso b.Parent IsNot Main().pnlButtonLighting)
    End Function

    Public Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ''' <summary>Calls one of the main window's own methods by name.</summary>
    Public Function Invoke(name As String, ParamArray args As Object()) As Object
        Dim m = GetType(frmMain).GetMethods(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).First(Function(x) x.Name = name AndAlso x.GetParameters().Length = args.Length)
        Try
            Return m.Invoke(Main(), args)
        Catch ex As Reflection.TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>Types text into a box and leaves it, as the user does.</summary>
    Public Sub Type(box As Control, text As String)
        box.Text = text
        Dim m = GetType(Control).GetMethod("OnValidated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        m.Invoke(box, {EventArgs.Empty})
    End Sub

    ''' <summary>Opens the keypad button's context menu, as a right-click does.</summary>
    Public Sub OpenButtonMenu(index As Integer)
        Dim menu As ContextMenuStrip = Main().ContextMenuDeviceButton
        GetType(ContextMenuStrip).GetMethod("SetSourceControl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(menu, {Keypad(index)})
        menu.Show(Keypad(index), Drawing.Point.Empty)
    End Sub

    ''' <summary>The entry of the command editor's port list for this port.</summary>
    Public Function Port(name As String) As Globals.PortMap
        Return Main().cmbxPorts.Items.Cast(Of Globals.PortMap)().First(Function(p) p.portName = name)
    End Function

    Public Function Commands() As List(Of Command)
        Return Main().lstCommands.Items.Cast(Of Command)().ToList()
    End Function
End Module
