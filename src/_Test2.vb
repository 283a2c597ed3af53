' Runs byte buffers through Encryption.EncryptOrDecrypt on a test form and shows them as mixed
' text and as hex. The encrypt button reads bytEncrypt and stores its result in bytDecrypt, and
' the decrypt button does the reverse. Editing either text box reparses its buffer through
' Drivers.GetInstance.MixList2Bytes. The form also fills a tree from the driver vendor, device,
' revision and command hierarchy, builds a sample context menu, and draws or prints a fixed
' greeting, while a timer clears the hasLock flag that Button2 sets.
Imports System.IO


Public Class _Test2
    ''' <summary>
    ''' Both buffers start as a one-element array, so the display helpers have an array before any
    ''' input.
    ''' </summary>
    Private bytEncrypt() As Byte = New Byte(0) {}
    Private bytDecrypt() As Byte = New Byte(0) {}

    ''' <summary>
    ''' Copies the input into a stream, runs the cryptor, and copies everything written to msEncrypt
    ''' back out. An empty or null password returns Nothing, which the callers store as the target
    ''' buffer. A failed call still returns whatever msEncrypt holds once the message box closes.
    ''' </summary>
    Private Function DoCryption(ByVal bytes() As Byte, ByVal password As String, ByVal action As Encryption.CryptoAction) As Byte()
        If String.IsNullOrEmpty(password) Then
            MsgBox("Must provide password!")
            Return Nothing
        End If

        ' encrypt
        Dim ms As New MemoryStream()
        Dim msEncrypt As New MemoryStream()
        Dim bytText() As Byte = bytes
        ms.Write(bytText, 0, bytText.Length)
        ' Rewinds so EncryptOrDecrypt reads the copied bytes from offset zero.
        ms.Seek(0, SeekOrigin.Begin)
        If Not Encryption.EncryptOrDecrypt(ms, password, action, msEncrypt) Then
            MsgBox("[En/De]cryption failed!")
        End If

        ' This local shadows the field of the same name and is sized to the output, so 16 written
        ' bytes give bounds 0 to 15.
        Dim bytEncrypt() As Byte = New Byte((msEncrypt.Length) - 1) {}

        ' Writing left the position at the end, and reading from there would copy no bytes.
        msEncrypt.Seek(0, SeekOrigin.Begin)
        msEncrypt.Read(bytEncrypt, 0, msEncrypt.Length)
        Return bytEncrypt
    End Function

    Private Sub btnEncrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncrypt.Click
        bytDecrypt = DoCryption(bytEncrypt, txtPassword.Text, Encryption.CryptoAction.ActionEncrypt)
        ' Setting the text boxes raises their TextChanged handlers, which reparse both buffers
        ' from the displayed text and refresh the hex boxes again.
        RefreshBytesDisplay()
        RefreshTextDisplay()
    End Sub

    Private Sub btnDecrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDecrypt.Click
        bytEncrypt = DoCryption(bytDecrypt, txtPassword.Text, Encryption.CryptoAction.ActionDecrypt)
        RefreshBytesDisplay()
        RefreshTextDisplay()
    End Sub

    Private Sub RefreshTextDisplay()
        txtEncrypt.Text = Globals.BytesVectorToMix(bytEncrypt)
        txtDecrypt.Text = Globals.BytesVectorToMix(bytDecrypt)
    End Sub

    Private Sub RefreshBytesDisplay()
        txtEncryptBytes.Text = Globals.BytesVectorToHex(bytEncrypt)
        txtDecryptBytes.Text = Globals.BytesVectorToHex(bytDecrypt)
    End Sub

    Private Sub txtEncrypt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEncrypt.TextChanged
        ' Keeps bytEncrypt in step with each edit, but refreshes only the hex boxes so the text
        ' being typed is not rewritten.
        bytEncrypt = Drivers.GetInstance.MixList2Bytes(txtEncrypt.Text, False)
        RefreshBytesDisplay()
    End Sub

    Private Sub txtDecrypt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDecrypt.TextChanged
        bytDecrypt = Drivers.GetInstance.MixList2Bytes(txtDecrypt.Text, False)
        RefreshBytesDisplay()
    End Sub

    ''' <summary>
    ''' Set by Button2 and cleared by the timer after enough ticks.
    ''' </summary>
    Public hasLock As Boolean = False
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        hasLock = True
        ' ShowDialog blocks this handler until the dialog closes, while the timer keeps ticking.
        My.Forms.ApplicationBusyDlg.ShowDialog()
    End Sub

    Private counter As Integer = 0

    ''' <summary>
    ''' Counts ticks only while hasLock is set, and the 101st tick resets the count and clears the
    ''' flag.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrLock.Tick
        If hasLock Then
            counter = counter + 1
            If counter > 100 Then
                counter = 0
                hasLock = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the list attached to the tree so the next refresh can dispose it.
    ''' </summary>
    Private treeImages As ImageList

    Private Sub btnRefreshTree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshTree.Click
        Dim v As Globals.Vendor
        Dim d As Globals.Device
        Dim rev As Globals.Revision
        Dim cmd As Command

        ta.Nodes.Clear()

        Dim nn1 As TreeNode()
        Dim nn2 As TreeNode()
        Dim nn3 As TreeNode()
        Dim nn4 As TreeNode()
        Dim imgs As ImageList

        imgs = New ImageList()
        Using ico As New Icon("telvilor_logo_white_on_red.ico")
            imgs.Images.Add("i1", ico)
        End Using
        Using ico As New Icon("telvilor_logo_white_on_black.ico")
            imgs.Images.Add("i2", ico)
        End Using
        Using ico As New Icon("telvilor_logo_white_on_gray.ico")
            imgs.Images.Add("i3", ico)
        End Using

        ta.ImageList = imgs
        ' The old list is disposed only after the tree has switched to the new one.
        If treeImages IsNot Nothing Then treeImages.Dispose()
        treeImages = imgs
        ta.ImageKey = Nothing
        ' Index 2 is the third image added, i3, used for selected nodes, and revision nodes
        ' override it with i2.
        ta.SelectedImageIndex = 2

        Dim root As TreeNode
        Dim myR As TreeNode
        Dim U As TreeNode
        nn1 = New TreeNode() {}
        nn2 = New TreeNode() {}
        nn3 = New TreeNode() {}
        nn4 = New TreeNode() {}
        ' Builds the tree from the bottom up. Each child array is reset per parent so it holds
        ' only that parent's children, and ReDim Preserve adds one slot before the child is
        ' filled, so length 2 becomes bounds 0 to 2 and the new node goes at index 2.
        For Each v In Drivers.GetInstance.GetVendors
            ReDim Preserve nn1(nn1.Length)
            nn2 = New TreeNode() {}
            For Each d In v.GetDevices
                ReDim Preserve nn2(nn2.Length)
                nn3 = New TreeNode() {}
                For Each rev In d.GetRevisions
                    ReDim Preserve nn3(nn3.Length)
                    nn4 = New TreeNode() {}
                    For Each cmd In rev.GetCommands
                        ReDim Preserve nn4(nn4.Length)
                        nn4(nn4.Length - 1) = New TreeNode(cmd.GetName)
                    Next
                    myR = New TreeNode(rev.GetName, nn4)
                    myR.BackColor = Color.Beige
                    myR.ForeColor = Color.BurlyWood
                    myR.SelectedImageKey = ("i2")
                    nn3(nn3.Length - 1) = myR
                Next
                U = New TreeNode(d.GetName, nn3)
                nn2(nn2.Length - 1) = U

            Next
            U = New TreeNode(v.GetName, nn2)
            nn1(nn1.Length - 1) = U

        Next
        ' Any level with no children gets an empty array and shows as a leaf.
        root = New TreeNode("Drivers", nn1)
        ta.Nodes.Add(root)

    End Sub

    Private Sub CommandBytesTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBytesTextBox1.TextChanged

    End Sub

    Private Sub _Test2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clearing first keeps a reload from duplicating entries.
        Me.ContextMenuStrip1.Items.Clear()
        Me.ContextMenuStrip1.ShowImageMargin = False

        'Add a items with header style.
        Dim tlsi As ToolStripItem
        ' The labels are not clickable and act as a header and footer around the two menu items.
        tlsi = New ToolStripLabel()
        tlsi.Text = "TITLE"
        tlsi.BackColor = Color.AliceBlue
        tlsi.TextAlign = ContentAlignment.BottomRight
        tlsi.Alignment = ToolStripItemAlignment.Right
        tlsi.RightToLeft = RightToLeft.Yes
        Me.ContextMenuStrip1.Items.Add(tlsi)

        'Add separator.
        Me.ContextMenuStrip1.Items.Add(New ToolStripSeparator())
        'Add command items.
        tlsi = New ToolStripMenuItem()
        tlsi.Text = "Menu Item 1"
        tlsi.BackColor = Color.BlueViolet
        Me.ContextMenuStrip1.Items.Add(tlsi)


        tlsi = New ToolStripMenuItem()
        tlsi.Text = "Menu Item 2"
        tlsi.BackColor = Color.DarkGoldenrod
        Me.ContextMenuStrip1.Items.Add(tlsi)

        tlsi = New ToolStripLabel()
        tlsi.Text = "FOOTER"
        tlsi.BackColor = Color.Brown
        Me.ContextMenuStrip1.Items.Add(tlsi)


    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim input As PrintPreviewControl = PrintPreviewControl1
        ' Draws straight onto the control surface, so the text is not kept and vanishes when the
        ' control repaints.
        Using g As Graphics = input.CreateGraphics()
            Using f As New Font(FontFamily.GenericSansSerif, 10, FontStyle.Bold)
                g.DrawString("Hello World!", _
                    f, _
                    Brushes.Black, 0, 0)
            End Using
        End Using
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If (PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            ' Print raises PrintPage for each page, and MyPrintPage never sets HasMorePages, so a
            ' single page is printed before the document is disposed.
            Using mypd As New System.Drawing.Printing.PrintDocument()
                mypd.PrinterSettings = PrintDialog1.PrinterSettings
                AddHandler mypd.PrintPage, AddressOf MyPrintPage
                mypd.Print()
            End Using
        End If

    End Sub
    ''' <summary>
    ''' Creates and disposes its font on every page it draws.
    ''' </summary>
    Private Sub MyPrintPage(ByVal sender As Object, _
        ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Using f As New Font(FontFamily.GenericSansSerif, 10, FontStyle.Bold)
            ev.Graphics.DrawString("Hello World!", _
                f, _
                Brushes.Black, 0, 0)
        End Using
    End Sub
End Class
