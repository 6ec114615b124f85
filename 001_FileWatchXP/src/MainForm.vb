Public Class MainForm

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Watch(FileWatcher, My.Settings.Drive)
        Watch(SystemWatcher, System.Environment.SystemDirectory)
    End Sub

    'Point a watcher at a folder and start it; a folder that can't be watched is said in the log
    Public Sub Watch(ByVal Watcher As System.IO.FileSystemWatcher, ByVal Folder As String)
        Try
            Watcher.Path = Folder
            Watcher.EnableRaisingEvents = True
        Catch ex As Exception
            Log.AppendText("Cannot watch '" & Folder & "': " & ex.Message & vbCrLf)
        End Try
    End Sub

    'Add a line to the log for each change either watcher reports
    Private Sub Watcher_Changed(ByVal sender As System.Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileWatcher.Changed, FileWatcher.Created, FileWatcher.Deleted, FileWatcher.Renamed, SystemWatcher.Changed, SystemWatcher.Created, SystemWatcher.Deleted, SystemWatcher.Renamed
        Log.AppendText(e.ChangeType.ToString() & ": " & e.FullPath & vbCrLf)
    End Sub

    Private Sub Settings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Settings.Click
        My.Forms.Config.Show()
    End Sub

End Class
