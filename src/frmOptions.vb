''' <summary>
''' Shows the options of the running main window's monitor. OK writes them back; Cancel leaves them.
''' </summary>
Public Class frmOptions

    Private Sub frmOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' frmMain, the default instance, is the running main window.
        With frmMain.MonitorControl1
            txtLogFolder.Text = .LogFolder
            txtUsersContains.Text = .UsersContains
            txtHostsContains.Text = .HostsContains
            numMaxLines.Value = .MaxLines
        End With
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        With frmMain.MonitorControl1
            .LogFolder = txtLogFolder.Text
            .UsersContains = txtUsersContains.Text
            .HostsContains = txtHostsContains.Text
            .MaxLines = CInt(numMaxLines.Value)
        End With
    End Sub

End Class
