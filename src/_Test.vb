''' <summary>
''' A WinForms test form for trying out the program's helpers and controls. Typed mix text is
''' converted to bytes through the Drivers singleton and shown as hex and as re-rendered text.
''' ComboBox1 rebuilds a grid of numbered buttons and labels in tbl1. ListBox2 items can be
''' reordered by dragging with the mouse. SerialPort1 is opened, written and polled here, and
''' received bytes are logged to txtCOMReceive. Several handlers share fields: selItem links the
''' ListBox2 mouse handlers, phase links Button8 to Timer2, and the pnlSpring sizes captured in Load
''' drive Timer3's animation.
''' </summary>
Public Class _Test

    ''' <summary>
    ''' Mirrors NumericUpDown1 and is updated on every ValueChanged.
    ''' </summary>
    Public number1 As Integer
    ''' <summary>
    ''' Mirrors TextBox1's text and is updated on every TextChanged.
    ''' </summary>
    Public text1 As String

    ' drag n drop vars
    Private selItem As Integer = -1

    Private timer As Single

    Private tt As DateTime

    ''' <summary>
    ''' Records pnlSpring's designed size before any timer tick can resize it, because Timer3_Tick
    ''' uses it as the collapsed width and the fixed height.
    ''' </summary>
    Private Sub _Test_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim t1, t2, t3, t4, t5 As TextBox

        t1 = New TextBox
        t2 = New TextBox
        t3 = New TextBox
        t4 = New TextBox

        t5 = New TextBox

        t1.Text = "test1"
        t2.Text = "test2"
        t3.Text = "test3"
        t4.Text = "test4"
        t5.Text = "test5"

        ' The spring panel opens from its designed size to 175 px wide.
        panelOriginalSize = pnlSpring.Size
        panelMaxSize = New Size(175, pnlSpring.Height)


    End Sub


    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        Dim x As NumericUpDown
        x = DirectCast(sender, NumericUpDown)
        ' The control's Value is a Decimal, and CType rounds it to the nearest Integer with ties
        ' going to even. For example, 2.5 becomes 2 and 3.5 becomes 4.
        number1 = CType(x.Value, Integer)

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Dim x As TextBox
        x = DirectCast(sender, TextBox)
        text1 = x.Text

    End Sub

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        ' Index 2 is the third child in tblRoll's Controls collection, so the row that opens
        ' depends on that collection's order; btnClose sets the same child's height back to 0.
        tblRoll.Controls(2).Height = 30

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        tblRoll.Controls(2).Height = 0

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf)
            MsgBox(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Runs a round trip on every keystroke: the text is parsed into bytes with MixList2Bytes, then
    ''' shown as hex in txtHex and converted back to mix text in txtBack2Mix, so a mismatch between
    ''' the two text boxes is visible at once.
    ''' </summary>
    Private Sub txtMix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMix.TextChanged
        Dim val1 = txtMix.Text
        Dim Bytes() As Byte = Nothing
        Dim hex, mix As String

        Bytes = Drivers.GetInstance.MixList2Bytes(val1, False)

        If Bytes IsNot Nothing Then

            hex = Globals.BytesVectorToHex(Bytes)
            mix = Globals.BytesVectorToMix(Bytes)
        Else
            ' When the parse gives Nothing, both outputs are blanked so that no stale result from
            ' an earlier keystroke stays on screen.
            hex = ""
            mix = ""

        End If

        txtHex.Text = hex
        txtBack2Mix.Text = mix

    End Sub


    ''' <summary>
    ''' The loop sets the bar to 0, 20, 40 and 60. StatusStrip1 is refreshed after each step because
    ''' the handler runs on the UI thread and the strip would not repaint before the handler
    ''' returns.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim pcum As Integer = 0

        ToolStripProgressBar1.Visible = True

        ToolStripStatusLabel1.Text = "Working"

        StatusStrip1.Refresh()

        For a = 0 To 3
            ToolStripProgressBar1.Value = a * 20
            StatusStrip1.Refresh()

        Next

        ToolStripStatusLabel1.Text = "Finished"
        ToolStripProgressBar1.Visible = False

    End Sub

    ''' <summary>
    ''' Looks up the commands that match a fixed three-byte code and lists them. ListBox3 displays
    ''' each Command through its ToString.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'Update the listBox3
        Dim code() As Byte = {100, 107, 118}
        Dim cl As List(Of Command) = Drivers.GetInstance.FindCommands(code)
        ListBox3.Items.Clear()
        Dim a As Integer
        ' If FindCommands returns an empty list, the loop runs from 0 to -1, adds nothing, and the
        ' list box stays cleared.
        For a = 0 To cl.Count - 1
            ListBox3.Items.Add(cl(a))
        Next

    End Sub

    ''' <summary>
    ''' Builds a 30 by 30 key button. Anchor None keeps it centred in its TableLayoutPanel cell.
    ''' </summary>
    Private Function GenerateButton() As Button
        Dim b As Button

        b = New Button
        b.BackColor = System.Drawing.Color.FromName("Control")
        b.Height = 30
        b.Width = 30
        b.Anchor = AnchorStyles.None

        GenerateButton = b
    End Function

    ''' <summary>
    ''' Builds a 40 by 14 caption label. Each call creates a new Font, which the label owns until
    ''' ComboBox1_SelectedIndexChanged disposes it.
    ''' </summary>
    Private Function GenerateLabel() As Label
        Dim l As Label

        l = New Label
        l.BackColor = System.Drawing.Color.Blue
        l.ForeColor = Color.White
        l.AutoSize = False

        l.Height = 14
        l.Width = 40
        l.TextAlign = ContentAlignment.TopCenter

        l.Font = New Font(FontFamily.GenericSansSerif, 7, FontStyle.Regular)

        l.Anchor = AnchorStyles.Top

        GenerateLabel = l

    End Function

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim mk As Integer
        Dim b As Button
        Dim l As Label

        ' The controls are copied into an array first because disposing a control removes it from
        ' its parent's collection, and a loop over the live collection would skip items. With an
        ' empty table the array has zero length and nothing is disposed.
        Dim oldControls(tbl1.Controls.Count - 1) As Control
        tbl1.Controls.CopyTo(oldControls, 0)
        tbl1.Controls.Clear()
        For Each c As Control In oldControls
            c.Dispose()
            ' GenerateLabel gives each label a font of its own.
            If TypeOf c Is Label Then c.Font.Dispose()
        Next

        ' In the two-column layouts, key mk goes in column (mk-1) Mod 2 and uses two rows: the
        ' button row Floor((mk-1)/2)*2 and the label row just below it. For example, key 5 is in
        ' column 0, with its button in row 4 and its label in row 5.
        If ComboBox1.Text = "RC-8" Then
            ' Eight keys in pairs of rows fill rows 0 to 7.
            tbl1.RowCount = 8
            tbl1.ColumnCount = 2

            For mk = 1 To 8

                b = GenerateButton()
                b.Text = mk
                tbl1.Controls.Add(b, (mk - 1) Mod 2, Math.Floor((mk - 1) / 2) * 2)

                l = GenerateLabel()
                l.Text = mk
                tbl1.Controls.Add(l, (mk - 1) Mod 2, Math.Floor((mk - 1) / 2) * 2 + 1)

                AddHandler b.Click, AddressOf MyHandler_Event

            Next

        ElseIf ComboBox1.Text = "RC-6" Then
            ' Six keys fill rows 0 to 5, using the same pairing as the eight-key layout.
            tbl1.RowCount = 6
            tbl1.ColumnCount = 2

            For mk = 1 To 6

                b = GenerateButton()
                b.Text = mk
                tbl1.Controls.Add(b, (mk - 1) Mod 2, Math.Floor((mk - 1) / 2) * 2)

                l = GenerateLabel()
                l.Text = mk
                tbl1.Controls.Add(l, (mk - 1) Mod 2, Math.Floor((mk - 1) / 2) * 2 + 1)

                AddHandler b.Click, AddressOf MyHandler_Event

            Next

        ElseIf ComboBox1.Text = "VP-23 RC" Then

            ' Four keys share each button row here. Key 6 gives i = 5 Mod 4 = 1 and j =
            ' Floor(5/4)*2 = 2, so its button is at column 1, row 2 and its label at column 1, row
            ' 3.
            tbl1.RowCount = 4
            tbl1.ColumnCount = 4

            Dim i, j As Integer

            For mk = 1 To 8

                b = GenerateButton()
                b.Text = mk
                i = (mk - 1) Mod 4
                j = Math.Floor((mk - 1) / 4) * 2
                tbl1.Controls.Add(b, i, j)

                l = GenerateLabel()
                l.Text = mk
                i = (mk - 1) Mod 4
                j = Math.Floor((mk - 1) / 4) * 2 + 1
                tbl1.Controls.Add(l, i, j)

                AddHandler b.Click, AddressOf MyHandler_Event

            Next

        End If

    End Sub

    ''' <summary>
    ''' Every generated key shares this handler, and sender's Text is the key number that was set
    ''' when the button was built.
    ''' </summary>
    Private Sub MyHandler_Event(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim m As Control
        m = CType(sender, Control)
        MsgBox(m.Text)
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' With the selection collapsed, the Selection* properties that follow apply to the text
        ' inserted next instead of restyling existing text, so each AppendText picks up the
        ' colours and font set just before it.
        RichTextBox1.DeselectAll()

        RichTextBox1.SelectionColor = Color.Blue
        RichTextBox1.SelectionBackColor = Color.BlanchedAlmond
        RichTextBox1.SelectionFont = New Font("Arial", 14)
        RichTextBox1.AppendText("hello ")

        RichTextBox1.SelectionColor = Color.Red
        RichTextBox1.SelectionBackColor = Color.Azure
        RichTextBox1.SelectionFont = New Font("Arial", 12)
        RichTextBox1.AppendText("World!" & vbCrLf)
    End Sub

    ''' <summary>
    ''' The dialog starts in the current directory. Cancel leaves fol as Nothing and ends the
    ''' handler; otherwise all drivers are written into the chosen folder, and only a False result
    ''' is reported to the user.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim fbd As New FolderBrowserDialog
        Dim fol As String
        Dim res As Boolean

        fbd.SelectedPath = Environment.CurrentDirectory
        fbd.ShowNewFolderButton = True


        If fbd.ShowDialog = DialogResult.Cancel Then
            fol = Nothing
        Else
            fol = fbd.SelectedPath
        End If


        If fol Is Nothing Then
            Exit Sub
        End If

        res = Drivers.GetInstance.WriteAllDrivers(fol)

        If res = True Then
            'success
        Else
            'fail
            MsgBox("Drivers creation failed", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly)
        End If

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Dim ofd As New OpenFileDialog


        '
        '----------- Open DIALOG for ENks file
        '

        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' Runs only after OK, so cancelling the dialog imports nothing.
            ForeignDrivers.ImportForeignDriverFromFile(ofd.FileName)

        End If

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim Bytes() As Byte
        ' Bytes are written only when parsing succeeds and the port is already open. With a closed
        ' port nothing is sent and no message is shown.
        Bytes = Drivers.GetInstance.MixList2Bytes(txtBytes.Text, False)
        If Bytes Is Nothing Then
            MsgBox("Data Bytes invalid / empty")
        Else
            If SerialPort1.IsOpen = True Then
                SerialPort1.Write(Bytes, 0, Bytes.Length)
            End If

        End If

    End Sub

    ''' <summary>
    ''' This handler and the two below it only report which drag event fired; the reordering of
    ''' ListBox2 is done by the mouse handlers.
    ''' </summary>
    Private Sub ListBox2_DragDrop(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DragEventArgs) _
        Handles ListBox2.DragDrop

        TextBox10.Text = "DragDrop!"

    End Sub

    Private Sub ListBox2_DragEnter(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DragEventArgs) _
        Handles ListBox2.DragEnter


        TextBox10.Text = "DragEnter!"

    End Sub

    Private Sub ListBox2_DragOver(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DragEventArgs) _
        Handles ListBox2.DragOver

        TextBox10.Text = "DragOver!"

    End Sub

    Private Sub ListBox2_MouseDown(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles ListBox2.MouseDown

        Dim itemUnderMouse As Integer
        ' IndexFromPoint returns -1 when the press is not over an item, so selItem stays -1 and
        ' MouseMove will not start swapping.
        itemUnderMouse = Me.ListBox2.IndexFromPoint(e.X, e.Y)
        selItem = itemUnderMouse

    End Sub

    ''' <summary>
    ''' While a drag is active, moving onto another item swaps it with the dragged item and then
    ''' moves selItem to the new index, so the dragged item travels one place at a time. For
    ''' example, dragging from item 0 down to item 2 swaps 0 and 1, then 1 and 2.
    ''' </summary>
    Private Sub ListBox2_MouseMove(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles ListBox2.MouseMove

        Dim itemUnderMouse As Integer
        itemUnderMouse = Me.ListBox2.IndexFromPoint(e.X, e.Y)

        ' When the pointer is still over the dragged item, the two indexes are equal and the swap
        ' changes nothing.
        If itemUnderMouse <> -1 And selItem <> -1 Then
            SwitchItems(itemUnderMouse, selItem)
            selItem = itemUnderMouse
        End If

    End Sub


    Private Sub ListBox2_MouseUp(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles ListBox2.MouseUp
        ' Ends the drag so that later mouse moves no longer reorder the list.
        selItem = -1


    End Sub

    ''' <summary>
    ''' Items are read into String variables and written back through the indexer, which replaces
    ''' each entry in place; items that are not strings are converted to String on the way.
    ''' </summary>
    Private Sub SwitchItems(ByVal index1 As Integer, ByVal index2 As Integer)
        Dim v1, v2 As String
        v1 = ListBox2.Items(index1)
        v2 = ListBox2.Items(index2)
        ListBox2.Items(index1) = v2
        ListBox2.Items(index2) = v1

    End Sub

    Private Sub DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived

    End Sub

    ''' <summary>
    ''' Reads whatever is buffered at the moment of the call. With nothing buffered, ReDim Bytes(-1)
    ''' makes an empty array, and the log gets the line "(0) ".
    ''' </summary>
    Public Sub ttt()
        Dim Bytes() As Byte
        Dim bytesAvailable As Integer

        'Get the number of bytes available
        'from the serial port, and save it
        'to the variable bytesAvailable
        bytesAvailable = SerialPort1.BytesToRead

        'Create a byte array to hold the
        'awaiting data
        ReDim Bytes(bytesAvailable - 1)

        'Read the data from the serial port
        'into the byte array
        SerialPort1.Read(Bytes, 0, bytesAvailable)

        'Convert the byte array to a string
        'so it can be placed in the rich text
        'box control

        WriteBytesToTextBox(Bytes)

    End Sub

    Private Sub btnCOMOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCOMOpen.Click
        If SerialPort1.IsOpen = False Then
            SerialPort1.Open()
            Dim s As String = ""
            For a = 0 To My.Computer.Ports.SerialPortNames.Count - 1
                s = s & My.Computer.Ports.SerialPortNames(a) & vbCrLf
            Next
            MsgBox(s)
        End If


    End Sub

    Private Sub btnCOMClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCOMClose.Click
        If SerialPort1.IsOpen = True Then
            SerialPort1.Close()
        End If

    End Sub

    ''' <summary>
    ''' Formats the bytes as a count in parentheses followed by each value in decimal. For example,
    ''' the bytes 1, 2 and 255 append the line "(3) 1 2 255 ". Each call adds one line to the log.
    ''' </summary>
    Private Sub WriteBytesToTextBox(ByVal bytes() As Byte)
        Dim s As String
        Dim a As Integer

        If bytes Is Nothing Then
            Exit Sub
        End If

        s = "(" & bytes.Length & ") "
        For a = 0 To bytes.Length - 1
            s = s & bytes(a) & " "
        Next
        txtCOMReceive.Text = txtCOMReceive.Text & s & vbCrLf
    End Sub


    ''' <summary>
    ''' Polls instead of using DataReceived and prints each tick's bytes as a separate line, so a
    ''' message that arrives across two ticks is logged as two lines.
    ''' </summary>
    Private Sub tmrCOM_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCOM.Tick

        Dim bytesAvailable As Integer

        Dim b() As Byte = Nothing

        If SerialPort1.IsOpen = False Then
            Exit Sub
        End If
        If SerialPort1.BytesToRead > 0 Then
            bytesAvailable = SerialPort1.BytesToRead
            ReDim b(bytesAvailable - 1)
            SerialPort1.Read(b, 0, bytesAvailable)

            WriteBytesToTextBox(b)


        End If


    End Sub

    Private Sub btnSendDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendDevice.Click
        Dim b1(), b2() As Byte
        Dim res As Integer
        b1 = Drivers.GetInstance.MixList2Bytes(txtBytes.Text, False)
        ' The parsed bytes go to CommSocket together with the argument 1, and the integer result
        ' is shown as it is returned.
        res = CommSocket.CommunicateWithDeviceCOM(1, b1, b2)
        MsgBox("Send Device: " & res)


    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick


        ' The check keeps Value from being set above Maximum, which the ProgressBar would reject
        ' with an exception.
        If ProgressBar1.Value < ProgressBar1.Maximum Then
            ProgressBar1.Value = ProgressBar1.Value + 1
        End If

    End Sub

    Private Sub testest()

    End Sub

    Delegate Sub myDelegate()

    Private Sub MethodForThread()

        PleaseWaitDlg.ShowDialog()

    End Sub

    ''' <summary>
    ''' t is Static, so it keeps its value across clicks. The first click starts a thread that shows
    ''' PleaseWaitDlg modally on that thread, and each later click calls Abort on that same thread.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Static t As Threading.Thread

        If t Is Nothing Then
            t = New Threading.Thread(AddressOf MethodForThread)
            t.Start()
        Else
            t.Abort()

        End If

    End Sub
    ''' <summary>
    ''' Animation step for Timer2_Tick: 0 to 100 while running and -1 when idle. Button8 sets it to
    ''' 0 to start a run.
    ''' </summary>
    Dim phase As Integer
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        phase = 0
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim w, h As Object
        Dim magic As Object = 250

        If phase <> -1 Then
            w = Panel5.Size.Width
            h = Panel5.Size.Height

            h = CInt(((100 - phase) / 100) ^ 4 * magic)
            ' The height that is applied is ((100 - phase)/100)^(1/4) * 250. Phase 0 gives 250,
            ' phase 50 gives about 0.841 * 250, which rounds to 210, and phase 100 gives 0. The
            ' panel's width is kept.
            h = CInt(((100 - phase) / 100) ^ (1 / 4) * magic)

            Panel5.Size = New Size(w, h)


            phase = phase + 1
            ' 101 ticks run (phases 0 to 100) before phase goes back to -1 and the timer stops
            ' changing the panel.
            If phase > 100 Then
                phase = -1
            End If
        End If


    End Sub

    Private Sub TitleToolStripMenuItem_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TitleToolStripMenuItem.MouseMove
    End Sub

    ''' <summary>
    ''' panelFactor is the opening percentage, from 0 to 100. panelResizeDir is 1 while opening, -1
    ''' while closing and 0 once a limit is reached.
    ''' </summary>
    Private panelOriginalSize, panelMaxSize As Size
    Private panelResizeDir, panelFactor As Integer


    Private Sub pnlSpring_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlSpring.MouseLeave

    End Sub

    Private Sub pnlSpring_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlSpring.MouseMove

    End Sub

    ''' <summary>
    ''' On each tick, the direction is chosen by whether the pointer is over pnlSpring. The panel
    ''' opens 5 points per tick (20 ticks from closed to open) and closes 8 points per tick (13
    ''' ticks from open to closed).
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        TextBox14.Text = MousePosition.X & " : " & MousePosition.Y


        ' MousePosition is in screen coordinates. It is converted to the client coordinates of
        ' the panel's parent before the test against pnlSpring.Bounds.
        If pnlSpring.Bounds.Contains(pnlSpring.Parent.PointToClient(MousePosition)) Then
            panelResizeDir = 1
        Else
            panelResizeDir = -1
        End If

        Dim p As Double

        Dim s As Size = New Size

        s.Height = panelOriginalSize.Height

        If panelResizeDir = 1 Then
            'mouse on the panel
            panelFactor = panelFactor + 5
            If panelFactor > 100 Then
                panelFactor = 100
                panelResizeDir = 0
            End If

            ' The square root makes the panel grow fast at first and slow down near the end. For
            ' example, with widths 40 and 175, a factor of 25 gives p = 0.5, and 40 + 135 * 0.5 =
            ' 107.5, which rounds to even as 108.
            p = Math.Sqrt(panelFactor / 100)
            s.Width = (panelMaxSize.Width - panelOriginalSize.Width) * p + panelOriginalSize.Width
            pnlSpring.Size = s

        End If

        If panelResizeDir = -1 Then
            'mouse off the panel

            panelFactor = panelFactor - 8
            If panelFactor < 0 Then
                panelFactor = 0
                panelResizeDir = 0
            End If

            p = Math.Sqrt(panelFactor / 100)
            s.Width = (panelMaxSize.Width - panelOriginalSize.Width) * p + panelOriginalSize.Width
            pnlSpring.Size = s

        End If

    End Sub


    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' Opens the menu just to the right of Button12, level with its top edge.
        ContextMenuStrip1.Show(Button12, Button12.Width, 0)

    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim out As String = ""
        ' out is shown only when the dialog returns OK.
        If GenericInputBox.ShowDialog("Vendors", "Enter Vendor Name:", "Telvilor", 32, out) = DialogResult.OK Then
            MsgBox("Got: " & out)
        End If


    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Dim out As String = ""
        If GenericInputBox.ShowDialog("Enter Vendor Name:", "", "Telvilor", 32, out) = DialogResult.OK Then
            MsgBox("Got: " & out)
        End If

    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        InputBox("Enter Vendor Name:")

    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        txtCOMReceive.Clear()
    End Sub

    Private Sub tmrCom2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCom2.Tick
        ' Bytes build up across ticks in this Static buffer. tick holds the time of the last read,
        ' so that a burst spread over several ticks is logged as one line.
        Static bytesReaded() As Byte = New Byte() {}
        Static tick As Long = 0
        Dim cnt As Integer
        Dim bytesAvailable As Integer

        cnt = bytesReaded.Length

        If SerialPort1.IsOpen = False Then
            Exit Sub
        End If
        bytesAvailable = SerialPort1.BytesToRead
        If bytesAvailable > 0 Then
            ' Grows the buffer and keeps its contents, then reads the new bytes in after them. For
            ' example, with 3 bytes held and 2 available, the array grows to indexes 0 to 4 and
            ' the read starts at offset 3.
            ReDim Preserve bytesReaded(cnt + bytesAvailable - 1)
            SerialPort1.Read(bytesReaded, cnt, bytesAvailable)
            tick = Now.Ticks
        End If

        ' Now.Ticks counts in 100-nanosecond units, so dividing by 10000 gives milliseconds. The
        ' buffer is flushed only after more than 100 ms without new data; a tick 150 ms after the
        ' last read gives 1500000 / 10000 = 150 and flushes.
        If bytesReaded.Length > 0 And (Now.Ticks - tick) / 10000 > 100 Then 'If more than 100 millis passed
            WriteBytesToTextBox(bytesReaded)
            ' ReDim to -1 empties the buffer, so the next burst starts at offset 0.
            ReDim bytesReaded(-1)
        End If

    End Sub

    Private Sub ToolStripStatusLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
