' Stand-in for an RC control panel, which this machine lacks. It speaks the panel's UDP protocol
' (port 2243, one reply datagram to each request) on a loopback address and keeps the state that
' the configuration program writes, so that what the program writes it reads back. It also takes
' files written to it over TFTP (port 69), as an applet upgrade does, and keeps them.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Public Class PanelServer
    Public Const PanelPort As Integer = 2243
    Public Const TftpPort As Integer = 69

    ' Identity
    Public Name As String = "RC Panel"
    Public Address As String = "127.0.0.1"
    Public Mask As String = "255.0.0.0"
    Public Gateway As String = "127.0.0.1"
    Public Mac As Byte() = {0, &H1A, &H2B, &H3C, &H4D, &H5E}
    Public Motherboard As Byte = 1
    Public Type As Byte = 7
    Public Firmware As Integer = &H102
    Public Password As String = "123456"

    ' Flags
    Public Locked As Boolean
    Public Flags As Byte

    ''' <summary>RS232_1, RS232_2 and RS485: baud/1200, data bits, parity letter, auto timeout.</summary>
    Public ReadOnly Serial As Byte() = {8, 8, CByte(AscW("N"c)), 1, 8, 8, CByte(AscW("N"c)), 1, 8, 8, CByte(AscW("N"c)), 1}
    ''' <summary>ETH_1 to ETH_5: IP address and port, 6 bytes each.</summary>
    Public ReadOnly Remotes(29) As Byte
    ''' <summary>Port map records (98 bytes) by port byte.</summary>
    Public ReadOnly PortMaps As New Dictionary(Of Byte, Byte())
    ''' <summary>Button header bytes 7 to 43 (mode, label, macro count, event parameters) by button.</summary>
    Public ReadOnly Headers As New Dictionary(Of Byte, Byte())
    ''' <summary>Command bytes 57 to 422 of a command record by (button, macro, slot).</summary>
    Public ReadOnly Commands As New Dictionary(Of Tuple(Of Byte, Byte, Byte), Byte())
    ''' <summary>Learned IR captures by IR slot 1 to 8, read as the first command of buttons 1 to 8.</summary>
    Public ReadOnly IRCaptures As New Dictionary(Of Byte, Byte())
    Public ReadOnly Leds(31) As Byte
    ''' <summary>Files written to the panel over TFTP, by name.</summary>
    Public ReadOnly Files As New Dictionary(Of String, Byte())
    Public ReadOnly Log As New List(Of String)

    Private ReadOnly sockets As New List(Of UdpClient)
    Private running As Boolean

    Public Sub Start()
        running = True
        Listen(Address)
    End Sub

    Public Sub [Stop]()
        running = False
        SyncLock sockets
            For Each s As UdpClient In sockets
                s.Close()
            Next
            sockets.Clear()
        End SyncLock
    End Sub

    ''' <summary>Answers requests on address:2243, and takes TFTP writes on address:69.</summary>
    Private Sub Listen(ip As String)
        Dim client As New UdpClient(New IPEndPoint(IPAddress.Parse(ip), PanelPort))
        Write("listening on " & ip & ":" & PanelPort)
        Serve(client, Sub(request, from)
                          Dim reply As Byte()
                          SyncLock Me
                              Write(from.ToString() & " -> " & ip & ": " & If(request.Length > 1 AndAlso request(1) = 1, "set", "get") & " op " & If(request.Length > 3, request(3), -1) & ", " & request.Length & " bytes")
                              reply = Answer(request)
                          End SyncLock
                          client.Send(reply, reply.Length, from)
                      End Sub)
        ListenTftp(ip)
    End Sub

    ''' <summary>Takes TFTP write requests on address:69; each transfer runs on a port of its own.</summary>
    Private Sub ListenTftp(ip As String)
        Dim client As UdpClient
        Try
            client = New UdpClient(New IPEndPoint(IPAddress.Parse(ip), TftpPort))
        Catch ex As SocketException
            Write("no TFTP on " & ip & ":" & TftpPort & ": " & ex.Message)
            Return
        End Try
        Serve(client, Sub(request, from)
                          If request.Length > 2 AndAlso request(1) = 2 Then
                              Dim transfer As New Threading.Thread(Sub() ReceiveFile(ip, from, ReadText(request, 2, request.Length - 2)))
                              transfer.IsBackground = True
                              transfer.Start()
                          Else
                              Dim refusal As Byte() = New Byte() {0, 5, 0, 4}.Concat(Text("Only writes are taken" & vbNullChar)).ToArray()
                              client.Send(refusal, refusal.Length, from)
                          End If
                      End Sub)
    End Sub

    ''' <summary>Hands each datagram the socket receives to handle, on a thread of its own, until Stop.</summary>
    Private Sub Serve(client As UdpClient, handle As Action(Of Byte(), IPEndPoint))
        SyncLock sockets
            sockets.Add(client)
        End SyncLock
        Dim t As New Threading.Thread(Sub()
                                          While running
                                              Try
                                                  Dim from As New IPEndPoint(IPAddress.Any, 0)
                                                  handle(client.Receive(from), from)
                                              Catch ex As Exception
                                                  If running Then Write("error: " & ex.Message)
                                              End Try
                                          End While
                                      End Sub)
        t.IsBackground = True
        t.Start()
    End Sub

    ''' <summary>
    ''' Acknowledges the write request as block 0, then each data block; a block shorter than 512
    ''' bytes is the last. A block sent again is acknowledged again and kept once.
    ''' </summary>
    Private Sub ReceiveFile(ip As String, peer As IPEndPoint, name As String)
        Try
            Using transfer As New UdpClient(New IPEndPoint(IPAddress.Parse(ip), 0))
                transfer.Client.ReceiveTimeout = 5000
                Dim data As New IO.MemoryStream
                Dim block As Integer = 0
                Dim last As Boolean = False
                Do
                    transfer.Send(New Byte() {0, 4, CByte((block >> 8) And 255), CByte(block And 255)}, 4, peer)
                    If last Then Exit Do
                    Dim from As New IPEndPoint(IPAddress.Any, 0)
                    Dim packet As Byte() = transfer.Receive(from)
                    If packet.Length >= 4 AndAlso packet(1) = 3 AndAlso packet(2) * 256 + packet(3) = ((block + 1) And &HFFFF) Then
                        data.Write(packet, 4, packet.Length - 4)
                        block += 1
                        last = packet.Length < 4 + 512
                    End If
                Loop
                SyncLock Me
                    Files(name) = data.ToArray()
                End SyncLock
                Write(peer.ToString() & " -> " & ip & ": TFTP received " & name & ", " & data.Length & " bytes")
            End Using
        Catch ex As Exception
            Write("TFTP write of " & name & " failed: " & ex.Message)
        End Try
    End Sub

    Private Sub Write(line As String)
        SyncLock Log
            Log.Add(line)
        End SyncLock
        Console.WriteLine(line)
    End Sub

    Private Shared Function Text(s As String) As Byte()
        Return Encoding.ASCII.GetBytes(s)
    End Function

    Private Shared Function ReadText(data As Byte(), offset As Integer, length As Integer) As String
        Dim sb As New StringBuilder
        For i As Integer = offset To Math.Min(data.Length, offset + length) - 1
            If data(i) = 0 Or data(i) = 255 Then Exit For
            sb.Append(ChrW(data(i)))
        Next
        Return sb.ToString()
    End Function

    Private Shared Sub PutIP(target As Byte(), offset As Integer, ip As String)
        IPAddress.Parse(ip).GetAddressBytes().CopyTo(target, offset)
    End Sub

    Private Shared Function GetIP(data As Byte(), offset As Integer) As String
        Return String.Join(".", data.Skip(offset).Take(4))
    End Function

    ''' <summary>The one reply to a request, from the request's direction and opcode.</summary>
    Public Function Answer(request As Byte()) As Byte()
        If request.Length < 7 Then Return Text("ERROR SHORT REQUEST")
        Dim isSet As Boolean = request(1) = 1
        Dim op As Byte = request(3)
        Dim index As Byte = request(4)
        Select Case op
            Case 0
                If Not isSet Then
                    Write("identify")
                    Return Identity()
                End If
                Dim oldAddress As String = Address
                Address = GetIP(request, 7)
                Gateway = GetIP(request, 11)
                Mask = GetIP(request, 15)
                Name = ReadText(request, 19, 20)
                Write("set IP " & Address & " mask " & Mask & " gateway " & Gateway & " name " & Name)
                If Address <> oldAddress AndAlso Address.StartsWith("127.") Then Listen(Address)
                Return Text("OK IP")
            Case 1
                If isSet Then
                    If request.Length < 457 Then Return Text("ERROR SHORT COMMAND")
                    Dim key = Tuple.Create(index, request(55), CByte(request(56) - 1))
                    Commands(key) = request.Skip(57).Take(366).ToArray()
                    Write("command button " & index & " macro " & request(55) & " slot " & key.Item3 & ": " & ReadText(request, 57, 25))
                    Return Text("OK BTN")
                End If
                Write("read button " & index & If(request.Length >= 57, " macro " & request(55) & " slot " & request(56), ""))
                Return ButtonRecord(request)
            Case 2
                If Not isSet Then Return Frame(request, Serial)
                Array.Copy(request, 7, Serial, 0, Math.Min(12, request.Length - 7))
                Write("serial settings " & BitConverter.ToString(Serial))
                Return Text("OK SRL")
            Case 3
                If Not isSet Then Return Frame(request, Remotes)
                Array.Copy(request, 7, Remotes, 0, Math.Min(30, request.Length - 7))
                Write("remote targets " & BitConverter.ToString(Remotes))
                Return Text("OK RMT")
            Case 4
                Write("pressed button " & index)
                If index >= 1 And index <= 32 Then Leds(index - 1) = CByte(1 - Leds(index - 1))
                Return Text("OK TEST BUTTON")
            Case 7
                Return Frame(request, {CByte(32)}.Concat(Leds).ToArray())
            Case 8
                If Not isSet Then Return Frame(request, {CByte(If(Locked, 1, 0)), Flags})
                If request(7) <> 255 Then Locked = request(7) <> 0
                If request.Length > 8 AndAlso request(8) <> 255 Then Flags = request(8)
                Write("flags lock " & Locked & " flags " & Flags)
                Return Text("OK DEVICE FLAGS")
            Case 9
                If ReadText(request, 7, 6).TrimEnd() <> Password Then
                    Write("factory settings refused")
                    Return Text("ERROR PASSWORD")
                End If
                Mac = request.Skip(13).Take(6).ToArray()
                Motherboard = request(19)
                Type = request(20)
                Write("factory settings MAC " & BitConverter.ToString(Mac) & " motherboard " & Motherboard & " type " & Type)
                Return Text("OK ADV")
            Case 10
                Headers.Clear()
                Commands.Clear()
                Write("erase configuration")
                Return Text("OK ERASE")
            Case 11
                Headers(index) = request.Skip(7).Take(37).ToArray()
                Write("header button " & index & " mode " & request(7) & " label " & ReadText(request, 8, 32) & " macros " & request(40))
                Return Text("OK BTN HDR")
            Case 12
                Write("run command " & ReadText(request, 57, 25) & " on port " & request(84))
                Return Text("OK RUN COMMAND")
            Case 13
                If request.Length < 8 Then Return Text("ERROR SHORT REQUEST")
                If isSet Then
                    PortMaps(request(7)) = request.Take(98).ToArray()
                    Write("port map " & request(7) & " " & ReadText(request, 8, 25))
                    Return Text("OK PORTMAP")
                End If
                Dim record(97) As Byte
                If PortMaps.ContainsKey(request(7)) Then PortMaps(request(7)).CopyTo(record, 0)
                record(7) = request(7)
                Return record
        End Select
        Write("unknown request " & BitConverter.ToString(request, 0, 7))
        Return Text("ERROR UNKNOWN REQUEST")
    End Function

    ''' <summary>A reply of the request's 7 header bytes followed by body.</summary>
    Private Shared Function Frame(request As Byte(), body As Byte()) As Byte()
        Return request.Take(7).Concat(body).ToArray()
    End Function

    Private Function Identity() As Byte()
        Dim reply(49) As Byte
        reply(6) = 43
        PutIP(reply, 7, Address)
        Mac.CopyTo(reply, 11)
        PutIP(reply, 17, Gateway)
        PutIP(reply, 21, Mask)
        reply(26) = Motherboard
        reply(27) = Type
        reply(28) = CByte(Firmware \ 256)
        reply(29) = CByte(Firmware Mod 256)
        Dim n As Byte() = Text(Name)
        Array.Copy(n, 0, reply, 30, Math.Min(20, n.Length))
        Return reply
    End Function

    ''' <summary>
    ''' The 457-byte button record: the header, then the command in the slot asked for, or 255 at
    ''' the port byte when there is none.
    ''' </summary>
    Private Function ButtonRecord(request As Byte()) As Byte()
        Dim record(456) As Byte
        Array.Copy(request, record, 7)
        If Headers.ContainsKey(request(4)) Then Headers(request(4)).CopyTo(record, 7)
        Dim macro As Byte = If(request.Length > 55, request(55), CByte(0))
        Dim slot As Byte = If(request.Length > 56, request(56), CByte(0))
        record(55) = macro
        record(56) = slot
        Dim stored As Byte() = Nothing
        If Not Commands.TryGetValue(Tuple.Create(request(4), macro, slot), stored) AndAlso macro = 0 AndAlso slot = 0 AndAlso IRCaptures.ContainsKey(request(4)) Then
            stored = CaptureCommand(IRCaptures(request(4)))
        End If
        If stored Is Nothing Then
            record(84) = 255
        Else
            stored.CopyTo(record, 57)
        End If
        Return record
    End Function

    ''' <summary>Command bytes 57 to 422 of a learned capture: "IR capture" on IR_1.</summary>
    Private Shared Function CaptureCommand(capture As Byte()) As Byte()
        Dim c(365) As Byte
        Text("IR capture").CopyTo(c, 0)
        c(84 - 57) = 4
        c(85 - 57) = CByte(capture.Length \ 256)
        c(86 - 57) = CByte(capture.Length Mod 256)
        capture.CopyTo(c, 87 - 57)
        Return c
    End Function
End Class

Public Module Program
    ''' <summary>
    ''' RcPanel [--address 127.0.0.1] [--name NAME] [--motherboard N] [--type N] [--password P]
    '''         [--ir SLOT=BYTE,BYTE,...]...   Runs until stdin closes or Ctrl+C.
    ''' </summary>
    Public Sub Main(args As String())
        Dim panel As New PanelServer
        For i As Integer = 0 To args.Length - 2 Step 2
            Dim value As String = args(i + 1)
            Select Case args(i)
                Case "--address" : panel.Address = value : panel.Gateway = value
                Case "--name" : panel.Name = value
                Case "--motherboard" : panel.Motherboard = CByte(value)
                Case "--type" : panel.Type = CByte(value)
                Case "--password" : panel.Password = value
                Case "--ir"
                    Dim parts() As String = value.Split("="c)
                    panel.IRCaptures(CByte(parts(0))) = parts(1).Split(","c).Select(Function(b) Convert.ToByte(b.Trim(), If(b.Trim().StartsWith("0x"), 16, 10))).ToArray()
            End Select
        Next
        panel.Start()
        Console.WriteLine("panel " & panel.Name & " reached at " & panel.Address & ":" & PanelServer.PanelPort)
        While Console.ReadLine() IsNot Nothing
        End While
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
