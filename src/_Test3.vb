''' <summary>
''' An empty test window of the Debug menu.
''' </summary>
Public Class _Test3
End Class
