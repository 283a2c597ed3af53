Imports System.Windows.Forms

''' <summary>
''' The Device menu against the stand-in panel on loopback.
''' </summary>
Public Class DeviceTests

    <Fact>
    Public Sub DiscoverListsThePanelAndOkConnectsWithItsType()
        StartProgram()
        WithPanel(Sub(panel)
                      Run(Sub()
                              ReplyWhen(Function(f) CType(f, SelectDeviceDlg).lstDevices.Items.Count > 0,
                                        Sub(f)
                                            Dim dlg = CType(f, SelectDeviceDlg)
                                            Assert.Equal("RC-84", dlg.txtDeviceType.Text)
                                            Assert.Equal("1.2", dlg.txtDeviceFirmwareVersion.Text)
                                            dlg.OK_Button.PerformClick()
                                        End Sub)
                              Main().DiscoverToolStripMenuItem.PerformClick()
                              Assert.Equal("Hall A", Main().lblDeviceDescription.Text)
                              Assert.Equal("IP 127.0.0.1", Main().lblDeviceConnection.Text)
                              Assert.Equal("RC-84", Main().lblDeviceType.Text)
                          End Sub)
                  End Sub, motherboard:=2, type:=1)
    End Sub

    <Fact>
    Public Sub ConnectByAddressReconnectsAtStartAndAnAddressWithoutAPanelFails()
        Dim folder As String = StartProgram()
        WithPanel(Sub(panel)
                      Run(Sub()
                              ConnectTo("127.0.0.1")
                              Assert.True(Main().IsDeviceConnected())
                              CloseProgram()
                          End Sub)
                      StartProgram(folder)
                      Run(Sub()
                              Assert.True(Main().IsDeviceConnected())
                              Main().DisconnectToolStripMenuItem1.PerformClick()
                              Assert.False(Main().IsDeviceConnected())
                              ReplyWith(Sub(f)
                                            CType(f, ConnectDeviceDlg).iptxtAddress.IPaddress = "127.0.0.9"
                                            CType(f, ConnectDeviceDlg).OK_Button.PerformClick()
                                        End Sub)
                              Reply(DialogResult.OK, DialogResult.Cancel)
                              Main().ConnectToolStripMenuItem1.PerformClick()
                              Assert.Contains("No response from device", Seen(Seen.Count - 2))
                              Assert.False(Main().IsDeviceConnected())
                          End Sub)
                  End Sub)
    End Sub

    <Fact>
    Public Sub PropertiesSetTheNameAndAddressAndTheProgramReconnectsThere()
        StartProgram()
        WithPanel(Sub(panel)
                      Run(Sub()
                              ConnectTo("127.0.0.1")
                              ReplyWith(Sub(f)
                                            Dim dlg = CType(f, dlgDeviceIP)
                                            Assert.Equal("Hall A", dlg.txtName.Text)
                                            dlg.txtName.Text = "Hall B"
                                            dlg.ipboxIP.IPaddress = "127.0.0.2"
                                            dlg.chkIRLearning.Checked = True
                                            Reply(DialogResult.OK)
                                            dlg.btnSet.PerformClick()
                                            dlg.btnClose.PerformClick()
                                        End Sub)
                              Main().SetDeviceDetailsToolStripMenuItem.PerformClick()
                              Assert.Contains("Device set successfully", Seen.Last())
                              Assert.Equal("Hall B", Main().lblDeviceDescription.Text)
                              Assert.Equal("IP 127.0.0.2", Main().lblDeviceConnection.Text)
                              Assert.Equal(1, panel.Flags)
                          End Sub)
                  End Sub)
    End Sub

    <Fact>
    Public Sub AConfigurationWrittenToThePanelReadsBackTheSame()
        StartProgram()
        WithPanel(Sub(panel)
                      Run(Sub()
                              ConnectTo("127.0.0.1")
                              Dim f = Main()
                              f.currentConfig.GetPortMap("RS232_1").portDescription = "Projector"
                              f.currentConfig.GetPortMap("RS232_1").portSerialParameters.BaudRate = 19200
                              f.currentConfig.GetPortMap("ETH_1").portEthernetParameters = New Globals.EthernetPort With {.ip = "127.0.0.5", .port = 5000}
                              Keypad(2).PerformClick()
                              f.txtButtonLabel.Text = "Beamer"
                              f.btnNew.PerformClick()
                              f.cmbxPorts.SelectedItem = Port("RELAY_1")
                              Type(f.txtCommandDescription, "Screen down")
                              Type(f.txtDelay, "1.5")
                              f.tabsDevice.SelectedTab = f.tabDeviceSpecialMacros
                              Dim startup As TreeNode = f.treeSpecialMacros.Nodes(0)
                              f.treeSpecialMacros.SelectedNode = startup
                              f.btnNew.PerformClick()
                              f.cmbxPorts.SelectedItem = Port("RELAY_2")
                              Type(f.txtCommandDescription, "Lights")
                              Reply(DialogResult.Yes)
                              ReplyWhen(Function(d) CType(d, ConfigurationTransferDlg).btnClose.Enabled, AddressOf CloseTransfer)
                              f.btnApplyConfiguration.PerformClick()
                              Assert.DoesNotContain("ERROR", Seen.Last())
                              Reply(DialogResult.Yes)
                              f.NewConfigToolStripMenuItem.PerformClick()
                              Assert.Equal("", RCDevice.GetInstance().GetButton(1).GetLabel())
                              Reply(DialogResult.Yes)
                              ReplyWhen(Function(d) CType(d, ConfigurationTransferDlg).btnClose.Enabled, AddressOf CloseTransfer)
                              f.ReadConfigurationToolStripMenuItem.PerformClick()
                              Assert.DoesNotContain("ERROR", Seen.Last())
                              Dim button As RCButton = RCDevice.GetInstance().GetButton(1)
                              Assert.Equal("Beamer", button.GetLabel())
                              Dim cmd As Command = button.GetMacros()(0).GetCommands()(0)
                              Assert.Equal("Screen down", cmd.Description)
                              Assert.Equal(Globals.Ports.RELAY_1, cmd.Port)
                              Assert.Equal(150, cmd.Delay)
                              Assert.Equal("Lights", RCDevice.GetInstance().SpecialMacros(0).GetCommands()(0).Description)
                              Assert.Equal("Projector", f.currentConfig.GetPortMap("RS232_1").portDescription)
                              Assert.Equal(19200, f.currentConfig.GetPortMap("RS232_1").portSerialParameters.BaudRate)
                              Assert.Equal("127.0.0.5:5000", f.currentConfig.GetPortMap("ETH_1").portEthernetParameters.ToString())
                          End Sub)
                  End Sub)
    End Sub

    ''' <summary>Waits for the transfer to end, keeps its log in Seen and closes the dialog.</summary>
    Private Shared Sub CloseTransfer(f As Form)
        Dim dlg = CType(f, ConfigurationTransferDlg)
        Seen.Add(dlg.rtbStatus.Text)
        dlg.btnClose.PerformClick()
    End Sub

    <Fact>
    Public Sub LockTestAndReadingIRCapturesReachThePanel()
        StartProgram()
        WithPanel(Sub(panel)
                      panel.IRCaptures(3) = New Byte() {9, 8, 7, 6}
                      Run(Sub()
                              ConnectTo("127.0.0.1")
                              Reply(DialogResult.OK)
                              Main().LockPanelToolStripMenuItem.PerformClick()
                              Assert.True(panel.Locked)
                              Reply(DialogResult.OK)
                              Main().UnlockPanelToolStripMenuItem.PerformClick()
                              Assert.False(panel.Locked)
                              OpenButtonMenu(5)
                              Main().TestButtonToolStripMenuItem.PerformClick()
                              Main().ContextMenuDeviceButton.Close()
                              Assert.Contains("pressed button 5", panel.Log)
                              Dim v As New Globals.Vendor(New Globals.DriverFile With {.Vendor = "Acme", .Device = "TV", .Revision = "A", .Commands = New List(Of Command) From {New Command("Power", Nothing, True)}})
                              Drivers.GetInstance().Vendors.Add(v)
                              ReplyWith(Sub(f)
                                            Dim dlg = CType(f, ManageDriversDlg)
                                            dlg.lstIRCommands.SelectedIndex = 0
                                            dlg.chkReadIRFromDevice.Checked = True
                                            Dim key3 As Button = dlg.pnlDeviceIRButtons.Controls.OfType(Of Button)().First(Function(b) CType(b.Tag, Globals.DeviceButtonGUI).Index = 3)
                                            Reply(DialogResult.Yes)
                                            key3.PerformClick()
                                            dlg.btnOK.PerformClick()
                                        End Sub)
                              Main().ManageDriversToolStripMenuItem.PerformClick()
                              Assert.Equal(New Byte() {9, 8, 7, 6}, v.GetDevices()(0).GetRevisions()(0).GetCommands()(0).Bytes)
                          End Sub)
                  End Sub)
    End Sub

    <Fact>
    Public Sub FactorySettingsNeedThePasswordAndChangeTheType()
        StartProgram()
        WithPanel(Sub(panel)
                      Run(Sub()
                              ConnectTo("127.0.0.1")
                              ReplyWith(Sub(f)
                                            Dim dlg = CType(f, AdvancedDeviceDetailsDlg)
                                            dlg.txtPassword.Text = "wrong"
                                            Reply(DialogResult.OK)
                                            dlg.btnSet.PerformClick()
                                            Assert.Contains("ERROR PASSWORD", Seen.Last())
                                            dlg.txtPassword.Text = "123456"
                                            dlg.nudMotherboard.Value = 4
                                            dlg.nudType.Value = 1
                                            Reply(DialogResult.OK)
                                            dlg.btnSet.PerformClick()
                                            dlg.OK_Button.PerformClick()
                                        End Sub)
                              Main().FactorySettingsToolStripMenuItem.PerformClick()
                              Assert.Equal("VP-23RC", Main().lblDeviceType.Text)
                              Assert.Equal(CByte(4), panel.Motherboard)
                          End Sub)
                  End Sub)
    End Sub

    <Fact>
    Public Sub ReadButtonMacroCommandsListsWhatThePanelHolds()
        StartProgram()
        WithPanel(Sub(panel)
                      Run(Sub()
                              ConnectTo("127.0.0.1")
                              Dim cmd As New Command("Volume up", New Byte() {1, 2}) With {.Port = Globals.Ports.RS232_2}
                              Dim record As Byte() = cmd.GetCommDataAssign(4, 0, 1)
                              panel.Answer(record)
                              ReplyWith(Sub(f)
                                            Dim dlg = CType(f, CommandsListDlg)
                                            dlg.nudButton.Value = 4
                                            dlg.btnRead.PerformClick()
                                            Seen.Add(String.Join("|", dlg.lstCommands.Items.Cast(Of Object)()))
                                            dlg.OK_Button.PerformClick()
                                        End Sub)
                              Main().ReadFromButtonToolStripMenuItem.PerformClick()
                              Assert.Contains("Volume up", Seen.Last())
                          End Sub)
                  End Sub)
    End Sub

    <Fact>
    Public Sub UpgradeAppletWritesMcDatToThePanelOverTftp()
        StartProgram()
        Dim applet As String = IO.Path.Combine(NewFolder(), "MC.DAT")
        Dim content As Byte() = Text.Encoding.ASCII.GetBytes("WSD").Concat(Enumerable.Range(0, 1200).Select(Function(i) CByte(i Mod 251))).ToArray()
        IO.File.WriteAllBytes(applet, content)
        WithPanel(Sub(panel)
                      Run(Sub()
                              ConnectTo("127.0.0.1")
                              ReplyFile(applet)
                              Reply(DialogResult.OK)
                              Main().UpgradeAppletToolStripMenuItem.PerformClick()
                              Assert.Contains("Applet successfully loaded.", Seen.Last())
                          End Sub)
                      ' The program waits for tftp, so the panel has the file by now.
                      Assert.Equal(content, panel.Files("MC.DAT"))
                  End Sub)
        ' With the panel gone the transfer fails, and the user is told so.
        Run(Sub()
                ReplyFile(applet)
                Reply(DialogResult.OK)
                Main().UpgradeAppletToolStripMenuItem.PerformClick()
                Assert.Contains("The transfer to the device failed.", Seen.Last())
            End Sub)
    End Sub

    <Fact>
    Public Sub UpgradeAppletRefusesAnotherNameOrAFileNotStartingWithWsd()
        StartProgram()
        Dim other As String = IO.Path.Combine(NewFolder(), "APPLET.DAT")
        IO.File.WriteAllText(other, "WSD applet")
        Dim wrong As String = IO.Path.Combine(NewFolder(), "mc.dat")
        IO.File.WriteAllText(wrong, "WS")
        WithPanel(Sub(panel)
                      Run(Sub()
                              ConnectTo("127.0.0.1")
                              ReplyFile(other)
                              Reply(DialogResult.OK)
                              Main().UpgradeAppletToolStripMenuItem.PerformClick()
                              Assert.Contains("The file must be <MC.DAT>", Seen.Last())
                              ReplyFile(wrong)
                              Reply(DialogResult.OK)
                              Main().UpgradeAppletToolStripMenuItem.PerformClick()
                              Assert.Contains("Invalid DAT file", Seen.Last())
                          End Sub)
                      Threading.Thread.Sleep(2000)
                      Assert.Empty(panel.Files)
                  End Sub)
    End Sub

End Class
