' Moves request and reply byte frames between the application and a controller, either over a
' serial port or over UDP, through one shared instance obtained from GetInstance. The Comm*
' request builders assemble small command frames and pass them to CommunicateWithDevice, which
' hands them to CommunicateWithDeviceSync. That method picks serial or UDP from a
' ConnectionDetails argument, or from the shared connection field when the argument is Nothing.
' Each serial exchange opens the port, sends the frame, waits for the reply to arrive and go
' quiet, then closes the port. Each UDP exchange uses a socket created for that call alone.
' Discovery broadcasts a probe and raises DiscoverDeviceFound for every reply until its timeout,
' then raises DiscoverDeviceComplete. The wait loops call Application.DoEvents, so UI events can
' run while a call is blocked.
Option Explicit On

Imports System.IO.Ports
Imports System.Threading
Imports System.Net
Imports System.Net.IPAddress
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.Encoding
Imports Microsoft.VisualBasic.DateAndTime

'NOTE: Socket programming is *NOT* thread safe, and socket object should be nested in the thread.
' this is why these methods here is replicates
Public Class CommSocket

  ''' <summary>
  ''' Shared and writable, so changing it affects every later call. CommunicateWithDeviceSync and
  ''' CommunicateWithDeviceAsync use it instead of the caller's _UDPPort whenever explicit
  ''' connection details are passed. The discovery routines use the literal 2243 instead, so
  ''' changing this field does not move discovery.
  ''' </summary>
  Public Shared UDP_DEFAULT_PORT As Integer = 2243
  'UDP PORT current 2243

#Region "Singleton Implementation"
  ''' <summary>
  ''' Held only around the check-and-create in GetInstance, so two threads asking at once cannot
  ''' each build their own instance.
  ''' </summary>
  Private Shared _mu As Mutex = New Mutex()
  Private Shared _muBuff As Mutex = New Mutex()

  ''' <summary>
  ''' Private, so the only way to get an instance is GetInstance. It starts with an empty
  ''' ConnectionDetails that acts as the default target when callers pass Nothing.
  ''' </summary>
  Private Sub New()
    connection = New ConnectionDetails()
  End Sub

  Private Shared WithEvents _singleton As CommSocket

  ''' <summary>
  ''' The mutex is released in Finally, so an exception thrown by the constructor does not leave it
  ''' held and block every later caller.
  ''' </summary>
  Public Shared Function GetInstance() As CommSocket

    _mu.WaitOne()
    Try
      If _singleton Is Nothing Then
        _singleton = New CommSocket()
      End If
    Finally
      _mu.ReleaseMutex()
    End Try

    Return _singleton

  End Function
