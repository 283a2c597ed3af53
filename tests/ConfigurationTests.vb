Imports System.Windows.Forms

Public Class ConfigurationTests

    ''' <summary>A button with a label and two commands, saved and loaded again.</summary>
    <Fact>
    Public Sub SavedConfigurationLoadsAsEdited()
        Dim folder As String = StartProgram()
        Dim file As String = IO.Path.Combine(folder, "panel.cfg")
        Run(Sub()
                Dim f = Main()
                Keypad(3).PerformClick()
                f.txtButtonLabel.Text = "Beamer"
                f.btnNew.PerformClick()
                f.txtCommandDescription.Text = "Power on"
                f.cmbxPorts.SelectedItem = Port("RELAY_1")
                Type(f.txtDelay, "2.5")
                f.btnDuplicate.PerformClick()
                RCDevice.GetInstance().GetButton(47).SetLabel("Last")
                Invoke("SaveConfiguration", file)
                Reply(DialogResult.Yes)
                f.NewConfigToolStripMenuItem.PerformClick()
                Assert.Equal("", RCDevice.GetInstance().GetButton(2).GetLabel())
                Assert.True(CBool(Invoke("LoadConfiguration", file)))
                Keypad(3).PerformClick()
                Assert.Equal("Beamer", f.txtButtonLabel.Text)
                Assert.Equal(2, Commands().Count)
                Assert.Equal(Globals.Ports.RELAY_1, Commands()(0).Port)
                Assert.Equal(250, Commands()(1).Delay)
                Assert.Equal("Power on", Commands()(1).Description)
                Reply(DialogResult.Yes)
                f.NewConfigToolStripMenuItem.PerformClick()
                Assert.Equal("", RCDevice.GetInstance().GetButton(47).GetLabel())
            End Sub)
    End Sub

    ''' <summary>
    ''' An older plain-XML file with a legacy type and eight buttons loads through the fallback.
    ''' </summary>
    <Fact>
    Public Sub ALegacyPlainFileLoadsWithTheCurrentTypeAndAFullButtonList()
        Dim file As String = IO.Path.Combine(NewFolder(), "old.cfg")
        Dim old As New Configuration()
        old.deviceProps.Type = Globals.DeviceTypes.RC8E
        ReDim Preserve old.buttons(7)
        old.buttons(2).name = "Screen"
        Using w As New IO.StreamWriter(file)
            Dim x As New System.Xml.Serialization.XmlSerializer(GetType(Configuration))
            x.Serialize(w, old)
        End Using
        Dim loaded As Configuration = Nothing
        Assert.True(Configuration.Load(loaded, file))
        Assert.Equal(Globals.DeviceTypes.RC8IRE, loaded.deviceProps.Type)
        Assert.Equal("Screen", loaded.buttons(2).name)
        Assert.Equal(4, loaded.buttons(47).macros.Count)
        Assert.Equal([Enum].GetNames(GetType(Globals.Ports)).Length, loaded.portMappings.Count)
    End Sub

    Private Shared Sub ChooseDeviceType(name As String)
        ReplyWith(Sub(dlg)
                      Dim list As ListBox = CType(dlg, DeviceTypeDlg).lstDeviceTypes
                      list.SelectedIndex = list.FindStringExact(name)
                      dlg.DialogResult = DialogResult.OK
                  End Sub)
        Main().btnChangeDeviceType.PerformClick()
    End Sub

    <Fact>
    Public Sub TheChosenDeviceTypeAndViewOptionsAreKeptAcrossARestart()
        Dim folder As String = StartProgram()
        Run(Sub()
                ChooseDeviceType("RC-84")
                Assert.Equal("RC-84", Main().lblDeviceType.Text)
                Assert.Equal("Bank 1", Keypad(9).Controls(0).Text)
                Main().tabsDevice.SelectedTab = Main().tabDeviceSpecialMacros
                Dim digitalIn As TreeNode = Main().treeSpecialMacros.Nodes.Cast(Of TreeNode)().First(Function(n) CType(n.Tag, RCMacro).Type = Globals.MacroTypes.DIGITAL_IN)
                Main().treeSpecialMacros.SelectedNode = digitalIn
                Main().cmbDigitalInEvent.SelectedIndex = 1
                Main().nudDigitalInMinTimeout.Value = 3
                Assert.Equal(Globals.DigitalEvents.LOW_TO_HIGH, CType(digitalIn.Tag, RCMacro).DigitalEvent)
                Assert.Equal(3, CType(digitalIn.Tag, RCMacro).DigitalTriggerTimeout)
                Assert.Contains(Main().cmbxPorts.Items.Cast(Of Globals.PortMap)(), Function(p) p.portName = "IR_4")
                Main().ShowDelayToolStripMenuItem.PerformClick()
                Main().ShowResponseQueryingToolStripMenuItem.PerformClick()
            End Sub)
        StartProgram(folder)
        Run(Sub()
                Assert.Equal("RC-84", Main().lblDeviceType.Text)
                Assert.False(Main().ShowDelayToolStripMenuItem.Checked)
                Assert.True(Main().ShowResponseQueryingToolStripMenuItem.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub AKeypadWiderThanTheViewScrolls()
        StartProgram()
        Run(Sub()
                ChooseDeviceType("VP-23RC")
                Assert.True(Main().hsbDevice.Enabled)
                Assert.Equal(24, Main().currentConfig.deviceProps.ButtonsCount)
            End Sub)
    End Sub

End Class
