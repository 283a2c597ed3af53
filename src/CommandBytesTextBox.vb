''' <summary>
''' A rich text box that keeps its own copy of a command byte array and shows it as hex, decimal or
''' mixed text, depending on DisplayFormat. A right-click menu switches the format, and pressing
''' Enter parses the typed text back into bytes through Drivers.MixList2Bytes, then redraws it.
''' </summary>
Public Class CommandBytesTextBox
    Inherits RichTextBox


    ''' <summary>
    ''' No initial value is set here, so the format starts as the enum's zero value until it is
    ''' assigned.
    ''' </summary>
    Private _displayFormat As BytesDisplayFormats
    Private _commandBytes() As Byte

    Public Property DisplayFormat() As BytesDisplayFormats
        Get
            Return Me._displayFormat
        End Get
        Set(ByVal value As BytesDisplayFormats)
            Me._displayFormat = value
            Me.RefreshCommandBytes()
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the internal array itself. The setter copies the value, and a Nothing
    ''' value is ignored, so the old bytes and text stay.
    ''' </summary>
    Public Property CommandBytes() As Byte()
        Get
            Return Me._commandBytes
        End Get
        Set(ByVal value As Byte())
            If value IsNot Nothing Then
                Me._commandBytes = New Byte((value.Length) - 1) {}
                Array.Copy(value, Me._commandBytes, value.Length)
                Me.RefreshCommandBytes()
            End If
        End Set
    End Property

    Sub New()

        Me.ContextMenuStrip = GenerateContextMenu()

    End Sub

    Private Function GenerateContextMenu() As ContextMenuStrip
        Dim CM As New ContextMenuStrip()

        ' HandleFormatClick picks the format by matching these label texts, so any renamed label
        ' must also be changed in its Select Case.
        CM.Items.Add(New ToolStripLabel("Hex", Nothing, False, AddressOf HandleFormatClick))
        CM.Items.Add(New ToolStripLabel("Decimal", Nothing, False, AddressOf HandleFormatClick))
        CM.Items.Add(New ToolStripLabel("String", Nothing, False, AddressOf HandleFormatClick))

        Return CM
    End Function

    Private Sub HandleFormatClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim Tlbl As ToolStripLabel = CType(sender, ToolStripLabel)
        Select Case Tlbl.Text
            Case "Hex"
                Me.DisplayFormat = Globals.BytesDisplayFormats.BYTES_DISPLAY_HEX
            Case "Decimal"
                Me.DisplayFormat = Globals.BytesDisplayFormats.BYTES_DISPLAY_DECIMAL
            Case "String"
                Me.DisplayFormat = Globals.BytesDisplayFormats.BYTES_DISPLAY_STRING
        End Select
    End Sub

    Private Sub TextToCommandBytes()
        ' When the parse returns Nothing, the setter ignores it and the old bytes remain.
        Me.CommandBytes = Drivers.GetInstance().MixList2Bytes(Me.Text, False)
    End Sub

    Private Sub RefreshCommandBytes()
        If Me._commandBytes Is Nothing Then Exit Sub

        Select Case Me._displayFormat
            Case Globals.BytesDisplayFormats.BYTES_DISPLAY_DECIMAL
                Me.Text = Globals.BytesVectorToDecimal(Me._commandBytes)
            Case Globals.BytesDisplayFormats.BYTES_DISPLAY_HEX
                Me.Text = Globals.BytesVectorToHex(Me._commandBytes)
            Case Globals.BytesDisplayFormats.BYTES_DISPLAY_STRING
                Me.Text = Globals.BytesVectorToMix(Me._commandBytes)
        End Select
    End Sub

    Private Sub CommandBytesTextBox_KeyPress(ByVal sender As Object, _
                                             ByVal e As KeyPressEventArgs) _
                                             Handles MyBase.KeyPress
        ' The extra refresh restores the text from the old bytes when parsing gave Nothing.
        ' Setting Handled stops Enter from inserting a newline.
        If e.KeyChar = Chr(13) Then
            Me.TextToCommandBytes()
            Me.RefreshCommandBytes()
            e.Handled = True
        End If
    End Sub

    Private Sub CommandBytesTextBox_TextChanged(ByVal sender As Object, _
                                                ByVal e As EventArgs) _
                                                Handles MyBase.TextChanged

    End Sub
End Class