#End Region

  ''' <summary>
  ''' Set up by InitUDP and released by CloseUDP. CommunicateWithDeviceUDP does not use it; that
  ''' method opens its own socket on every call.
  ''' </summary>
  Public udpClientSocket As UdpClient
  ''' <summary>
  ''' Default target read by CommunicateWithDeviceSync and CommunicateWithDeviceAsync when no
  ''' details are given. InitUDP writes its address and port.
  ''' </summary>
  Public connection As ConnectionDetails
  ''' <summary>
  ''' Read by SendCOMToDevice on every serial send. CommPingDevice clears it and then sets it again.
  ''' Because it lives on the single shared instance, any other serial send made in between also
  ''' goes out without the header.
  ''' </summary>
  Public sendCOMWithHeader As Boolean = True
  Private gCommType As Integer = 0 ' Serial (COM port)

  Private _serialPort As SerialPort

  ' Returns device count otherwise other negative error code (Negative value indicates errors)
  Public threadDiscoverTimeout As Integer
  ''' <summary>
  ''' Hand-off slots for discovery. UDPDiscoverDevices stores the timeout here,
  ''' UDPDiscoverDevicesSync reads it, and the result code is then written to threadDiscoverRC.
  ''' </summary>
  Public threadDiscoverDevices() As DeviceDetail
  Public threadDiscoverRC As Integer
  ''' <summary>
  ''' True from the start of UDPDiscoverDevicesSync until just before it raises
  ''' DiscoverDeviceComplete.
  ''' </summary>
  Public threadDiscoverProcessing As Boolean

  ' Parameters for Threaded Function
  ' ==================================================================================
  Public th_timeout As Integer
  ''' <summary>
  ''' Filled by UDPDiscoverDevicesThread, which grows the array by one element per reply. That
  ''' routine bounds its listening time with th_timeout, so both must be set before it runs.
  ''' </summary>
  Public th_devices() As DeviceDetail
  Public th_list As ListBox

  ''' <summary>
  ''' Inputs and outputs for CommunicateWithDeviceAsync. A caller sets threadConnectionDetails and
  ''' threadSBuff, runs the method, then reads threadRC and threadRBuff. A Nothing connection means
  ''' the shared connection field is used.
  ''' </summary>
  Private threadConnectionDetails As ConnectionDetails

  Private threadSBuff As Byte()
  Private threadRBuff As Byte()
  Private threadRC As Integer

  ''' <summary>
  ''' If the port object already exists and is open, the method returns without applying the new
  ''' settings, so a different comPort is ignored until CloseCOM runs. The name is built as "COM"
  ''' plus the number, for example 3 becomes "COM3". An open failure is shown in a message box and
  ''' swallowed, so callers must check ValidateCOM to learn whether the port opened.
  ''' </summary>
  Public Sub InitCOM(ByVal comPort As Integer)

    ' ============================================
    ' Init External Functions
    ' ============================================

    If (_serialPort Is Nothing) Then
      _serialPort = New SerialPort()
    ElseIf (_serialPort.IsOpen) Then
      Return
    End If

    Try
      'Board Settings - Data RX (F2), TX (L3) 
      _serialPort.PortName = "COM" & comPort
      _serialPort.BaudRate = 38400
      _serialPort.DataBits = 8
      _serialPort.StopBits = StopBits.One
      _serialPort.Parity = Parity.None
      _serialPort.ReadTimeout = 1000
      _serialPort.WriteTimeout = 1000
      _serialPort.Open()

    Catch ex As Exception
      MsgBox("Error opening COM port #" & comPort, MsgBoxStyle.Critical)
    End Try

  End Sub

  ''' <summary>
  ''' Does nothing if the port was never created or is already closed. The SerialPort object is
  ''' kept, so a later InitCOM reuses it with fresh settings.
  ''' </summary>
  Public Sub CloseCOM()

    ' ============================================
    ' Close External Functions
    ' ============================================

    If _serialPort Is Nothing OrElse Not _serialPort.IsOpen Then Return

    _serialPort.Close()

  End Sub

  'Test connection functions
  Public Function TestCOM(ByVal comPort As Integer) As Boolean
    ' Probes with a separate Rs232 object at 9600 baud, not with _serialPort. The result only says
    ' whether the port can be opened and closed. The port used for exchanges is not touched.
    Dim Serial As Rs232 = New Rs232
    Dim ex As Exception
    With Serial
      .Port = comPort
      .BaudRate = 9600
      .DataBit = 8
      .StopBit = Rs232.DataStopBit.StopBit_1
      .Parity = Rs232.DataParity.Parity_None
      .Timeout = 1000
    End With
    Try
      Serial.Open()
      If Serial.IsOpen Then
        Serial.Close()
        Return True
      Else
        Return False
      End If
    Catch ex
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Guard called first by every serial send and receive method, so they return False instead of
  ''' throwing when the port is missing or closed.
  ''' </summary>
  Public Function ValidateCOM() As Boolean
    If (_serialPort Is Nothing) Then
      Return False
    End If

    Return _serialPort.IsOpen
  End Function

  ''' <summary>
  ''' Both buffers are discarded before writing, so leftover bytes from an earlier exchange cannot
  ''' be read as this reply. Unlike SendWaitCOM, it does not wait for the output to drain.
  ''' </summary>
  Public Function SendCOM(bytes() As Byte) As Boolean

    If Not ValidateCOM() Then Return False
    If bytes Is Nothing Then Return False

    _serialPort.DiscardInBuffer()
    _serialPort.DiscardOutBuffer()
    _serialPort.Write(bytes, 0, bytes.Length)

    Return True

  End Function

  'OBSOLETE
  Public Function SendCOMToDevice_OLD(ByVal sBuffer() As Byte, ByRef rBuffer() As Byte) As Boolean
    ' Handshake in four steps. First it sends a fixed ASCII probe and expects a reply starting
    ' "SEND HEADER". Then it sends "OK" plus a two-byte length and expects "SEND CMD". It then
    ' sends the payload and finally collects the reply into rBuffer. Any step that times out or
    ' gets the wrong prefix ends the call with False.
    If sBuffer Is Nothing Then Return False

    Dim cBuffer() As Byte
    Dim sBufferLen As Integer = sBuffer.Length

    Dim cMsg As String
    cMsg = "xxxx"
    cBuffer = ASCII.GetBytes(cMsg)

    WaitByMilliseconds(100)

    If Not SendWaitCOMWithReply(cBuffer, 1000) Then Return False

    Dim rCMD() As Byte = Nothing
    If Not ReceiveWaitCOM(rCMD, 1000) Then Return False
    If Not ASCII.GetString(rCMD).StartsWith("SEND HEADER") Then Return False

    'Additional validation logic
    cMsg = "OK"

    cBuffer = ASCII.GetBytes(cMsg)
    ' The upper bound works out to cBuffer.Length + 1, so the two-byte "OK" grows to four bytes
    ' and leaves room for the length bytes.
    ReDim Preserve cBuffer(cBuffer.Length + 2 - 1 + 1 - 1)

    ' The length goes out high byte first. For example, 300 becomes 1 and 44.
    cBuffer(cBuffer.Length - 2) = (sBufferLen \ 256) Mod 256
    cBuffer(cBuffer.Length - 1) = sBufferLen Mod 256

    ' SEND BUFFER (HEADER)
    If Not SendWaitCOMWithReply(cBuffer, 1000) Then Return False

    rCMD = Nothing
    If Not ReceiveWaitCOM(rCMD, 1000) Then Return False
    If Not ASCII.GetString(rCMD).StartsWith("SEND CMD") Then Return False

    If Not SendWaitCOMWithReply(sBuffer, 5000) Then Return False

    If Not ReceiveWaitCOM(rBuffer, 1000) Then Return False

    Return True

  End Function

  ''' <summary>
  ''' Returns True only if the frame was sent, at least one reply byte arrived, and ReceiveWaitCOM
  ''' then collected the reply. On failure rBuffer keeps whatever value the caller passed in.
  ''' </summary>
  Public Function SendCOMToDevice(ByVal sBuffer() As Byte, ByRef rBuffer() As Byte) As Boolean

    If sBuffer Is Nothing Then Return False

    Dim sBufferLen As Integer = sBuffer.Length

    Dim fBuff As Byte()
    Dim cBuffer As Byte()

    If sendCOMWithHeader Then
      Dim fHeader As String = "KRAMERRC"
      fBuff = ASCII.GetBytes(fHeader)
      ' Extends the eight ASCII header bytes to 14. Bytes 8 and 9 hold the payload length, high
      ' byte first, and bytes 10 to 13 stay zero. For example, a 457-byte payload gives
      ' Floor(457/256) = 1 and 457 Mod 256 = 201. A payload of 65536 bytes or more pushes the high
      ' byte past 255, and the Byte conversion throws an OverflowException.
      ReDim Preserve fBuff(13)
      fBuff(8) = Math.Floor(sBufferLen / 256)
      fBuff(9) = sBufferLen Mod 256


      ' The frame actually written is the 14-byte header followed by the caller's payload,
      ' unchanged.
      ReDim cBuffer(fBuff.Length + sBuffer.Length - 1)
      Array.Copy(fBuff, 0, cBuffer, 0, fBuff.Length)
      Array.Copy(sBuffer, 0, cBuffer, fBuff.Length, sBuffer.Length)

    Else
      cBuffer = sBuffer
    End If

    ' Both the wait for the first reply byte and the collection of the reply allow up to 8 seconds
    ' each. A slow device can therefore hold the caller for up to about 16 seconds.
    If Not SendWaitCOMWithReply(cBuffer, 8000) Then Return False

    '' Receive Response
    Dim rCMD() As Byte = Nothing
    If Not ReceiveWaitCOM(rCMD, 8000) Then Return False
    rBuffer = rCMD

    Return True

  End Function

  ''' <summary>
  ''' Does not block. It takes only the bytes already queued at the moment of the call, and returns
  ''' False with inputBytes set to Nothing when none are queued.
  ''' </summary>
  Public Function ReceiveCOM(ByRef inputBytes() As Byte) As Boolean

    ' Read number of bytes available in inputBuffer
    ' Parse and move all bytes to inputBuffer
    If Not ValidateCOM() Then Return False

    inputBytes = Nothing

    Dim readBytes As Integer = _serialPort.BytesToRead
    If readBytes > 0 Then
      ReDim inputBytes(readBytes - 1)
      _serialPort.Read(inputBytes, 0, readBytes)
    Else
      Return False
    End If

    Return True

  End Function

  ''' <summary>
  ''' Sends the whole frame once, then waits until at least one reply byte is queued or the
  ''' timeout passes. Reply bytes are left unread in the port buffer for ReceiveWaitCOM to collect.
  ''' </summary>
  Public Function SendWaitCOMWithReply(ByVal outputBytes() As Byte, ByVal timeoutMilliseconds As Long) As Boolean

    Dim readBytes As Integer
    ' The deadline is computed before the send, so time spent draining the output counts against
    ' the same budget as waiting for the reply. Ticks are 100 ns, so milliseconds are multiplied
    ' by 10000; 8000 ms becomes 80,000,000 ticks.
    Dim startTime As Long = DateAndTime.Now.Ticks
    Dim endTime As Long = startTime + (timeoutMilliseconds * 10000)

    If Not SendWaitCOM(outputBytes, timeoutMilliseconds) Then Return False
    Do
      readBytes = _serialPort.BytesToRead
      If readBytes = 0 Then
        Thread.Sleep(1)
        readBytes = _serialPort.BytesToRead
      End If
    Loop While readBytes = 0 And DateAndTime.Now.Ticks < endTime

    If readBytes = 0 Then Return False

    Return True

  End Function

  ''' <summary>
  ''' Any bytes already queued in the input are discarded before writing. Only replies that arrive
  ''' after this point can be seen. SerialPort.Write itself can throw a TimeoutException once the
  ''' port's 1000 ms WriteTimeout passes. Returns False if the driver still holds unsent bytes when
  ''' the deadline passes.
  ''' </summary>
  Public Function SendWaitCOM(ByVal outputBytes() As Byte, ByVal timeoutMilliseconds As Long) As Boolean

    If Not ValidateCOM() Then Return False
    If outputBytes Is Nothing Then Return False

    ' Send
    _serialPort.DiscardInBuffer()
    _serialPort.DiscardOutBuffer()

    ' Wait to Send
    Dim readBytes As Integer
    Dim startTime As Long = DateAndTime.Now.Ticks
    Dim endTime As Long = startTime + (timeoutMilliseconds * 10000)

    _serialPort.Write(outputBytes, 0, outputBytes.Length)
    Do
      Application.DoEvents()
      Thread.Sleep(1)
      readBytes = _serialPort.BytesToWrite
    Loop While readBytes > 0 And DateAndTime.Now.Ticks < endTime

    If readBytes > 0 Then Return False

    Return True

  End Function

  ''' <summary>
  ''' Works in two phases under one deadline. First it waits for any byte at all. Then it keeps
  ''' polling until the queued count has not grown for 100 ms, which is 1,000,000 ticks. For
  ''' example, bytes arriving between 20 ms and 40 ms are read at roughly 140 ms.
  ''' </summary>
  Public Function ReceiveWaitCOM(ByRef inputBytes() As Byte, ByVal timeoutMilliseconds As Long) As Boolean

    If Not ValidateCOM() Then Return False
    inputBytes = Nothing

    ' Wait to receive something

    Dim readBytes As Integer
    Dim readBytesAll As Integer
    Dim currentTime As Long

    Dim startTime As Long = DateAndTime.Now.Ticks
    Dim endTime As Long = startTime + (timeoutMilliseconds * 10000)

    ' lastTimeChange starts at 0, so the second loop runs at least once. On that first pass the
    ' nonzero count exceeds maxBytes, which moves lastChange to the current time.
    Dim lastChange As Long = startTime
    Dim lastTimeChange As Long = 0
    Dim maxBytes As Integer = 0

    Do
      Application.DoEvents()
      Thread.Sleep(1)
      currentTime = DateAndTime.Now.Ticks
      readBytes = _serialPort.BytesToRead
    Loop While readBytes = 0 And currentTime < endTime

    ' Returns False, with inputBytes left as Nothing, when nothing arrived before the deadline.
    If readBytes = 0 And currentTime >= endTime Then Return False

    ' Wait to stop receiving
    Do While (lastTimeChange < 1000000 And (currentTime < endTime)) 'If not change 100ms or timeout then exit loop

      Application.DoEvents()
      Thread.Sleep(1)
      currentTime = DateAndTime.Now.Ticks
      readBytes = _serialPort.BytesToRead

      If readBytes > maxBytes Then
        lastChange = currentTime
        maxBytes = readBytes
      End If

      lastTimeChange = currentTime - lastChange

    Loop


    ' Reads exactly the largest count seen while polling. A byte that lands after the last poll
    ' stays queued until the next send discards the input buffer.
    readBytesAll = maxBytes

    ' If received something then store it to inputBuffer
    If readBytesAll > 0 Then
      ReDim inputBytes(readBytesAll - 1)
      _serialPort.Read(inputBytes, 0, readBytesAll)
    Else
      Return False
    End If

    Return True

  End Function

  ''' <summary>
  ''' Never returns early: it always waits the full time, then takes whatever has been queued.
  ''' Useful when the reply length or its timing cannot be detected.
  ''' </summary>
  Public Function ReceiveForceWaitCOM(ByRef inputBytes() As Byte, ByVal milliseconds As Long) As Boolean

    If Not ValidateCOM() Then Return False
    inputBytes = Nothing

    Dim readBytes As Integer
    Dim currentTime As Double = Now.Ticks
    Dim endTime As Double = currentTime + milliseconds * 10000

    While Now.Ticks < endTime
      Application.DoEvents()
      Thread.Sleep(1)
    End While

    ' If received something then store it to inputBuffer
    readBytes = _serialPort.BytesToRead
    If readBytes > 0 Then
      ReDim inputBytes(readBytes - 1)
      _serialPort.Read(inputBytes, 0, readBytes)
    Else
      Return False
    End If

    Return True

  End Function

  ''' <summary>
  ''' Waits by polling the clock in 1 ms sleeps while pumping UI messages. Handlers that run during
  ''' the wait can call into this class again.
  ''' </summary>
  Public Sub WaitByMilliseconds(ByVal milliseconds As Long)

    Dim delayTime As Double = Now.Ticks + (milliseconds * 10000)
    While Now.Ticks < delayTime
      Application.DoEvents()
      Thread.Sleep(1)
    End While

  End Sub

  ''' <summary>
  ''' IPAddress.Parse rejects a malformed string with a FormatException before any field changes,
  ''' and normalises the text that gets stored. The previous client is closed before a new one
  ''' replaces it. Connect on UDP only fixes the default remote endpoint; nothing is sent.
  ''' </summary>
  Public Sub InitUDP(ByVal IPStr As String, ByVal DevicePort As Integer)

    ' ============================================
    ' Init External Functions
    ' ============================================
    connection._IPAddress = Parse(IPStr).ToString
    connection._UDPPort = DevicePort
    If udpClientSocket IsNot Nothing Then udpClientSocket.Close()
    udpClientSocket = New UdpClient()
    udpClientSocket.Connect(New IPEndPoint(Parse(connection._IPAddress), connection._UDPPort))

  End Sub

  ''' <summary>
  ''' Must follow InitUDP. If udpClientSocket is Nothing, this throws a NullReferenceException.
  ''' </summary>
  Public Sub CloseUDP()
    udpClientSocket.Close()

  End Sub

  ''' <summary>
  ''' Returns the number of bytes received on success. It returns -1 if the send reported zero
  ''' bytes, -2 for any exception (including a bad address string), and -3 if no reply arrived
  ''' within 12 seconds. Only the first queued datagram is returned; any later replies are dropped
  ''' when the socket closes.
  ''' </summary>
  Public Function CommunicateWithDeviceUDP(ByVal pIPAddress As String, ByVal pPort As Integer, ByVal sBuff() As Byte, ByRef rBuff() As Byte) As Integer

    ' ============================================
    ' Init External Functions
    ' ============================================
    Dim serverSocket As Socket = Nothing
    Dim udpResult As Integer = -1
    Dim ti As DateTime

    Try

      serverSocket = New Socket(System.Net.Sockets.AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)

      ' Win32Exception (as time out exception) will raise 
      serverSocket.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReceiveTimeout, 12000) 'uses the same timeout
      serverSocket.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.SendTimeout, 12000)

      Dim ipepAddress As IPEndPoint = New IPEndPoint(Parse(pIPAddress), pPort)

      ' ============================================
      ' Send UDP Broadcast Probe to finds all devices Connected
      ' ============================================

      If pIPAddress = "255.255.255.255" Then
        ' The broadcast option is enabled only for the literal limited-broadcast address. All
        ' other addresses are sent without it.
        serverSocket.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.Broadcast, True)
      End If

      ' Initiate Broadcast Discovery Process
      udpResult = serverSocket.SendTo(sBuff, 0, sBuff.Length, SocketFlags.None, ipepAddress)

      If udpResult > 0 Then

        ' Receive UDP Broadcast Response Probe
        ' ============================================
        ti = DateAndTime.Now
        Dim timeout As DateTime = ti.AddMilliseconds(12000)
        Dim maxPacketCount As Integer = 0

        ' Polls Available instead of blocking in ReceiveFrom, so the 12000 ms socket receive
        ' timeout is not what ends this wait. UI messages keep being pumped meanwhile.
        While serverSocket.Available = 0 AndAlso Now < timeout
          Application.DoEvents()
          Thread.Sleep(1)
        End While

        If serverSocket.Available = 0 Then
          Return -3
        Else
          ReDim rBuff(serverSocket.Available - 1)
          ' ReceiveFrom overwrites ipepAddress with the sender's endpoint. The buffer is sized to
          ' what was queued when it was polled, then cut to the one datagram received.
          udpResult = serverSocket.ReceiveFrom(rBuff, 0, rBuff.Length, SocketFlags.None, ipepAddress)
          ReDim Preserve rBuff(udpResult - 1)
          serverSocket.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.Broadcast, False)
        End If
      Else
        Return -1
      End If

    Catch ex As Exception
      Return -2
    Finally
      'Must be always executed even if exception is raised
      If (Not serverSocket Is Nothing) Then

        ' Runs on every exit path, including the early Return -3 and Return -1, so each call's
        ' socket is always released.
        serverSocket.Close()

      End If
    End Try

    Return udpResult

  End Function

#Region "Discover Function"

  ' ==================================================================================
  ' Discover Event Handler (Subscribers)
  ' ==================================================================================
  Public Event DiscoverDeviceFound(ByVal device As DeviceDetail)
  Public Event DiscoverDeviceComplete()

  ' ==================================================================================
  ' Implementation
  ' ==================================================================================
  Public Function UDPDiscoverDevices(ByVal timeout As Integer, ByRef p_devices() As DeviceDetail) As Integer

    ' *****************************************************************************
    ' Change subroutine to function
    ' Add timeout as a parameter
    ' Returns device count otherwise negative error code (Negative value indicates errors)
    ' *****************************************************************************

    ' **********************************************
    ' Added to support passing over parameters to unbounded thread
    ' **********************************************
    threadDiscoverTimeout = timeout
    ' Devices are delivered through the DiscoverDeviceFound event. The value returned is the reply
    ' count, or -1 if the probe send reported zero bytes, or -2 on an exception.
    threadDiscoverDevices = p_devices

    ' Runs on the caller's thread, so this call does not return until the full timeout has passed.
    UDPDiscoverDevicesSync()

    Return threadDiscoverRC

  End Function


  Public Sub UDPDiscoverDevicesAsync(ByVal timeout As Integer)

  End Sub

  Public Sub UDPDiscoverDevicesSync()
    threadDiscoverProcessing = True

    Dim serverSocket As Socket = Nothing
    Dim udpResult As Integer = 0
    Dim ti As DateTime
    Dim serverEndpoint As IPEndPoint
    Dim recvBuff() As Byte
    Dim recvLen As Integer = 0

    Dim DEBUG_Mode As Boolean = False

    ' The seven-byte zero probe is the same frame that CommIdentifyDevice sends to a single
    ' device.
    Dim sendBuff() As Byte = {0, 0, 0, 0, 0, 0, 0}

    Try

      serverSocket = New Socket(System.Net.Sockets.AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
      serverSocket.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReceiveTimeout, 10000)
      serverSocket.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.SendTimeout, 10000)

      ' ============================================
      ' Send UDP Broadcast Probe to finds all devices Connected
      ' ============================================
      serverSocket.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.Broadcast, True)

      ' The target address comes from Settings and is parsed on every run. A malformed address
      ' throws, which ends discovery with -2.
      serverEndpoint = New IPEndPoint(Parse(Settings.GetInstance().discoverAddress), 2243)

      udpResult = serverSocket.SendTo(sendBuff, 0, sendBuff.Length, SocketFlags.None, serverEndpoint)

      If udpResult > 0 Then

        ' Receive UDP Broadcast Response Probe
        ' ============================================
        ti = DateAndTime.Now
        Dim timeout As DateTime = ti.AddMilliseconds(threadDiscoverTimeout)

        ' Keeps listening for the whole timeout even after replies arrive. The loop polls without
        ' sleeping or pumping messages.
        Do While DateAndTime.Now < timeout

          If serverSocket.Available > 0 Then

            ' Handles one datagram per pass. ReceiveFrom overwrites serverEndpoint with the
            ' sender's address. A device that answers twice is reported twice and counted twice.
            ReDim recvBuff(serverSocket.Available - 1)
            udpResult = serverSocket.ReceiveFrom(recvBuff, 0, recvBuff.Length, SocketFlags.None, serverEndpoint)
            ReDim Preserve recvBuff(udpResult - 1)

            ' Event handlers run synchronously inside the listening loop, so the time they take
            ' comes out of the discovery window.
            RaiseEvent DiscoverDeviceFound(RCDevice.GetInstance().CommDataToDeviceDetail(recvBuff))

            recvLen += 1

          End If

          'Generate a Bogus Device
          If DEBUG_Mode And ((Now.Ticks Mod 127) = 0) Then

            Dim seed As Integer = CInt(Now.Ticks Mod 2147483647)
            Static rnd As New Random(seed)

            Dim device As New DeviceDetail
            device.ip = "192.168." & rnd.Next(255) & "." & rnd.Next(255)
            device.name = "Debug Device #" & rnd.Next(1000)
            device.motherboard = 1
            device.type = 7
            device.firmwareVersion = 0

            RaiseEvent DiscoverDeviceFound(device)
            recvLen += 1

          End If

        Loop

        ' The count returned includes every reply reported, debug devices included.
        udpResult = recvLen
      Else
        udpResult = -1
      End If

    Catch ex As Exception
      Console.WriteLine(ex.ToString)
      udpResult = -2
    Finally
      'Must be always executed even if exception is raised
      If Not IsNothing(serverSocket) Then
        serverSocket.Close()
      End If
    End Try

    ' The result code is stored and the processing flag cleared before DiscoverDeviceComplete is
    ' raised, so completion handlers can read both.
    threadDiscoverRC = udpResult
    threadDiscoverProcessing = False

    RaiseEvent DiscoverDeviceComplete()

  End Sub
#End Region

#Region "Discover Function (outdated) Bad Design"

  Public Event GotIP(address As String)

  Public Sub UDPDiscoverDevicesThread()

    ' Same probe-and-listen sequence as UDPDiscoverDevicesSync. Here the replies go into
    ' th_devices, and the window is bounded by th_timeout.
    Dim serverSocket As Socket = Nothing
    Dim udpResult As Integer
    Dim ti As DateTime
    Dim serverEndpoint As IPEndPoint
    Dim recvBuff() As Byte
    Dim index As Integer = 0

    Dim sendBuff() As Byte = {0, 0, 0, 0, 0, 0, 0}

    Try

      serverSocket = New Socket(System.Net.Sockets.AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
      serverSocket.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReceiveTimeout, 10000)
      serverSocket.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.SendTimeout, 10000)

      ' ************************************************
      ' Send UDP Broadcast Probe to finds all devices Connected
      ' ************************************************
      serverSocket.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.Broadcast, True)

      serverEndpoint = New IPEndPoint(Parse(Settings.GetInstance().discoverAddress), 2243)

      ' Initiate Broadcast Discovery Process
      udpResult = serverSocket.SendTo(sendBuff, 0, sendBuff.Length, SocketFlags.None, serverEndpoint)

      If udpResult > 0 Then

        ' Receive UDP Broadcast Response Probe
        ' ============================================
        ti = DateAndTime.Now
        Dim timeout As DateTime = ti.AddMilliseconds(th_timeout)

        Do While DateAndTime.Now < timeout

          If serverSocket.Available > 0 Then

            ReDim recvBuff(serverSocket.Available - 1)
            udpResult = serverSocket.ReceiveFrom(recvBuff, 0, recvBuff.Length, SocketFlags.None, serverEndpoint)
            ReDim Preserve recvBuff(udpResult - 1)

            ' ReDim Preserve sizes the array to exactly index + 1. An array passed in with, say, 5
            ' elements shrinks to 1 on the first reply. With no replies, th_devices is left
            ' untouched.
            ReDim Preserve th_devices(index)
            th_devices(index) = RCDevice.GetInstance().CommDataToDeviceDetail(recvBuff)

            index += 1

          End If

        Loop

        udpResult = index
      Else
        udpResult = -1
      End If

    Catch ex As Exception
      Console.WriteLine(ex.ToString)
      udpResult = -2
    Finally
      'Must be always executed even if exception is raised
      If Not IsNothing(serverSocket) Then
        serverSocket.Close()
      End If
    End Try

    ' Operation completed we kill the thread
    Thread.CurrentThread.Abort()

  End Sub
#End Region

  ' ==================================================================================
  ' Device identification and connection details
  ' ==================================================================================

  Public Function CommIdentifyDevice(ByRef pConnectionDetails As ConnectionDetails) As Byte()

    ' Sends the seven-byte zero frame. Returns the raw reply, or Nothing when the exchange reports
    ' a negative code.
    Dim sBuff() As Byte = {0, 0, 0, 0, 0, 0, 0}
    Dim rBuff() As Byte = Nothing

    Dim coderesult As Integer = CommunicateWithDevice(pConnectionDetails, sBuff, rBuff)

    If (coderesult < 0) Then Return Nothing
    Return rBuff

  End Function
  ''' <summary>
  ''' For serial, sends a fixed 14-byte frame with automatic header framing switched off, and
  ''' succeeds only if the reply starts with the expected ASCII text. For UDP, any reply to the
  ''' identify frame counts as success. Nothing, or any other method, returns False.
  ''' </summary>
  Public Function CommPingDevice(ByRef pConnectionDetails As ConnectionDetails) As Boolean

    If pConnectionDetails Is Nothing Then Return False

    If pConnectionDetails._CommunicationMethod = CommunicationMethods.Serial_COM Then

      Dim sBuff() As Byte = {&H4B, &H52, &H41, &H4D, &H45, &H52, &H52, &H43, 0, 0, 0, 0, 0, 0}
      Dim rBuff() As Byte = Nothing

      sendCOMWithHeader = False
      Dim coderesult As Integer = CommunicateWithDevice(pConnectionDetails, sBuff, rBuff)
      sendCOMWithHeader = True

      If coderesult < 0 Then Return False
      If rBuff Is Nothing Then Return False

      If ASCII.GetString(rBuff).StartsWith("KRAMERRCOK") Then Return True
      Return False

    ElseIf pConnectionDetails._CommunicationMethod = CommunicationMethods.Ethernet_UDP Then

      Dim GotPing As Boolean
      Dim rBuff As Byte()

      rBuff = CommIdentifyDevice(pConnectionDetails)
      GotPing = Not (rBuff Is Nothing)

      Return GotPing

    End If

    Return False

  End Function

  'Description:   Notifies the communication layer that an action has been performed on the controller
  '               and sends the button index of the request
  'Args:          It requires the button index
  'Returns:       The result code of the communication with the device
  Public Function CommTestButton(ByRef pConnectionDetails As ConnectionDetails, ByVal buttonIndex As Integer) As Integer

    ' In the frames sent by CommTestButton, CommSetButtonHeader and CommSetDeviceFlags, byte 1 is
    ' 1; in the request frames it is 0. Byte 3 differs for each method. CByte throws an
    ' OverflowException for an index outside 0 to 255, before any I/O happens.
    Dim sBuff() As Byte = {0, 1, 0, 4, CByte(buttonIndex), 0, 0}
    Dim rBuff() As Byte = Nothing

    Dim coderesult As Integer = CommunicateWithDevice(pConnectionDetails, sBuff, rBuff)

    Return coderesult

  End Function

  'Description:   Requests LEDs status to the controller via communication layer and returns a string 
  'Args:          None
  'Returns:       LEDs status array
  Public Function CommGetLedsStatus(ByRef pConnectionDetails As ConnectionDetails) As Byte()

    Dim sBuff() As Byte = {0, 0, 0, 7, 0, 0, 0}
    Dim rBuff() As Byte = Nothing
    Dim rBytes As Integer = CommunicateWithDevice(pConnectionDetails, sBuff, rBuff)

    Dim ledsStatus() As Byte = Nothing

    ' A failed exchange, or a reply shorter than 40 bytes (8 lead bytes plus 32 status bytes),
    ' leaves the result as Nothing.
    If rBytes < 0 OrElse rBuff Is Nothing OrElse rBuff.Length < (8 + 32) Then
    Else

      ' Byte 7 holds the LED count and the statuses start at byte 8. For example, a count of 5
      ' copies bytes 8 to 12. A count of 0, or one above 32 that is reset to 0, gives an empty
      ' array rather than Nothing.
      Dim numLEDs As Byte = rBuff(7)
      If numLEDs > 32 Then numLEDs = 0

      ReDim ledsStatus(numLEDs - 1)

      For index = 0 To numLEDs - 1
        ledsStatus(index) = rBuff(8 + index)
      Next

    End If

    Return ledsStatus

  End Function

  'Description:   Requests a button label by the static table of Buttons
  'Args:          It requires the button index
  'Returns:       The button array
  Public Function CommGetButtonLabel(ByRef pConnectionDetails As ConnectionDetails, ByVal buttonIndex As Integer) As String

    Dim sBuff() As Byte = {0, 0, 0, 1, CByte(buttonIndex), 0, 1, 0}
    Dim rBuff() As Byte = Nothing
    Dim rBytes As Integer = CommunicateWithDevice(pConnectionDetails, sBuff, rBuff)

    ' Returns an empty string only for a negative code. Otherwise the reply is handed to
    ' CommDataButtonLabel to parse.
    If rBytes < 0 Then Return String.Empty
    Return RCDevice.GetInstance().CommDataButtonLabel(rBuff)

  End Function

  Public Function CommGetPortMap(ByRef pConnectionDetails As ConnectionDetails, ByVal portIndex As Integer) As Byte()

    ' Unlike the button requests, the port index goes in byte 7 and byte 4 stays zero.
    Dim sBuff() As Byte = {0, 0, 0, 13, 0, 0, 0, CByte(portIndex)}
    Dim rBuff() As Byte = Nothing
    Dim rBytes As Integer = CommunicateWithDevice(pConnectionDetails, sBuff, rBuff)

    If rBytes < 0 Then Return Nothing
    Return rBuff

  End Function

  ''' <summary>
  ''' The caller supplies the complete frame. Returns 1 on success, -1 if the reply lacks the
  ''' expected prefix, -2 if there is no reply, and -3 on a transport failure. The serial and
  ''' Ethernet setters below use the same codes.
  ''' </summary>
  Public Function CommSetPortMap(ByRef pConnectionDetails As ConnectionDetails, ByRef sBuff() As Byte) As Integer

    Dim rBuff() As Byte = Nothing
    Dim coderesult As Integer = CommunicateWithDevice(pConnectionDetails, sBuff, rBuff)
    If coderesult < 0 Then Return -3
    If rBuff Is Nothing Then Return -2
    If Not ASCII.GetString(rBuff).StartsWith("OK PORTMAP") Then Return -1

    Return 1

  End Function

  Public Function CommGetSerialSettings(ByRef pConnectionDetails As ConnectionDetails) As Byte()

    Dim sBuff() As Byte = {0, 0, 0, 2, 0, 0, 0}
    Dim rBuff() As Byte = Nothing
    Dim rBytes As Integer = CommunicateWithDevice(pConnectionDetails, sBuff, rBuff)

    If rBytes < 0 Then Return Nothing
    Return rBuff

  End Function

  ''' <summary>
  ''' Same result codes as CommSetPortMap. Success requires a reply starting "OK SRL".
  ''' </summary>
  Public Function CommSetSerialSettings(ByRef pConnectionDetails As ConnectionDetails, ByRef sBuff() As Byte) As Integer

    Dim rBuff() As Byte = Nothing
    Dim coderesult As Integer = CommunicateWithDevice(pConnectionDetails, sBuff, rBuff)
    If coderesult < 0 Then Return -3
    If rBuff Is Nothing Then Return -2
    If Not ASCII.GetString(rBuff).StartsWith("OK SRL") Then Return -1

    Return 1

  End Function

  Public Function CommGetEthernetSettings(ByRef pConnectionDetails As ConnectionDetails) As Byte()

    Dim sBuff() As Byte = {0, 0, 0, 3, 0, 0, 0}
    Dim rBuff() As Byte = Nothing
    Dim rBytes As Integer = CommunicateWithDevice(pConnectionDetails, sBuff, rBuff)

    If rBytes < 0 Then Return Nothing
    Return rBuff

  End Function

  ''' <summary>
  ''' Same result codes as CommSetPortMap. Success requires a reply starting "OK RMT".
  ''' </summary>
  Public Function CommSetEthernetSettings(ByRef pConnectionDetails As ConnectionDetails, ByRef sBuff() As Byte) As Integer

    Dim rBuff() As Byte = Nothing
    Dim coderesult As Integer = CommunicateWithDevice(pConnectionDetails, sBuff, rBuff)
    If coderesult < 0 Then Return -3
    If rBuff Is Nothing Then Return -2
    If Not ASCII.GetString(rBuff).StartsWith("OK RMT") Then Return -1

    Return 1

  End Function

  ''' <summary>
  ''' Shorthand for a plain button: the macro type is BUTTON, so bytes 41 to 43 of the frame stay
  ''' zero.
  ''' </summary>
  Public Function CommSetButtonHeader(ByRef pConnectionDetails As ConnectionDetails, ByVal buttonIndex As Integer, ByVal description As String, ByVal mode As Byte, ByVal macrosCount As Byte) As Boolean

    Return CommSetButtonHeader(pConnectionDetails, buttonIndex, description, mode, macrosCount, MacroTypes.BUTTON, 0, DigitalEvents.HIGH_TO_LOW, 0)
  End Function
  Public Function CommSetButtonHeader(ByRef pConnectionDetails As ConnectionDetails, ByVal buttonIndex As Integer, ByVal description As String, ByVal mode As Byte, ByVal macrosCount As Byte, _
                                      ByVal macroType As MacroTypes, _
                                      ByVal inactivityThreshold As Integer, _
                                      ByVal digitalEvent As DigitalEvents, ByVal digitalTimeout As Integer) As Boolean

    Dim coderesult As Integer
    Dim rBuff() As Byte = Nothing
    ' The frame is 457 bytes. Bytes 0 to 3 carry command 11. Byte 4 holds the button index and
    ' bytes 5 and 6 hold the constant 450 as 1 and 194. Byte 7 is the mode, bytes 8 to 39 the
    ' description, byte 40 the macro count and bytes 41 to 43 the type-specific fields. The rest
    ' stays zero.
    Dim sBuff(456) As Byte
    Dim discardLen As Integer

    sBuff(0) = 0
    sBuff(1) = 1
    sBuff(2) = 0
    sBuff(3) = 11

    ' Converting to Byte throws an OverflowException when buttonIndex is outside 0 to 255.
    sBuff(4) = buttonIndex

    discardLen = 450

    sBuff(5) = Math.Floor(discardLen / 256)
    sBuff(6) = discardLen Mod 256
    sBuff(7) = mode

    If description Is Nothing Then
      description = ""
    End If

    ' The description is truncated to 32 bytes and zero-padded. ASCII encoding replaces characters
    ' outside ASCII with "?".
    For index = 0 To 31
      If index < description.Length Then
        sBuff(8 + index) = ASCII.GetBytes(description)(index)
      Else
        sBuff(8 + index) = 0
      End If
    Next

    sBuff(40) = macrosCount

    If (macroType = MacroTypes.INACTIVITY) Then

      ' The threshold is written high byte first; for example, 300 becomes 1 and 44. Values above
      ' 65535 overflow the Byte conversion and throw.
      sBuff(41) = Math.Floor(inactivityThreshold / 256)
      sBuff(42) = inactivityThreshold Mod 256

    ElseIf (macroType = MacroTypes.DIGITAL_IN) Then

      ' For digital input, byte 41 holds the event and bytes 42 and 43 hold the timeout, high byte
      ' first.
      sBuff(41) = digitalEvent

      ' digitalTimeout is a parameters variable from 0 to +65K
      sBuff(42) = Math.Floor(digitalTimeout / 256)
      sBuff(43) = digitalTimeout Mod 256

    End If

    coderesult = CommunicateWithDevice(pConnectionDetails, sBuff, rBuff)

    ' Success needs a positive transport code and a reply starting "OK BTN HDR". A serial exchange
    ' that returns 0 bytes counts as failure.
    If (coderesult > 0) AndAlso Not rBuff Is Nothing AndAlso rBuff.Length > 0 AndAlso ASCII.GetString(rBuff).StartsWith("OK BTN HDR") Then Return True

    Return False

  End Function

  Public Function CommGetDeviceFlags(ByRef pConnectionDetails As ConnectionDetails, ByRef flagLock As Boolean, ByRef flagIrLearning As Boolean, ByRef flagMacroOverride As Boolean) As Boolean

    Dim sBuff() As Byte = {0, 0, 0, 8, 0, 0, 1}
    Dim rBuff() As Byte = Nothing

    ' The transport code is ignored. Success is judged only by the reply buffer holding at least 9
    ' bytes.
    CommunicateWithDevice(pConnectionDetails, sBuff, rBuff)

    If rBuff Is Nothing Then Return False
    If rBuff.Length < (7 + 2) Then Return False

    ' Any nonzero byte 7 means locked. Bit 0 of byte 8 is IR learning and bit 1 is macro override.
    flagLock = Not (rBuff(7) = 0)
    flagIrLearning = (rBuff(8) And (1)) <> 0
    flagMacroOverride = (rBuff(8) And (2)) <> 0

    Return True

  End Function

  Public Function CommSetDeviceFlags(ByRef pConnectionDetails As ConnectionDetails, ByVal flagLock As Byte, ByVal flagIrLearning As Byte, ByVal flagMacroOverride As Byte) As Boolean

    Dim sBuff() As Byte
    Dim rBuff() As Byte = Nothing

    Dim result As String

    'Lock can be: 0 , 1 or 255
    If flagLock <> 0 And flagLock <> 1 Then
      flagLock = 255
    End If

    If flagIrLearning <> 0 And flagIrLearning <> 1 Then
      flagIrLearning = 1
    End If

    If flagMacroOverride <> 0 And flagMacroOverride <> 1 Then
      flagMacroOverride = 1
    End If

    ' Packs the two flags into one byte. For example, IR learning 1 and override 1 give 1 Or 2 =
    ' 3.
    Dim rcFlags As Byte = flagIrLearning Or (flagMacroOverride * 2)

    ' The bound works out to 8, so the frame holds nine bytes: command 8 in byte 3, the lock in
    ' byte 7 and the packed flags in byte 8.
    ReDim sBuff(6 + 2 + 1 - 1)
    sBuff(0) = 0
    sBuff(1) = 1
    sBuff(2) = 0
    sBuff(3) = 8
    sBuff(4) = 0
    sBuff(5) = 0
    sBuff(6) = 2
    sBuff(7) = flagLock
    sBuff(8) = rcFlags

    ' The transport code is ignored. Success requires a reply starting "OK DEVICE FLAGS".
    CommunicateWithDevice(pConnectionDetails, sBuff, rBuff)
    If rBuff Is Nothing Then Return False

    result = ASCII.GetString(rBuff)
    If Not result.StartsWith("OK DEVICE FLAGS") Then Return False

    Return True

  End Function

  Public Function CommRunCommand(ByRef pConnectionDetails As ConnectionDetails, ByVal cmd As Command) As Boolean

    Dim coderesult As Integer
    Dim rBuff() As Byte = Nothing
    Dim sBuff(456) As Byte

    ' The 457-byte array declared above is replaced by the frame the Command builds. Only byte 3
    ' is then overwritten, with 12, so that frame must be at least four bytes long.
    sBuff = cmd.GetCommDataAssign(0, 0, 0)
    sBuff(3) = 12

    coderesult = CommunicateWithDevice(pConnectionDetails, sBuff, rBuff)

    If (coderesult > 0) AndAlso Not rBuff Is Nothing AndAlso rBuff.Length > 0 AndAlso ASCII.GetString(rBuff).StartsWith("OK RUN COMMAND") Then Return True

    Return False

  End Function


#Region "New Communication Functions (Refactoring Work in Progress)"


  ''' <summary>
  ''' Always closes the port in Finally, so each call opens and closes it once. Returns the reply
  ''' length, 0 for success with no buffer, -1 for a failed exchange and -2 for an exception. If
  ''' InitCOM could not open the port, it shows a message and then SendCOMToDevice fails, giving -1.
  ''' </summary>
  Public Shared Function CommunicateWithDeviceCOM(ByVal comPort As Integer, ByVal sBuff() As Byte, ByRef rBuff() As Byte) As Integer

    Dim comResult As Integer = -1
    Dim procResult As Boolean

    Try

      GetInstance().InitCOM(comPort)
      procResult = GetInstance().SendCOMToDevice(sBuff, rBuff)

      If procResult Then
        If rBuff Is Nothing Then
          comResult = 0
        Else
          comResult = rBuff.Length
        End If
      Else
        comResult = -1
      End If

    Catch ex As Exception
      comResult = -2
    Finally
      GetInstance().CloseCOM()
    End Try

    Return comResult

  End Function

  ''' <summary>
  ''' Passing Nothing makes CommunicateWithDeviceSync use the shared connection field.
  ''' </summary>
  Public Function CommunicateWithConnectedDevice(ByVal sBuff() As Byte, ByRef rBuff() As Byte) As Integer

    '' ================================================
    '' Communicates with the current connection device
    '' ================================================

    'Use this function as a passthrough

    Return CommunicateWithDevice(Nothing, sBuff, rBuff)

  End Function

  Public Function CommunicateWithDevice(ByRef pConnectionDetails As ConnectionDetails, ByVal sBuff() As Byte, ByRef rBuff() As Byte) As Integer

    ' maybe not needed in the future
    ' for now will be used as a valve for debug

    Return CommunicateWithDeviceSync(pConnectionDetails, sBuff, rBuff)

  End Function

  ''' <summary>
  ''' frmMain.Update repaints the form before the call blocks. With explicit details, the UDP port
  ''' is forced to UDP_DEFAULT_PORT. With Nothing, the stored connection's _UDPPort set by InitUDP
  ''' is used. Any method other than UDP or serial returns -1.
  ''' </summary>
  Public Function CommunicateWithDeviceSync(ByRef pConnectionDetails As ConnectionDetails, ByVal sBuff() As Byte, ByRef rBuff() As Byte) As Integer

    ' ****************************************************************************
    ' This should be the ONLY communication function!!!!
    ' ****************************************************************************

    ' ============================================
    ' Init External Functions
    ' ============================================
    frmMain.Update()

    Dim oCommMethod As CommunicationMethods
    Dim ipAddr As String
    Dim udpPort As Integer
    Dim comPort As Integer

    If pConnectionDetails Is Nothing Then
      oCommMethod = connection._CommunicationMethod
      ipAddr = connection._IPAddress
      udpPort = connection._UDPPort
      comPort = connection._ComPort
    Else
      oCommMethod = pConnectionDetails._CommunicationMethod
      ipAddr = pConnectionDetails._IPAddress
      udpPort = UDP_DEFAULT_PORT 'pConnectionDetails._UDPPort
      comPort = pConnectionDetails._ComPort
    End If

    ' ------------------------------------
    ' UDP 
    ' ------------------------------------
    If oCommMethod = CommunicationMethods.Ethernet_UDP Then

      Return CommunicateWithDeviceUDP(ipAddr, udpPort, sBuff, rBuff)

    ElseIf oCommMethod = CommunicationMethods.Serial_COM Then

      Return CommunicateWithDeviceCOM(comPort, sBuff, rBuff)

    Else

      Return -1

    End If

  End Function

  ''' <summary>
  ''' Dispatches the same way as CommunicateWithDeviceSync, but takes its inputs from the thread
  ''' fields and stores the result code and reply there instead of returning them.
  ''' </summary>
  Public Sub CommunicateWithDeviceAsync()

    ' ============================================
    ' Init External Functions
    ' ============================================
    frmMain.Update()

    Dim oCommMethod As CommunicationMethods
    Dim ipAddr As String
    Dim udpPort As Integer
    Dim comPort As Integer

    If threadConnectionDetails Is Nothing Then
      oCommMethod = connection._CommunicationMethod
      ipAddr = connection._IPAddress
      udpPort = connection._UDPPort
      comPort = connection._ComPort
    Else
      oCommMethod = threadConnectionDetails._CommunicationMethod
      ipAddr = threadConnectionDetails._IPAddress
      udpPort = UDP_DEFAULT_PORT 'pConnectionDetails._UDPPort
      comPort = threadConnectionDetails._ComPort
    End If

    ' ------------------------------------
    ' UDP 
    ' ------------------------------------
    If oCommMethod = CommunicationMethods.Ethernet_UDP Then

      threadRC = CommunicateWithDeviceUDP(ipAddr, udpPort, threadSBuff, threadRBuff)

    ElseIf oCommMethod = CommunicationMethods.Serial_COM Then

      threadRC = CommunicateWithDeviceCOM(comPort, threadSBuff, threadRBuff)


    Else

      threadRC = -1

    End If

  End Sub

#End Region

End Class
