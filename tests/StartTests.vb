Imports System.Windows.Forms

Public Class StartTests

    <Fact>
    Public Sub StartShowsTheDefaultKeypadAndExitSavesTheWorkingFiles()
        Dim folder As String = StartProgram()
        Run(Sub()
                Assert.Contains(Seen, Function(s) s.StartsWith("No Drivers"))
                Assert.Equal("RC-8IR", Main().lblDeviceType.Text)
                Assert.Equal(8, Main().currentConfig.deviceProps.GUI.Buttons.Count)
                CloseProgram()
            End Sub)
        Assert.True(IO.File.Exists(IO.Path.Combine(folder, "_Default2.cfg")))
        Assert.True(IO.File.Exists(IO.Path.Combine(folder, "Settings2.xml")))
    End Sub

    <Fact>
    Public Sub ChangeWorkingDirectoryStoresTheFolderAndTheFilesGoThere()
        StartProgram()
        Dim other As String = NewFolder()
        Run(Sub()
                ReplyWith(Sub(f)
                              Assert.Equal("Change working directory", CType(f, WorkingDirectoryDlg).lblTitle.Text)
                              CType(f, WorkingDirectoryDlg).txtDirectory.Text = other
                              CType(f, WorkingDirectoryDlg).OK_Button.PerformClick()
                          End Sub)
                Main().SetWorkingDirectoryToolStripMenuItem.PerformClick()
                Assert.Equal(other, Main().GetWorkingDirectory())
                CloseProgram()
            End Sub)
        Assert.True(IO.File.Exists(IO.Path.Combine(other, "_Default2.cfg")))
        Assert.True(IO.File.Exists(IO.Path.Combine(other, "Settings2.xml")))
    End Sub

    <Fact>
    Public Sub TheTestFormsSpringPanelKeepsItsHeightAsItsTimerTicks()
        StartProgram()
        Dim form As _Test = Nothing
        Dim shown As Drawing.Size
        Run(Sub()
                form = New _Test()
                form.Show()
                shown = form.pnlSpring.Size
            End Sub)
        Threading.Thread.Sleep(300)
        Run(Sub()
                Assert.Equal(shown.Height, form.pnlSpring.Height)
                Assert.InRange(form.pnlSpring.Width, shown.Width, 175)
                form.Close()
            End Sub)
    End Sub

End Class
