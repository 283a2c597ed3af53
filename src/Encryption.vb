Imports System.Security.Cryptography
Imports System.IO

Public Class Encryption
    Private Shared specialFileName As String = String.Empty

    Public Enum CryptoAction
        ActionEncrypt = 1
        ActionDecrypt = 2
    End Enum

    Private Shared Function CreateKey(ByVal strPassword As String) As Byte()
        'Convert strPassword to an array and store in chrData.
        Dim chrData() As Char = strPassword.ToCharArray
        'Use intLength to get strPassword size.
        Dim intLength As Integer = chrData.GetUpperBound(0)
        'Declare bytDataToHash and make it the same size as chrData.
        Dim bytDataToHash(intLength) As Byte

        'Use For Next to convert and store chrData into bytDataToHash.
        For i As Integer = 0 To chrData.GetUpperBound(0)
            bytDataToHash(i) = CType(Asc(chrData(i)), Byte)
        Next

        Dim SHA512 As New SHA512Managed

        'Hash bytDataToHash and store it in bytResult.
        Dim bytResult As Byte() = SHA512.ComputeHash(bytDataToHash)

        'Declare bytKey(31). It will hold 256 bits.
        Dim bytKey(31) As Byte

        'Use For Next to put a specific size (256 bits) of 
        'bytResult into bytKey. The 0 To 31 will put the first 256 bits
        '(32 bytes) of bytResult into bytKey (byte size &
        'bit size are different).
        For i As Integer = 0 To 31
            bytKey(i) = bytResult(i)
        Next

        'Return the key.
        Return bytKey
    End Function

    Private Shared Function CreateIV(ByVal strPassword As String) As Byte()
        'Convert strPassword to an array and store in chrData.
        Dim chrData() As Char = strPassword.ToCharArray
        'Use intLength to get strPassword size.
        Dim intLength As Integer = chrData.GetUpperBound(0)
        'Declare bytDataToHash and make it the same size as chrData.
        Dim bytDataToHash(intLength) As Byte

        'Use For Next to convert and store chrData into bytDataToHash.
        For i As Integer = 0 To chrData.GetUpperBound(0)
            bytDataToHash(i) = CType(Asc(chrData(i)), Byte)
        Next

        Dim SHA512 As New SHA512Managed

        'Hash bytDataToHash and store it in bytResult.
        Dim bytResult As Byte() = SHA512.ComputeHash(bytDataToHash)

        'Declare bytIV(15). It will hold 128 bits.
        Dim bytIV(15) As Byte

        'Use For Next to put a specific size (128 bits) of 
        'bytResult into bytIV. The 32 To 47 will put the last 128 bits
        '(16 bytes) of bytResult into bytIV (byte size &
        'bit size are different).
        For i As Integer = 32 To 47
            bytIV(i - 32) = bytResult(i)
        Next

        'Return the IV.
        Return bytIV
    End Function

    Public Shared Sub Init()
        specialFileName = ""
        specialFileName &= "ENCRYPTION_PASSWORD_PLACEHOLDER"
    End Sub

    Public Overloads Shared Function LoadFile(ByVal fileName As String, _
                                              ByVal fileHeader As String, _
                                              ByVal outputStream As Stream, _
                                              Optional ByVal skipDecryption As Boolean = False) As Boolean

        ' Create the output memory stream that we will use internally.
        Dim outputMemStream As New MemoryStream

        Dim inputFile As FileStream = Nothing
        Try
            ' Open our input file.
            inputFile = New FileStream(fileName, FileMode.Open)

            ' If requested, read the decrypted file header.
            If skipDecryption = False Then
                ' Figure out the decrypted header.
                Dim DecryptedHeader As String = String.Empty
                For i As Integer = 0 To fileHeader.Length - 1
                    DecryptedHeader &= Chr(inputFile.ReadByte())
                Next i
            End If

            ' Read the file into the memory stream.
            ' Buffer to read 4KiB at a time.
            Dim buffer(4096 - 1) As Byte
            Dim offset As Integer = 0
            Dim count As Integer = 4096
            Dim length As Integer = outputStream.Length
            While inputFile.Position < inputFile.Length
                ' Make it so that if we're near the end of the file we can only read the remaining bytes.
                If count > (inputFile.Length - inputFile.Position) Then
                    count = inputFile.Length - inputFile.Position
                End If

                ' Read the bytes.
                inputFile.Read(buffer, offset, count)

                ' Write the bytes to the output match the method.
                If skipDecryption Then
                    outputStream.Write(buffer, 0, count)
                    outputStream.Flush()
                Else
                    outputMemStream.Write(buffer, 0, count)
                    outputMemStream.Flush()
                End If
            End While
        Catch ex As Exception
            Return False
        Finally
            If Not inputFile Is Nothing Then
                ' Close our input file.
                inputFile.Close()
            End If
        End Try

        ' Decrypt the file, if needed.
        outputMemStream.Seek(0, SeekOrigin.Begin)
        If skipDecryption = False Then
            If EncryptOrDecrypt(outputMemStream, Encryption.specialFileName, Encryption.CryptoAction.ActionDecrypt, outputStream) = False Then
                Return False
            End If
        End If

        ' Close our stream.
        outputMemStream.Close()
        outputStream.Seek(0, SeekOrigin.Begin)

        ' Return success.
        Return True
    End Function

    Public Overloads Shared Function SaveFile(ByVal fileName As String, _
                                              ByVal fileHeader As String, _
                                              ByVal inputStream As Stream) As Boolean

        ' Number of bytes per chunk.
        Const numBytesPerChunk = 4096

        ' Create the output memory stream that will hold the encrypted file.
        Dim outputMemStream As New MemoryStream

        ' Encrypt the file.
        inputStream.Seek(0, SeekOrigin.Begin)
        If EncryptOrDecrypt(inputStream, Encryption.specialFileName, Encryption.CryptoAction.ActionEncrypt, outputMemStream) = False Then
            Return False
        End If

        ' Close the input stream.
        inputStream.Close()
        outputMemStream.Seek(0, SeekOrigin.Begin)

        ' Write out the file.
        Dim outputFile As FileStream = Nothing
        Try
            ' Open our output file.
            outputFile = New FileStream(fileName, FileMode.Create)

            ' Write the decrypted file header.
            For i As Integer = 0 To fileHeader.Length - 1
                outputFile.WriteByte(Asc(fileHeader(i)))
            Next i

            ' Write the encrypted file contents.
            ' Buffer to read 4KiB at a time.
            Dim buffer(numBytesPerChunk - 1) As Byte
            Dim offset As Integer = 0
            Dim count As Integer = numBytesPerChunk
            Dim length As Integer = outputMemStream.Length ' End of read range
            While outputMemStream.Position < outputMemStream.Length
                ' Make it so that if we're near the end of the file we can only read the remaining bytes.
                If count > (outputMemStream.Length - outputMemStream.Position) Then
                    count = outputMemStream.Length - outputMemStream.Position
                End If

                ' Read the bytes.
                outputMemStream.Read(buffer, offset, count)

                ' Write the bytes.
                outputFile.Write(buffer, 0, count)
                outputFile.Flush()
            End While
        Catch ex As Exception
            ' Don't handle any exception here.
        Finally
            If Not outputFile Is Nothing Then
                ' Close our output file.
                outputFile.Close()
            End If
        End Try

        Return True
    End Function

    Public Shared Function EncryptOrDecrypt(ByRef strInputStream As Stream, ByVal password As String, ByVal Direction As CryptoAction, ByRef strOutputStream As Stream) As Boolean
        'Declare bytDK and bytIV.
        Dim bytDK() As Byte = CreateKey(password)
        Dim bytIV() As Byte = CreateIV(password)

        Try
            ' The file buffer.
            Dim fileBuffer(4096) As Byte
            Dim offset As Int64 = 0
            Dim length As Int64 = strInputStream.Length

            ' Create a new Rijndael object.
            Dim oRijndael As New RijndaelManaged
            oRijndael.Padding = PaddingMode.PKCS7

            ' Set the length of the output stream.
            strOutputStream.SetLength(0)

            Dim cryptStream As CryptoStream
            Select Case Direction
                Case Encryption.CryptoAction.ActionEncrypt
                    cryptStream = New CryptoStream(strOutputStream, oRijndael.CreateEncryptor(bytDK, bytIV), CryptoStreamMode.Write)
                Case Encryption.CryptoAction.ActionDecrypt
                    cryptStream = New CryptoStream(strOutputStream, oRijndael.CreateDecryptor(bytDK, bytIV), CryptoStreamMode.Write)
                Case Else
                    Throw New System.ArgumentException()
            End Select

            ' Loop through the stream.
            Dim amountRead As Integer
            While (strInputStream.Position < strInputStream.Length)
                amountRead = strInputStream.Read(fileBuffer, 0, &H1000)
                cryptStream.Write(fileBuffer, 0, amountRead)
                cryptStream.Flush()
                offset += amountRead
            End While

            ' Close out the crypto stream.
            cryptStream.FlushFinalBlock()

        Catch ex As Exception When Err.Number = 53
            MsgBox("Please check to make sure the path and filenameare correct and if the file exists.", _
                    MsgBoxStyle.Exclamation, "Invalid Path or Filename")
            Return False
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

End Class
