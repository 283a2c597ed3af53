Imports System.Windows.Forms

''' <summary>
''' Configuration > Port Manager..., one row for each port of the device type.
''' </summary>
Public Class PortManagerTests

    Private Shared Function Row(dlg As PortMappingDlg, port As String) As Integer
        Return dlg.tblPorts.GetRow(dlg.tblPorts.Controls.OfType(Of Label)().First(Function(l) l.Text = port))
    End Function

    Private Shared Function Cell(dlg As PortMappingDlg, port As String, column As Integer) As Control
        Return dlg.tblPorts.GetControlFromPosition(column, Row(dlg, port))
    End Function

    Private Shared Sub InPortManager(work As Action(Of PortMappingDlg))
        ReplyWith(Sub(f) work(CType(f, PortMappingDlg)))
        Main().PortMappingsToolStripMenuItem.PerformClick()
    End Sub

    <Fact>
    Public Sub EachKindOfPortIsSetAndKeptThroughASaveAndLoad()
        Dim folder As String = StartProgram()
        Dim file As String = IO.Path.Combine(folder, "ports.cfg")
        Run(Sub()
                Dim v As New Globals.Vendor(New Globals.DriverFile With {.Vendor = "Acme", .Device = "Beamer", .Revision = "A", .SerParams = New Globals.SerialParams With {.BaudRate = 19200}, .Commands = New List(Of Command) From {New Command("Power", New Byte() {1})}})
                Drivers.GetInstance().Vendors.Add(v)
                InPortManager(Sub(dlg)
                                  Type(Cell(dlg, "RS232_1", 1), "Projector")
                                  ReplyWith(Sub(f)
                                                Dim tree As TreeView = CType(f, DriversTreeDlg).treeDrivers
                                                tree.SelectedNode = tree.Nodes(0).Nodes(0).Nodes(0)
                                                f.DialogResult = DialogResult.OK
                                            End Sub)
                                  ClickOn(Cell(dlg, "RS232_1", 3))
                                  ReplyWith(Sub(f)
                                                Dim serial = CType(f, SerialSettingsQueryDlg)
                                                serial.cmbDataBits.SelectedItem = 7
                                                f.DialogResult = DialogResult.OK
                                            End Sub)
                                  ClickOn(Cell(dlg, "RS485", 2))
                                  Assert.Equal("9600,7,N,1", Cell(dlg, "RS485", 2).Text)
                                  Assert.Equal(Drawing.Color.LightCoral, Cell(dlg, "RS485", 2).BackColor)
                                  ReplyWith(Sub(f)
                                                Dim eth = CType(f, EthernetSettingsQueryDlg)
                                                eth.iptxtAddress.IPaddress = "127.0.0.5"
                                                eth.nudPort.Value = 5000
                                                f.DialogResult = DialogResult.OK
                                            End Sub)
                                  ClickOn(Cell(dlg, "ETH_2", 2))
                                  Type(Cell(dlg, "RELAY_1", 1), "Screen up")
                                  dlg.OK_Button.PerformClick()
                              End Sub)
                Dim ports = Main().cmbxPorts.Items.Cast(Of Globals.PortMap)()
                Assert.Equal("Projector", ports.First(Function(p) p.portName = "RS232_1").portDescription)
                Invoke("SaveConfiguration", file)
            End Sub)
        Dim loaded As Configuration = Nothing
        Assert.True(Configuration.Load(loaded, file))
        Dim rs232 = loaded.GetPortMap("RS232_1")
        Assert.Equal("Acme | Beamer | A", rs232.portDefaultDriver.ToString())
        Assert.Equal(19200, rs232.portSerialParameters.BaudRate)
        Assert.Equal(7, loaded.GetPortMap("RS485").portSerialParameters.DataBits)
        Assert.Equal("127.0.0.5:5000", loaded.GetPortMap("ETH_2").portEthernetParameters.ToString())
        Assert.Equal("Screen up", loaded.GetPortMap("RELAY_1").portDescription)
    End Sub

    <Fact>
    Public Sub CancelChangesNothingAndTheXClearsARow()
        StartProgram()
        Run(Sub()
                InPortManager(Sub(dlg)
                                  Type(Cell(dlg, "IR_1", 1), "TV")
                                  dlg.Cancel_Button.PerformClick()
                              End Sub)
                Assert.Equal("IR_1", Main().currentConfig.GetPortMap("IR_1").portDescription)
                Main().currentConfig.GetPortMap("RS232_2").portDefaultDriver = New Globals.DriverTreeNode("Acme\Beamer\A")
                InPortManager(Sub(dlg)
                                  CType(Cell(dlg, "RS232_2", 4), Button).PerformClick()
                                  Assert.Equal("", Cell(dlg, "RS232_2", 3).Text)
                                  dlg.OK_Button.PerformClick()
                              End Sub)
                Assert.Equal("", Main().currentConfig.GetPortMap("RS232_2").portDefaultDriver.ToString())
            End Sub)
    End Sub

    <Fact>
    Public Sub EachDeviceTypeOffersItsOwnPorts()
        Dim names = Function(t As Globals.DeviceTypes) Globals.GetPortNamesSorted().Where(Function(n) Globals.IsDevicePortValid(New Globals.DeviceProperties(t), New Globals.PortMap(n))).ToArray()
        Assert.DoesNotContain("ETH_1", names(Globals.DeviceTypes.RC7B))
        Assert.Contains("RELAY_4", names(Globals.DeviceTypes.RC7B))
        Assert.Contains("IR_4", names(Globals.DeviceTypes.RC84))
        Assert.DoesNotContain("IR_3", names(Globals.DeviceTypes.RC8IR))
        Assert.DoesNotContain("None", names(Globals.DeviceTypes.RC8IR))
    End Sub

    <Fact>
    Public Sub ACommandPickedInTheDriverTreeGivesTheRevisionThatHoldsIt()
        StartProgram()
        Run(Sub()
                Drivers.GetInstance().Vendors.Add(New Globals.Vendor(New Globals.DriverFile With {.Vendor = "Acme", .Device = "Beamer", .Revision = "A", .SerParams = New Globals.SerialParams(), .Commands = New List(Of Command) From {New Command("Power", New Byte() {1})}}))
                Using tree As New DriversTreeDlg()
                    ReplyWith(Sub(f)
                                  tree.chkLatestRevision.Checked = False
                                  tree.treeDrivers.SelectedNode = tree.treeDrivers.Nodes(0).Nodes(0).Nodes(0).Nodes(0).Nodes(0)
                                  tree.OK_Button.PerformClick()
                              End Sub)
                    Assert.Equal(DialogResult.OK, tree.ShowDialog(Nothing, True, DriversTreeDlg.DriverLevels.LEVEL_DEVICE, False, True))
                    Assert.Equal("Acme | Beamer | A", tree.GetSelectedDriver().ToString())
                End Using
            End Sub)
    End Sub

End Class
