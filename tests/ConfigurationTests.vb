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
                f.cmbxPorts.SelectedItem = f.cmbxPorts.Items.Cast(Of Globals.PortMap)().First(Function(p) p.portName = "RELAY_1")
                Type(f.txtDelay, "2.5")
                f.btnDuplicate.PerformClick()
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
            End Sub)
    End Sub

End Class
