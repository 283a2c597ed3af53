' Stand-in for a web browser, a host program this machine lacks. The desktop's URL opener starts it
' with the address to open (xdg-open runs the command in BROWSER, here
' "mono .../stubs/browser/bin/Debug/net48/browser.exe"). It records each address in browser.log in
' the user's home folder and prints it; nothing is fetched.
Public Module Program
    Public Sub Main(args As String())
        Dim log As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "browser.log")
        For Each address As String In args
            IO.File.AppendAllText(log, address & Environment.NewLine)
            Console.WriteLine("opened " & address)
        Next
    End Sub
End Module
