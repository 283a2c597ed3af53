' Dialog for entering a button name; OK and Cancel each set the form's DialogResult and then close
' it, so the caller can tell which one was pressed.
Imports System.Windows.Forms

Public Class InputDeviceButtonNameDlg

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub InputDeviceButtonNameDlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Focus is set here rather than in Load because a control cannot take focus until its form is
    ''' visible.
    ''' </summary>
    Private Sub InputDeviceButtonNameDlg_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        'On shown, focus on the button name
        txtButtonName.Focus()
    End Sub
End Class
