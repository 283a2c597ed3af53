''' <summary>
''' Tells the user that the driver library is empty.
''' </summary>
Public Class NoDriversNoticeDlg
End Class
