''' <summary>
''' Drivers read from text driver files (*.txt), kept in a list until they are exported as .drv
''' files. A file has the sections of the .drv2 format, each line "Key = value":
''' [Driver Details] Manufacturer, Model (models separated by commas), Revision, Date (yyyy-MM-dd);
''' [Serial Settings] Baud Rate, Data Bits, Parity (N, O or E), Stop Bits;
''' [IR Settings] Time0H, Time0L, Time1H, Time1L (microseconds);
''' [Serial Commands] and [IR Commands], each line "Group : Name = Data" (the group is optional).
''' </summary>
Public NotInheritable Class ForeignDrivers

    Public Class ForeignDriverCommand
        Public Group As String = ""
        Public Name As String = ""
        Public Data As String = ""
    End Class

    Public Class ForeignDriver
        Public Source As String = ""
        Public Vendor As String = ""
        Public Device As String = ""
        Public Revision As String = ""
        Public CreationDate As Date = Today
        Public Serial_BaudRate As Integer = 9600
        Public Serial_DataBits As Integer = 8
        Public Serial_Parity As String = "N"
        Public Serial_StopBits As Integer = 1
        Public IR_Time0H As Double
        Public IR_Time0L As Double
        Public IR_Time1H As Double
        Public IR_Time1L As Double
        Public SerialCommands As New List(Of ForeignDriverCommand)
        Public IRCommands As New List(Of ForeignDriverCommand)

        Public Overrides Function ToString() As String
            Return Vendor & " | " & Device & " | " & Revision
        End Function
    End Class

    Private Shared ReadOnly _list As New List(Of ForeignDriver)

    Private Sub New()
    End Sub

    Public Shared Function GetForeignDriversList() As List(Of ForeignDriver)
        Return _list
    End Function

    ''' <summary>
    ''' Reads one file and adds its driver to the list; a file that can't be read is reported.
    ''' </summary>
    Public Shared Sub ImportForeignDriverFromFile(ByVal fileName As String)
        Dim fd As New ForeignDriver With {.Source = "Telvilor Text Driver"}
        Dim section As String = ""
        Try
            For Each rawLine As String In IO.File.ReadAllLines(fileName)
                Dim line As String = rawLine.Trim()
                If line.StartsWith("[") Then
                    section = line
                    Continue For
                End If
                Dim eq As Integer = line.IndexOf("="c)
                If eq < 0 Then Continue For
                Dim key As String = line.Substring(0, eq).Trim()
                Dim value As String = line.Substring(eq + 1).Trim()
                Select Case section
                    Case "[Driver Details]"
                        Select Case key
                            Case "Manufacturer" : fd.Vendor = value
                            Case "Model" : fd.Device = value
                            Case "Revision" : fd.Revision = value
                            Case "Date" : fd.CreationDate = Date.ParseExact(value, "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
                        End Select
                    Case "[Serial Settings]"
                        Select Case key
                            Case "Baud Rate" : fd.Serial_BaudRate = CInt(value)
                            Case "Data Bits" : fd.Serial_DataBits = CInt(value)
                            Case "Parity" : fd.Serial_Parity = value.Substring(0, 1)
                            Case "Stop Bits" : fd.Serial_StopBits = CInt(value)
                        End Select
                    Case "[IR Settings]"
                        Select Case key
                            Case "Time0H" : fd.IR_Time0H = Val(value)
                            Case "Time0L" : fd.IR_Time0L = Val(value)
                            Case "Time1H" : fd.IR_Time1H = Val(value)
                            Case "Time1L" : fd.IR_Time1L = Val(value)
                        End Select
                    Case "[Serial Commands]", "[IR Commands]"
                        Dim cmd As New ForeignDriverCommand With {.Name = key, .Data = value}
                        Dim colon As Integer = key.IndexOf(":"c)
                        If colon >= 0 Then
                            cmd.Group = key.Substring(0, colon).Trim()
                            cmd.Name = key.Substring(colon + 1).Trim()
                        End If
                        If section = "[IR Commands]" Then fd.IRCommands.Add(cmd) Else fd.SerialCommands.Add(cmd)
                End Select
            Next
        Catch ex As Exception
            MsgBox("File " & fileName & " could not be read:" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        If fd.Vendor = "" Or fd.Device = "" Then
            MsgBox("File " & fileName & " names no manufacturer or model.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        _list.Add(fd)
    End Sub

End Class
