''' <summary>
''' Each parser of a panel reply, on the stand-in's reply and on the same reply one byte short.
''' </summary>
Public Class ReplyParserTests

    Private Shared ReadOnly panel As New RcPanel.PanelServer With {.Name = "Hall A", .Motherboard = 2, .Type = 1}

    Private Shared Function OneByteShort(reply As Byte()) As Byte()
        Return reply.Take(reply.Length - 1).ToArray()
    End Function

    <Fact>
    Public Sub IdentityReply()
        Dim reply As Byte() = panel.Answer({0, 0, 0, 0, 0, 0, 0})
        Dim detail As Globals.DeviceDetail = RCDevice.GetInstance().CommDataToDeviceDetail(reply)
        Assert.Equal("Hall A", detail.name)
        Assert.Equal("127.0.0.1", detail.ip)
        Assert.Equal("0.1A.2B.3C.4D.5E", detail.mac)
        Assert.Equal(Globals.DeviceTypes.RC84, Globals.GetTypeByDeviceFactorySettings(detail.motherboard, detail.type))
        Assert.Null(RCDevice.GetInstance().CommDataToDeviceDetail(OneByteShort(reply)))
    End Sub

    <Fact>
    Public Sub CommandReply()
        Dim cmd As New Command("Mute", New Byte() {7, 8}) With {.Port = Globals.Ports.RS485, .Delay = 30}
        panel.Answer(cmd.GetCommDataAssign(6, 1, 1))
        Dim request(456) As Byte
        request(3) = 1 : request(4) = 6 : request(55) = 1
        Dim reply As Byte() = panel.Answer(request)
        Dim read As Command = RCDevice.GetInstance().CommDataToCommand(reply)
        Assert.Equal("Mute", read.Description)
        Assert.Equal(Globals.Ports.RS485, read.Port)
        Assert.Equal(30, read.Delay)
        Assert.Equal(New Byte() {7, 8}, read.Bytes)
        Assert.Null(RCDevice.GetInstance().CommDataToCommand(OneByteShort(reply)))
    End Sub

    <Fact>
    Public Sub SerialAndEthernetSettingsReplies()
        panel.Answer({0, 1, 0, 2, 0, 0, 12, 16, 7, CByte(AscW("E"c)), 1, 8, 8, CByte(AscW("N"c)), 1, 8, 8, CByte(AscW("O"c)), 1})
        Dim serialReply As Byte() = panel.Answer({0, 0, 0, 2, 0, 0, 0})
        Dim serial = RCDevice.GetInstance().CommDataToSerialSettings(serialReply)
        Assert.Equal(19200, serial(0).portSerialParameters.BaudRate)
        Assert.Equal(Globals.SerialParities.Even, serial(0).portSerialParameters.Parity)
        Assert.Equal(Globals.SerialParities.Odd, serial(2).portSerialParameters.Parity)
        Assert.Null(RCDevice.GetInstance().CommDataToSerialSettings(OneByteShort(serialReply)))
        panel.Answer({0, 1, 0, 3, 0, 0, 30, 127, 0, 0, 5, 19, 136})
        Dim ethernetReply As Byte() = panel.Answer({0, 0, 0, 3, 0, 0, 0})
        Dim ethernet = RCDevice.GetInstance().CommDataToEthernetSettings(ethernetReply)
        Assert.Equal("127.0.0.5:5000", ethernet(0).portEthernetParameters.ToString())
        Assert.Null(RCDevice.GetInstance().CommDataToEthernetSettings(OneByteShort(ethernetReply)))
    End Sub

    <Fact>
    Public Sub PortMapReply()
        Dim map As New Globals.PortMap("IR_2", "Television") With {.portDefaultDriver = New Globals.DriverTreeNode("Acme\TV\B")}
        Dim write As Byte() = RCDevice.GetInstance().PortMapToCommData(map)
        Assert.Equal("OK PORTMAP", Text.Encoding.ASCII.GetString(panel.Answer(write)))
        Dim reply As Byte() = panel.Answer({0, 0, 0, 13, 0, 0, 0, CByte(Globals.Ports.IR_2)})
        Dim read As Globals.PortMap = RCDevice.GetInstance().CommDataToPortMap(reply)
        Assert.Equal("Television", read.portDescription)
        Assert.Equal("Acme | TV | B", read.portDefaultDriver.ToString())
        Assert.Null(RCDevice.GetInstance().CommDataToPortMap(OneByteShort(reply)))
    End Sub

End Class
