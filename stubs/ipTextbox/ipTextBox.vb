' Stand-in for the outside IP address box control (ipTextbox.ipTextBox) that the program's
' dialogs use: four octet fields, the address as dotted text and change events per octet.
Namespace ipTextbox

    Public Class ipTextBox
        Inherits UserControl

        Public Event rangeAChanged As EventHandler
        Public Event rangeBChanged As EventHandler
        Public Event rangeCChanged As EventHandler
        Public Event rangeDChanged As EventHandler

        Private ReadOnly octets(3) As TextBox
        Private ReadOnly minimum() As Integer = {0, 0, 0, 0}
        Private ReadOnly maximum() As Integer = {255, 255, 255, 255}

        Public Sub New()
            For i As Integer = 0 To 3
                Dim box As New TextBox With {.BorderStyle = BorderStyle.None, .MaxLength = 3, .Text = "0", .TextAlign = HorizontalAlignment.Center, .Tag = i}
                AddHandler box.TextChanged, AddressOf OctetChanged
                AddHandler box.KeyPress, AddressOf OctetKeyPress
                AddHandler box.Enter, Sub(sender, e) CType(sender, TextBox).SelectAll()
                octets(i) = box
                Controls.Add(box)
                If i < 3 Then Controls.Add(New Label With {.Text = ".", .AutoSize = True, .Tag = "dot"})
            Next
            Size = New Size(136, 24)
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim w As Integer = Math.Max(10, (ClientSize.Width - 18) \ 4)
            Dim x As Integer = 2
            For Each c As Control In Controls
                c.Top = Math.Max(0, (ClientSize.Height - c.Height) \ 2)
                c.Left = x
                If TypeOf c Is TextBox Then c.Width = w
                x += If(TypeOf c Is TextBox, w, 4)
            Next
        End Sub

        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            MyBase.OnBackColorChanged(e)
            For Each c As Control In Controls
                c.BackColor = BackColor
            Next
        End Sub

        Private Sub OctetKeyPress(sender As Object, e As KeyPressEventArgs)
            Dim i As Integer = CInt(CType(sender, TextBox).Tag)
            If e.KeyChar = "."c Then
                If i < 3 Then octets(i + 1).Focus() : octets(i + 1).SelectAll()
                e.Handled = True
            ElseIf Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End Sub

        Private Sub OctetChanged(sender As Object, e As EventArgs)
            Select Case CInt(CType(sender, TextBox).Tag)
                Case 0 : RaiseEvent rangeAChanged(Me, EventArgs.Empty)
                Case 1 : RaiseEvent rangeBChanged(Me, EventArgs.Empty)
                Case 2 : RaiseEvent rangeCChanged(Me, EventArgs.Empty)
                Case 3 : RaiseEvent rangeDChanged(Me, EventArgs.Empty)
            End Select
        End Sub

        Private Function GetOctet(i As Integer) As Integer
            Dim value As Integer
            Integer.TryParse(octets(i).Text, value)
            Return Math.Min(maximum(i), Math.Max(minimum(i), value))
        End Function

        Private Sub SetOctet(i As Integer, value As Integer)
            Dim text As String = Math.Min(maximum(i), Math.Max(minimum(i), value)).ToString()
            If octets(i).Text <> text Then octets(i).Text = text
        End Sub

        Public Property IPaddress() As String
            Get
                Return GetOctet(0) & "." & GetOctet(1) & "." & GetOctet(2) & "." & GetOctet(3)
            End Get
            Set(value As String)
                Dim parts() As String = If(value, "").Split("."c)
                For i As Integer = 0 To 3
                    Dim octet As Integer
                    If i < parts.Length Then Integer.TryParse(parts(i).Trim(), octet)
                    SetOctet(i, octet)
                Next
            End Set
        End Property

        Public Property RangeAValue As Integer
            Get
                Return GetOctet(0)
            End Get
            Set(value As Integer)
                SetOctet(0, value)
            End Set
        End Property
        Public Property RangeBValue As Integer
            Get
                Return GetOctet(1)
            End Get
            Set(value As Integer)
                SetOctet(1, value)
            End Set
        End Property
        Public Property RangeCValue As Integer
            Get
                Return GetOctet(2)
            End Get
            Set(value As Integer)
                SetOctet(2, value)
            End Set
        End Property
        Public Property RangeDValue As Integer
            Get
                Return GetOctet(3)
            End Get
            Set(value As Integer)
                SetOctet(3, value)
            End Set
        End Property

        Public Property rangeAEnabled As Boolean
            Get
                Return octets(0).Enabled
            End Get
            Set(value As Boolean)
                octets(0).Enabled = value
            End Set
        End Property
        Public Property rangeBEnabled As Boolean
            Get
                Return octets(1).Enabled
            End Get
            Set(value As Boolean)
                octets(1).Enabled = value
            End Set
        End Property
        Public Property rangeCEnabled As Boolean
            Get
                Return octets(2).Enabled
            End Get
            Set(value As Boolean)
                octets(2).Enabled = value
            End Set
        End Property
        Public Property rangeDEnabled As Boolean
            Get
                Return octets(3).Enabled
            End Get
            Set(value As Boolean)
                octets(3).Enabled = value
            End Set
        End Property

        Public Property rangeAMininum As Integer
            Get
                Return minimum(0)
            End Get
            Set(value As Integer)
                minimum(0) = value
            End Set
        End Property
        Public Property rangeBMininum As Integer
            Get
                Return minimum(1)
            End Get
            Set(value As Integer)
                minimum(1) = value
            End Set
        End Property
        Public Property rangeCMininum As Integer
            Get
                Return minimum(2)
            End Get
            Set(value As Integer)
                minimum(2) = value
            End Set
        End Property
        Public Property rangeDMininum As Integer
            Get
                Return minimum(3)
            End Get
            Set(value As Integer)
                minimum(3) = value
            End Set
        End Property

        Public Property rangeAMaximun As Integer
            Get
                Return maximum(0)
            End Get
            Set(value As Integer)
                maximum(0) = value
            End Set
        End Property
        Public Property rangeBMaximun As Integer
            Get
                Return maximum(1)
            End Get
            Set(value As Integer)
                maximum(1) = value
            End Set
        End Property
        Public Property rangeCMaximun As Integer
            Get
                Return maximum(2)
            End Get
            Set(value As Integer)
                maximum(2) = value
            End Set
        End Property
        Public Property rangeDMaximun As Integer
            Get
                Return maximum(3)
            End Get
            Set(value As Integer)
                maximum(3) = value
            End Set
        End Property

    End Class

End Namespace
