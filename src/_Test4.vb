''' <summary>
''' A dialog form that encrypts the rich text box's contents into a chosen file and decrypts a
''' chosen file back into the box, both through DoCryption with the password box's text. DoCryption
''' copies the bytes into a memory stream, passes it to Encryption.EncryptOrDecrypt and returns the
''' destination stream's bytes. Separately, the scroll bar's position is stored in unitCounter and
''' turned into a stepped duration shown in several labels.
''' </summary>
Public Class _Test4


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns Nothing when the password is empty or the cryption fails; callers then write or show nothing.
    ''' </summary>
    Private Function DoCryption(ByVal bytes As Byte(), ByVal password As String, ByVal action As Encryption.CryptoAction) As Byte()
        If String.IsNullOrEmpty(password) Then
            MsgBox("Must provide password!")
            Return Nothing
        End If

        ' Create a MemoryStream that is preloaded with the given bytes.
        Dim msSource As New System.IO.MemoryStream()
        Dim msDestination As New System.IO.MemoryStream()

        ' The source stream must be filled and then rewound to position 0, or EncryptOrDecrypt
        ' would start reading at the end and see no data.
        Dim a() As Byte = bytes
        msSource.Write(a, 0, a.Length)

        ' Reset the read/write position of the MemoryStream so
        ' that it points to the beginning of the stream.
        msSource.Seek(0, 0)

        ' Do the encryption/decryption, writing the converted data
        ' to the msDestination MemoryStream.
        If Not Encryption.EncryptOrDecrypt(msSource, password, action, msDestination) Then
            MsgBox("Cryption failed!")
            Return Nothing
        End If

        ' VB array bounds are inclusive, so Length - 1 gives exactly Length elements: a 16-byte
        ' result declares result(15).
        Dim result(msDestination.Length - 1) As Byte
        msDestination.Seek(0, 0)
        msDestination.Read(result, 0, msDestination.Length)

        Return result
    End Function

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        rtbText.Clear()
    End Sub

    Private Sub btnEncrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncrypt.Click
        ' Encrypt rich text edit and save data
        Dim sd As New SaveFileDialog
        Dim result As DialogResult = sd.ShowDialog

        If (result = Windows.Forms.DialogResult.OK) Then
            Dim path As String = sd.FileName
            ' FileMode.Create creates or truncates the file before the password is checked, so a
            ' failed or password-less encryption leaves an empty file behind.
            Dim fs As New System.IO.FileStream(path, System.IO.FileMode.Create)

            ' ASCII encoding replaces any character outside 0–127 with '?', so such characters do
            ' not survive the round trip.
            Dim baSource As Byte() = System.Text.Encoding.ASCII.GetBytes(rtbText.Text)
            Dim baDestination As Byte() = Nothing
            baDestination = DoCryption(baSource, txtPassword.Text, Encryption.CryptoAction.ActionEncrypt)

            If baDestination IsNot Nothing Then
                fs.Write(baDestination, 0, baDestination.Length)
            End If

            fs.Close()
        End If

    End Sub

    Private Sub btnDecrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDecrypt.Click
        ' Decrypt encrypted text file and display contents
        Dim od As New OpenFileDialog
        Dim result As DialogResult = od.ShowDialog

        If (result = Windows.Forms.DialogResult.OK) Then
            Dim path As String = od.FileName
            Dim fs As New System.IO.FileStream(path, System.IO.FileMode.Open)

            ' The buffer is sized to the whole file, and the single Read below fills it from
            ' offset 0.
            Dim baSource As Byte() = New Byte(fs.Length - 1) {}
            Dim baDestination As Byte() = Nothing
            fs.Read(baSource, 0, fs.Length)

            baDestination = DoCryption(baSource, txtPassword.Text, Encryption.CryptoAction.ActionDecrypt)

            If baDestination IsNot Nothing Then
                rtbText.Text = System.Text.Encoding.ASCII.GetString(baDestination)
            End If

            fs.Close()
        End If
    End Sub

    ''' <summary>
    ''' Holds the last scroll bar position; RefreshUnitsDisplay reads only this value.
    ''' </summary>
    Private unitCounter As Integer = 0
    Private Sub HScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        unitCounter = HScrollBar1.Value
        RefreshUnitsDisplay()
    End Sub

    Private Sub RefreshUnitsDisplay()
        Dim ms As Integer

        ' Four ranges give coarser steps: 0–99 step 10 ms (up to 990), 100–217 step 500 ms (1000
        ' to 59500), 218–335 step 30 s (60000 to 3570000), and 336 and above step 30 min from one
        ' hour.
        If unitCounter < 100 Then
            ms = unitCounter * 10
        ElseIf unitCounter < 218 Then
            ms = 1000 + (unitCounter - 100) * 500
        ElseIf unitCounter < 336 Then
            ms = 60000 + (unitCounter - 218) * 30000
        Else
            ms = 3600000 + (unitCounter - 336) * 1800000
        End If

        ' Example: ms = 5400000 gives h = 1, m = 90 Mod 60 = 30 and s = 0, so Label2 shows
        ' "1h30m".
        Dim h As Integer = Math.Floor(ms / (1000 * 60 * 60)) Mod 60
        Dim m As Integer = Math.Floor(ms / (1000 * 60)) Mod 60
        Dim s As Integer = Math.Floor(ms / 1000) Mod 60
        Dim t As Integer = ms Mod 1000

        If h > 0 Then
            Label2.Text = h & "h" & m & "m"
        ElseIf m > 0 Then
            Label2.Text = m & "m" & s & "s"
        ElseIf s > 0 Then
            ' The / operator divides as Double; in this range t is 0 or 500, so 1500 ms shows as
            ' "1s5".
            Label2.Text = s & "s" & t / 100
        Else
            Label2.Text = t & "ms"
        End If

        ' Zero-padding gives fixed-width fields, e.g. 7 s shows as "07" and 50 ms as "050".
        lblH.Text = h.ToString.PadLeft(2, "0")
        lblM.Text = m.ToString.PadLeft(2, "0")
        lblS.Text = s.ToString.PadLeft(2, "0")
        lblMS.Text = t.ToString.PadLeft(3, "0")

    End Sub
End Class
