Imports System.IO 'StreamReader/Writer
Imports System.IO.Ports 'SerialPort
Imports System.Threading 'Thread, ParameterizedThreadStart
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

End Class
