'Run under a display (xvfb-run): the forms are the program's own default instances, as in My.Forms.
Public Class FileWatchXPTests
    ''' <summary>
    ''' Each test gets a fresh folder under the temp path, named by a new GUID, so no two runs share
    ''' files.
    ''' </summary>
    Private Shared Function NewFolder() As String
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())
        IO.Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>
    ''' Processes queued form messages every 10 ms until Done is true or 10 seconds pass, then
    ''' returns either way, so a timeout shows up as the following assertion failing.
    ''' </summary>
    Private Shared Sub PumpUntil(ByVal Done As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(10)
        Do Until Done() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    <Fact>
    Public Sub FileMadeInWatchedFolderShowsInLog()
        Dim dir As String = NewFolder()
        ' The file goes into a subfolder, so the test expects FileWatcher to report changes below
        ' the watched folder too.
        IO.Directory.CreateDirectory(dir & "/sub")
        ' MainForm_Load reads Drive when it calls Watch, so the setting must be in place before
        ' the form's first Show.
        FileWatchXP.My.Settings.Drive = dir
        Dim main As FileWatchXP.MainForm = FileWatchXP.My.Forms.MainForm
        main.Show()
        IO.File.WriteAllText(dir & "/sub/new.txt", "x")
        PumpUntil(Function() main.Log.Text.Contains("new.txt"))
        Assert.Contains("Created: " & dir & "/sub/new.txt", main.Log.Text)
    End Sub

    <Fact>
    Public Sub ConfigApplyRepointsFileWatcherOrSaysWhyNot()
        Dim dir As String = NewFolder()
        Dim config As FileWatchXP.Config = FileWatchXP.My.Forms.Config
        config.Show()
        config.WatchDrive.Text = dir
        config.Apply.PerformClick()
        Assert.Equal(dir, FileWatchXP.My.Settings.Drive)
        Assert.Equal(dir, FileWatchXP.My.Forms.MainForm.FileWatcher.Path)

        ' A missing folder makes Watch catch the failure and log it, and the last assertion
        ' expects the watcher to keep its previous path.
        config.WatchDrive.Text = dir & "/missing"
        config.Apply.PerformClick()
        Assert.Contains("Cannot watch '" & dir & "/missing'", FileWatchXP.My.Forms.MainForm.Log.Text)
        Assert.Equal(dir, FileWatchXP.My.Forms.MainForm.FileWatcher.Path)
    End Sub
End Class
