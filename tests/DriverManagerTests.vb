Imports System.Windows.Forms

''' <summary>
''' The Driver Manager, opened from File > Driver Manager..., as the user works in it.
''' </summary>
Public Class DriverManagerTests

    ''' <summary>Opens the Driver Manager and runs work in it; work ends by closing it.</summary>
    Private Shared Sub InDriverManager(work As Action(Of ManageDriversDlg))
        ReplyWith(Sub(f) work(CType(f, ManageDriversDlg)))
        Main().ManageDriversToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>Makes Acme > Beamer > A with one serial command "Power" = "PWR", 0x0D.</summary>
    Private Shared Sub MakeLibrary(dlg As ManageDriversDlg)
        ReplyText("Acme")
        dlg.btnNewVendor.PerformClick()
        ReplyText("Beamer")
        dlg.btnNewDevice.PerformClick()
        ReplyText("A")
        dlg.btnNewRevision.PerformClick()
        ReplyText("Power")
        dlg.btnNewSerialCommand.PerformClick()
        dlg.txtCommandData.Text = """PWR"", 0x0D"
        Press(dlg.txtCommandData, ChrW(13))
    End Sub

    <Fact>
    Public Sub ANewDriverIsSavedOnOkAndOfferedInTheCommandEditor()
        Dim folder As String = StartProgram()
        Run(Sub()
                InDriverManager(Sub(dlg)
                                    MakeLibrary(dlg)
                                    dlg.btnOK.PerformClick()
                                End Sub)
                Assert.True(IO.File.Exists(IO.Path.Combine(folder, "Drivers2.xml")))
                Keypad(1).PerformClick()
                Main().btnNew.PerformClick()
                Main().cmbxPorts.SelectedItem = Port("RS232_1")
                Main().cmbxVendors.SelectedIndex = Main().cmbxVendors.FindStringExact("Acme")
                Main().cmbxDevices.SelectedIndex = 0
                Main().cmbxRevisions.SelectedIndex = 0
                Main().cmbxCommands.SelectedIndex = Main().cmbxCommands.FindStringExact("Power")
                Assert.Equal(New Byte() {80, 87, 82, 13}, Commands()(0).Bytes)
                Main().btnUpdatePortDefaultDriver.PerformClick()
                Assert.Equal("Acme | Beamer | A", Main().currentConfig.GetPortMap("RS232_1").portDefaultDriver.ToString())
            End Sub)
        StartProgram(folder)
        Run(Sub() Assert.Equal("Power", Drivers.GetInstance().GetVendors()(0).GetDevices()(0).GetRevisions()(0).GetCommands()(0).Description))
    End Sub

    <Fact>
    Public Sub CancelInTheNamePromptChangesNothingAndCancelOfTheManagerRereadsTheLibrary()
        Dim folder As String = StartProgram()
        Run(Sub()
                InDriverManager(Sub(dlg)
                                    MakeLibrary(dlg)
                                    dlg.btnApply.PerformClick()
                                    ReplyWith(Sub(f) f.DialogResult = DialogResult.Cancel)
                                    dlg.btnNewDevice.PerformClick()
                                    Assert.Equal(1, dlg.lstDevices.Items.Count)
                                    ReplyText("Zeta")
                                    dlg.btnNewVendor.PerformClick()
                                    dlg.btnCancel.PerformClick()
                                End Sub)
                Assert.Equal({"Acme"}, Drivers.GetInstance().GetVendors().Select(Function(v) v.Name))
            End Sub)
    End Sub

    <Fact>
    Public Sub RenameAndDeleteWorkOnTheSelectedEntry()
        StartProgram()
        Run(Sub()
                InDriverManager(Sub(dlg)
                                    MakeLibrary(dlg)
                                    ReplyText("Lamp on")
                                    dlg.btnRenameSerialCommand.PerformClick()
                                    Assert.Equal("Lamp on", dlg.lstSerialCommands.Items(0).ToString())
                                    ReplyText("Acme Corp")
                                    dlg.btnEditVendor.PerformClick()
                                    Assert.Equal("Acme Corp", dlg.lstVendors.SelectedItem.ToString())
                                    Reply(DialogResult.Yes)
                                    dlg.btnDeleteRevision.PerformClick()
                                    Assert.Equal(0, dlg.lstRevisions.Items.Count)
                                    dlg.btnOK.PerformClick()
                                End Sub)
                Assert.Empty(Drivers.GetInstance().GetVendors()(0).GetDevices()(0).GetRevisions())
            End Sub)
    End Sub

    <Fact>
    Public Sub AnExportedDriverImportsAgainWithTheSameCommands()
        StartProgram()
        Dim file As String = IO.Path.Combine(NewFolder(), "acme.drv")
        Run(Sub()
                InDriverManager(Sub(dlg)
                                    MakeLibrary(dlg)
                                    dlg.cmbSerialBaudRate.SelectedItem = 19200
                                    ReplyFile(file)
                                    dlg.btnExportFile.PerformClick()
                                    Reply(DialogResult.Yes)
                                    dlg.btnDeleteVendor.PerformClick()
                                    ReplyFile(file)
                                    dlg.btnImportFile.PerformClick()
                                    dlg.btnOK.PerformClick()
                                End Sub)
                Dim rev As Globals.Revision = Drivers.GetInstance().GetVendors()(0).GetDevices()(0).GetRevisions()(0)
                Assert.Equal("A", rev.Name)
                Assert.Equal(19200, rev.SerialSettings.BaudRate)
                Assert.Equal(New Byte() {80, 87, 82, 13}, rev.GetCommands()(0).Bytes)
                Assert.Equal("Power", rev.GetCommands()(0).Description)
            End Sub)
    End Sub

    <Fact>
    Public Sub CommandTextIsParsedAndCheckedAsTheEditorDoes()
        Dim library As Drivers = Nothing
        Run(Sub() library = Drivers.GetInstance())
        Assert.Equal(New Byte() {10, 27, 240, 0}, library.MixList2Bytes("10, 0x1B, 240, 0"))
        Assert.Equal(New Byte() {82, 67, 86, 13}, library.MixList2Bytes("""RCV"", 0x0D"))
        Assert.Null(library.MixList2Bytes("""open"))
        Assert.Null(library.MixList2Bytes("300"))
    End Sub

    <Fact>
    Public Sub CommandDataOver324BytesIsNotStored()
        StartProgram()
        Run(Sub()
                InDriverManager(Sub(dlg)
                                    MakeLibrary(dlg)
                                    dlg.txtCommandData.Text = String.Join(",", Enumerable.Repeat("1", 325))
                                    Assert.Equal(">324", dlg.lblCommandBytesCount.Text)
                                    Reply(DialogResult.OK)
                                    Press(dlg.txtCommandData, ChrW(13))
                                    Assert.Contains("Invalid command data", Seen.Last())
                                    Assert.Equal(4, CType(dlg.lstSerialCommands.SelectedItem, Command).Bytes.Length)
                                    dlg.btnOK.PerformClick()
                                End Sub)
            End Sub)
    End Sub

End Class
