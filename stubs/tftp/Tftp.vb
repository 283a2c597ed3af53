' Stand-in for the Windows tftp client, which this machine lacks. It does the work of the command
' line the program gives it, "tftp -i HOST put SOURCE [DESTINATION]": a binary (octet) TFTP write
' (RFC 1350) of the file to HOST's port 69, in 512-byte blocks, each acknowledged before the next.
' The launcher stubs/tftp/tftp starts it, so that Process.Start finds "tftp" on PATH.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Public Module Program
    Private Const TftpPort As Integer = 69
    Private Const BlockSize As Integer = 512

    Public Function Main(args As String()) As Integer
        Dim rest As New List(Of String)(args)
        Dim binary As Boolean = rest.Remove("-i")
        If Not binary OrElse rest.Count < 3 OrElse Not rest(1).Equals("put", StringComparison.OrdinalIgnoreCase) Then
            Console.WriteLine("usage: tftp -i host put source [destination]")
            Return 1
        End If
        Try
            Dim data As Byte() = IO.File.ReadAllBytes(rest(2))
            Put(IPAddress.Parse(rest(0)), If(rest.Count > 3, rest(3), IO.Path.GetFileName(rest(2))), data)
            Console.WriteLine("Transfer successful: " & data.Length & " bytes")
            Return 0
        Catch ex As Exception
            Console.WriteLine("Error: " & ex.Message)
            Return 1
        End Try
    End Function

    ''' <summary>Sends a write request, then the data blocks, each once the one before is acknowledged.</summary>
    Private Sub Put(host As IPAddress, name As String, data As Byte())
        Using udp As New UdpClient(host.AddressFamily)
            udp.Client.ReceiveTimeout = 1000
            Dim server As New IPEndPoint(host, TftpPort)
            Dim request As Byte() = New Byte() {0, 2}.Concat(Encoding.ASCII.GetBytes(name & vbNullChar & "octet" & vbNullChar)).ToArray()
            Exchange(udp, request, server, 0)
            Dim block As Integer = 1
            Do
                Dim chunk As Byte() = data.Skip((block - 1) * BlockSize).Take(BlockSize).ToArray()
                Dim packet As Byte() = New Byte() {0, 3, CByte((block >> 8) And 255), CByte(block And 255)}.Concat(chunk).ToArray()
                Exchange(udp, packet, server, block And &HFFFF)
                ' A block shorter than 512 bytes, empty too, ends the transfer.
                If chunk.Length < BlockSize Then Exit Do
                block += 1
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' Sends a packet until its block is acknowledged, five tries a second apart. The server answers
    ''' the write request from a port of its own, which the later packets go to.
    ''' </summary>
    Private Sub Exchange(udp As UdpClient, packet As Byte(), ByRef server As IPEndPoint, block As Integer)
        For attempt As Integer = 1 To 5
            udp.Send(packet, packet.Length, server)
            Try
                Do
                    Dim from As New IPEndPoint(IPAddress.Any, 0)
                    Dim reply As Byte() = udp.Receive(from)
                    If reply.Length >= 4 AndAlso reply(1) = 5 Then
                        Throw New InvalidOperationException("Error on server : " & Encoding.ASCII.GetString(reply, 4, reply.Length - 4).TrimEnd(ChrW(0)))
                    End If
                    If reply.Length >= 4 AndAlso reply(1) = 4 AndAlso reply(2) * 256 + reply(3) = block Then
                        server = from
                        Return
                    End If
                Loop
            Catch ex As SocketException When ex.SocketErrorCode = SocketError.TimedOut
            End Try
        Next
        Throw New TimeoutException("Timeout occurred")
    End Sub
End Module
