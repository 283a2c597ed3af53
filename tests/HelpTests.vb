Imports System.Windows.Forms

''' <summary>
''' The Help menu: About and Check for Updates.
''' </summary>
Public Class HelpTests

    <Fact>
    Public Sub AboutShowsTheProgramsNameAndVersion()
        StartProgram()
        Run(Sub()
                ReplyWith(Sub(f)
                              Dim about = CType(f, AboutDlg)
                              Seen.Add(about.lblProductName.Text & " " & about.lblVersion.Text)
                              about.DialogResult = DialogResult.OK
                          End Sub)
                Main().AboutToolStripMenuItem.PerformClick()
                ' My.Application.Info describes the process's entry assembly: the program, or here the test runner.
                Dim info As New ApplicationServices.AssemblyInfo(Reflection.Assembly.GetEntryAssembly())
                Assert.Equal(info.ProductName & " Version " & info.Version.ToString(), Seen.Last())
            End Sub)
    End Sub

    <Fact>
    Public Sub CheckForUpdatesOpensTheAddressInTheBrowser()
        ' test.sh points BROWSER at the browser stand-in, which records the address here.
        Dim log As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "browser.log")
        IO.File.Delete(log)
        StartProgram()
        Run(Sub() Main().CheckForUpdatesToolStripMenuItem.PerformClick())
        WaitFor(Function() IO.File.Exists(log))
        Assert.Equal("http://www.avcontrols.example/software/default.asp", IO.File.ReadAllText(log).Trim())
    End Sub

End Class
