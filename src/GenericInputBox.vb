Public Class GenericInputBox

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks for one line of text. The text is returned through input when OK is pressed; Cancel
    ''' leaves input as it was.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal title As String, ByVal message As String, ByVal defaultValue As String, ByVal maxInputLength As Integer, ByRef input As String) As DialogResult
        Me.Text = title
        lblMessage.Text = message
        txtInput.MaxLength = maxInputLength
        txtInput.Text = defaultValue
        Dim result As DialogResult = Me.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then input = txtInput.Text
        Return result
    End Function

    Private Sub GenericInputBox_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        txtInput.Focus()
        txtInput.SelectAll()
    End Sub
End Class
