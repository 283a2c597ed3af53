Imports System.Windows.Forms

''' <summary>
''' Editing a button's macros on the main window, as the user does it.
''' </summary>
Public Class MacroEditingTests

    Private Shared Sub AddCommands(ParamArray names As String())
        For Each n As String In names
            Main().btnNew.PerformClick()
            Type(Main().txtCommandDescription, n)
        Next
    End Sub

    <Fact>
    Public Sub CommandsAreAddedMovedAndDeletedInOrder()
        StartProgram()
        Run(Sub()
                Keypad(1).PerformClick()
                AddCommands("a", "b", "c")
                Main().lstCommands.SelectedIndex = 2
                Main().btnCommandUp.PerformClick()
                Assert.Equal({"a", "c", "b"}, Commands().Select(Function(c) c.Description))
                Main().lstCommands.SelectedIndex = 0
                Main().btnCommandDown.PerformClick()
                Main().btnDelete.PerformClick()
                Assert.Equal({"c", "b"}, RCDevice.GetInstance().GetButton(0).GetCurrentMacro().GetCommands().Select(Function(c) c.Description))
                ' Moved from a relay to a port with no drivers, a command keeps none of the relay's.
                Main().lstCommands.SelectedIndex = 0
                Main().cmbxPorts.SelectedItem = Port("RELAY_1")
                Main().cmbxCommands.SelectedIndex = Main().cmbxCommands.FindStringExact("Close")
                Main().cmbxPorts.SelectedItem = Port("IR_1")
                Assert.Equal(New Object() {Nothing, ""}, New Object() {Commands()(0).Bytes, Commands()(0).DriverCommand})
            End Sub)
    End Sub

    <Fact>
    Public Sub AMacroHoldsAtMostFifteenCommands()
        StartProgram()
        Run(Sub()
                Keypad(2).PerformClick()
                AddCommands(Enumerable.Range(1, 15).Select(Function(i) "c" & i).ToArray())
                Assert.Equal(15, Commands().Count)
                Assert.False(Main().btnNew.Enabled)
                Assert.False(Main().btnDuplicate.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub DelayIsKeptInHundredthsAndBoundedTo640Seconds()
        StartProgram()
        Run(Sub()
                Keypad(1).PerformClick()
                AddCommands("wait")
                Main().rbnDelayMilliseconds.Checked = True
                Type(Main().txtDelay, "250")
                Assert.Equal(25, Commands()(0).Delay)
                Main().rbnDelaySeconds.Checked = True
                Type(Main().txtDelay, "700")
                Assert.Equal("640", Main().txtDelay.Text)
                Assert.Equal(64000, Commands()(0).Delay)
            End Sub)
    End Sub

    <Fact>
    Public Sub ASpecificResponseIsSentWithTheCommandAndExitsOnMismatch()
        StartProgram()
        Run(Sub()
                Keypad(1).PerformClick()
                AddCommands("query")
                Main().cmbxPorts.SelectedItem = Port("RS232_1")
                Main().chkWaitForResponse.Checked = True
                Main().chkSpecificResponse.Checked = True
                Type(Main().cmbxSpecificResponse, """OK"", 0x0D")
                Type(Main().txtResponseDelay, "500")
                Assert.Equal("1", Main().txtResponseDelay.Text)
                Type(Main().txtResponseDelay, "200")
                Dim cmd As Command = Commands()(0)
                Assert.Equal(New Byte() {79, 75, 13}, cmd.ResponseBytes)
                Assert.Equal(200, cmd.ResponseDelay)
                Dim frame As Byte() = cmd.GetCommDataAssign(1, 0, 1)
                Assert.Equal(3, frame(Globals.Pos_2.CDA_RESPONSE_LEN))
                Assert.Equal(79, frame(Globals.Pos_2.CDA_OPTIONS))
                Assert.Equal(CByte(Globals.BranchAction.EXIT_MACRO), frame(Globals.Pos_2.CDA_BRANCH_ACTION))
            End Sub)
    End Sub

    <Fact>
    Public Sub AnUnreadableResponseIsRefused()
        StartProgram()
        Run(Sub()
                Keypad(1).PerformClick()
                AddCommands("query")
                Main().cmbxPorts.SelectedItem = Port("RS232_1")
                Main().chkWaitForResponse.Checked = True
                Main().chkSpecificResponse.Checked = True
                Main().cmbxSpecificResponse.Text = """open"
                Reply(DialogResult.OK)
                Main().btnDuplicate.PerformClick()
                Assert.Contains("Illegal response string", Seen.Last())
                Assert.Single(Commands())
            End Sub)
    End Sub

    <Fact>
    Public Sub ToggleStatesOfferAMacroForEachState()
        StartProgram()
        Run(Sub()
                Keypad(4).PerformClick()
                Main().cmbxButtonMode.SelectedItem = Main().cmbxButtonMode.Items.Cast(Of Globals.ButtonModeOption)().First(Function(o) o.Mode = Globals.ButtonModes.MACRO_TOGGLE_STATES)
                Main().nudToggleStates.Value = 3
                Assert.True(Main().rbnToggle3.Visible)
                Assert.False(Main().rbnToggle4.Visible)
                Main().rbnToggle3.Checked = True
                AddCommands("third state")
                Dim button As RCButton = RCDevice.GetInstance().GetButton(3)
                Assert.Equal(3, button.MacrosCount)
                Assert.Equal("third state", button.GetMacros()(2).GetCommands()(0).Description)
                Assert.Empty(button.GetMacros()(0).GetCommands())
            End Sub)
    End Sub

    <Fact>
    Public Sub MacrosAreCopiedPastedAndCleared()
        StartProgram()
        Run(Sub()
                Keypad(1).PerformClick()
                AddCommands("x", "y")
                Main().CopyMacroToolStripMenuItem.PerformClick()
                Keypad(2).PerformClick()
                Reply(DialogResult.Yes)
                Main().PasteMacroToolStripMenuItem.PerformClick()
                Assert.Equal({"x", "y"}, Commands().Select(Function(c) c.Description))
                Reply(DialogResult.Yes)
                Main().ClearMacroToolStripMenuItem.PerformClick()
                Assert.Empty(Commands())
                Assert.Equal(2, RCDevice.GetInstance().GetButton(0).GetCurrentMacro().GetCommands().Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheButtonMenuSwapsAndClearsButtons()
        StartProgram()
        Run(Sub()
                Keypad(1).PerformClick()
                Main().txtButtonLabel.Text = "One"
                AddCommands("first")
                RCDevice.GetInstance().GetButton(0).AutoToggle = False
                OpenButtonMenu(5)
                Main().SwapButtonMenuItem.PerformClick()
                Main().ContextMenuDeviceButton.Close()
                Assert.Equal("One", RCDevice.GetInstance().GetButton(4).GetLabel())
                Assert.False(RCDevice.GetInstance().GetButton(4).AutoToggle)
                Assert.Equal("first", RCDevice.GetInstance().GetButton(4).GetMacros()(0).GetCommands()(0).Description)
                OpenButtonMenu(5)
                Reply(DialogResult.Yes)
                Main().ClearToolStripMenuItem.PerformClick()
                Main().ContextMenuDeviceButton.Close()
                Assert.Empty(RCDevice.GetInstance().GetButton(4).GetMacros()(0).GetCommands())
            End Sub)
    End Sub

    <Fact>
    Public Sub EventMacrosEditLikeAButtonsAndKeepTheirTimeout()
        StartProgram()
        Run(Sub()
                Main().tabsDevice.SelectedTab = Main().tabDeviceSpecialMacros
                Dim inactivity As TreeNode = Main().treeSpecialMacros.Nodes.Cast(Of TreeNode)().First(Function(n) CType(n.Tag, RCMacro).Type = Globals.MacroTypes.INACTIVITY)
                Main().treeSpecialMacros.SelectedNode = inactivity
                Main().nudInactivityTimeoutMinutes.Value = 2
                Main().nudInactivityTimeoutSeconds.Value = 5
                AddCommands("screen off")
                Dim macro As RCMacro = CType(inactivity.Tag, RCMacro)
                Assert.Equal(125, macro.InactivityTimeout)
                Assert.Equal("screen off", macro.GetCommands()(0).Description)
                Assert.DoesNotContain(Main().treeSpecialMacros.Nodes.Cast(Of TreeNode)(), Function(n) CType(n.Tag, RCMacro).Type = Globals.MacroTypes.DIGITAL_IN)
            End Sub)
    End Sub

    <Fact>
    Public Sub ButtonLightingStepsOnOffAndIsReset()
        StartProgram()
        Run(Sub()
                Keypad(1).PerformClick()
                AddCommands("lights")
                Main().ShowButtonLightingToolStripMenuItem.PerformClick()
                Dim led2 As Button = Main().pnlButtonLighting.Controls.OfType(Of Button)().First(Function(b) CType(b.Tag, Globals.DeviceButtonGUI).Index = 2)
                led2.PerformClick()
                Assert.Equal(2L, Commands()(0).LedsEnableFlag)
                Assert.Equal(2L, Commands()(0).LedsStatusFlag)
                led2.PerformClick()
                Assert.Equal(0L, Commands()(0).LedsStatusFlag)
                Main().btnResetButtonLighting.PerformClick()
                Assert.Equal(0L, Commands()(0).LedsEnableFlag)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheResponseIsShownAsHexDecimalOrString()
        StartProgram()
        Run(Sub()
                Keypad(1).PerformClick()
                Main().cmbxSpecificResponse.Text = """OK"""
                Main().HexToolStripMenuItem.PerformClick()
                Assert.Equal("0x4F, 0x4B", Main().cmbxSpecificResponse.Text)
                Main().DecimalToolStripMenuItem.PerformClick()
                Assert.Equal("79, 75", Main().cmbxSpecificResponse.Text)
                Main().StringToolStripMenuItem.PerformClick()
                Assert.Equal("""OK""", Main().cmbxSpecificResponse.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ClearButtonLabelsEmptiesEveryLabel()
        StartProgram()
        Run(Sub()
                Keypad(2).PerformClick()
                Main().txtButtonLabel.Text = "TV"
                Reply(DialogResult.Yes)
                Main().ClearButtonLabelsToolStripMenuItem.PerformClick()
                Assert.Equal("", RCDevice.GetInstance().GetButton(1).GetLabel())
            End Sub)
    End Sub

End Class
