''' <summary>
''' On load, copies every file listed in MainForm's SysFileList from the parent of the system
''' directory into the backup folder named in Config, then does the same from the system directory
''' into a System32 subfolder, with a progress bar tracking each pass. After both passes it brings
''' back MainForm and Config, turns on both watchers' events and closes itself.
''' </summary>
Public Class Progress

    Private Sub Progress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs before the form is displayed, so it is shown here to be visible during the
        ' copying.
        Me.Show()

        Me.Cursor = Cursors.WaitCursor

        Dim systemDir As String = System.Environment.SystemDirectory
        ' Drops the last nine characters, e.g. "C:\Windows\system32" becomes "C:\Windows".
        My.Forms.MainForm.SysFileList.Path = systemDir.Remove(systemDir.Length - 9, 9)
        ProgressBar.Maximum = My.Forms.MainForm.SysFileList.Items.Count

        For i As Integer = 0 To My.Forms.MainForm.SysFileList.Items.Count - 1
            bkFile.Text = "Backing up file: " & My.Forms.MainForm.SysFileList.Items(i)
            FileCopy(My.Forms.MainForm.SysFileList.Path & "\" & My.Forms.MainForm.SysFileList.Items(i), My.Forms.Config.WhereBackups.Text & "\" & My.Forms.MainForm.SysFileList.Items(i))
            ProgressBar.Value += 1
            ' The loop blocks the message pump, so the form is repainted by hand after each file.
            Me.Refresh()
        Next

        Try
            ' Any failure here, such as the folder already existing, is ignored.
            MkDir(My.Forms.Config.WhereBackups.Text & "\System32\")
        Catch ex As Exception
            ' Do nothing.
        End Try

        My.Forms.MainForm.SysFileList.Path = systemDir

        ProgressBar.Value = 0
        ' Changing Path refills Items, so the maximum is taken again from the new count.
        ProgressBar.Maximum = My.Forms.MainForm.SysFileList.Items.Count

        For i As Integer = 0 To My.Forms.MainForm.SysFileList.Items.Count - 1
            bkFile.Text = "Backing up file: " & My.Forms.MainForm.SysFileList.Items(i)
            FileCopy(My.Forms.MainForm.SysFileList.Path & "\" & My.Forms.MainForm.SysFileList.Items(i), My.Forms.Config.WhereBackups.Text & "\System32\" & My.Forms.MainForm.SysFileList.Items(i))
            ProgressBar.Value += 1
            Me.Refresh()
        Next

        MsgBox("The backup process is complete.", MsgBoxStyle.Information, "Backup process")

        My.Forms.MainForm.Enabled = True
        My.Forms.MainForm.Show()
        My.Forms.MainForm.SystemWatcher.EnableRaisingEvents = True
        My.Forms.MainForm.FileWatcher.EnableRaisingEvents = True
        My.Forms.Config.Enabled = True
        My.Forms.Config.Show()
        Me.Close()
    End Sub

End Class
