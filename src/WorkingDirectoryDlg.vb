Imports Microsoft.Win32

Public Class WorkingDirectoryDlg

    ''' <summary>
    ''' The registry key frmMain.GetWorkingDirectory reads.
    ''' </summary>
    Private Const REGISTRY_KEY As String = "Software\\Telvilor\\Telvilor RC Configuration"

    ''' <summary>
    ''' Stores the folder where frmMain.GetWorkingDirectory reads it, and points the program's files
    ''' at it.
    ''' </summary>
    Public Sub SetWorkingDirectory(ByVal workingDirectory As String)
        Dim regKey As RegistryKey = Registry.LocalMachine.CreateSubKey(REGISTRY_KEY)
        regKey.SetValue("WorkingDirectory", workingDirectory)
        regKey.Close()
        frmMain.SetMainDirectory(workingDirectory)
    End Sub

    ''' <summary>
    ''' Makes "Telvilor RC Configuration" under My Documents the working folder. False when the
    ''' folder can't be made or stored, so that the user is asked.
    ''' </summary>
    Public Function SetDefaultWorkingDirectory() As Boolean
        Try
            Dim dir As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Telvilor RC Configuration")
            IO.Directory.CreateDirectory(dir)
            SetWorkingDirectory(dir)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub WorkingDirectoryDlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtDirectory.Text = frmMain.GetWorkingDirectory()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim dialog As New FolderBrowserDialog()
        dialog.Description = "Please set a working directory"
        dialog.SelectedPath = txtDirectory.Text
        dialog.ShowNewFolderButton = True
        If dialog.ShowDialog() = DialogResult.OK Then txtDirectory.Text = dialog.SelectedPath
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            IO.Directory.CreateDirectory(txtDirectory.Text)
        Catch ex As Exception
            MsgBox("The folder can't be used:" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        SetWorkingDirectory(txtDirectory.Text)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
