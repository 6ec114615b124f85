Public Class Config

    Private Sub Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Apply.Click
        My.Forms.MainForm.Watch(My.Forms.MainForm.FileWatcher, My.Settings.Drive)
    End Sub

    'Stop everything while Progress backs up the system files; Progress turns it all back on
    Private Sub Backup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Backup.Click
        My.Forms.MainForm.Enabled = False
        My.Forms.MainForm.SystemWatcher.EnableRaisingEvents = False
        My.Forms.MainForm.FileWatcher.EnableRaisingEvents = False
        Me.Enabled = False
        If Not System.IO.Directory.Exists(WhereBackups.Text) Then MkDir(WhereBackups.Text)
        My.Forms.Progress.Show()
    End Sub

End Class
