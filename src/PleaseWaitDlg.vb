''' <summary>
''' Shown while the application is busy; whoever shows it closes it.
''' </summary>
Public Class PleaseWaitDlg
End Class

''' <summary>
''' The same dialog under the name the test window uses.
''' </summary>
Public Class ApplicationBusyDlg
    Inherits PleaseWaitDlg
End Class
