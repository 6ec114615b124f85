''' <summary>
''' Unpacks a grouped file into a target directory and can write a log of the steps. Ungroup reads
''' the whole file as UTF-16 text and passes its first line through Xxcrypt.Decrypting with the
''' password to get the entry names, one per line. Each later line goes through the same call and is
''' saved under the matching name. Every entry path is checked by ResolveEntryPath first, so a name
''' that resolves outside the target directory is skipped and logged. The messages collect in a
''' hidden RichTextBox that is saved at the end when SaveLog is set.
''' </summary>
Public Class GreenGroup
    'Split a grouped file back into its files
    Public Shared Function Ungroup(ByVal file As String, ByVal targetdir As String, ByVal password As String, ByVal SaveLog As Boolean, ByVal I As Form)
        Dim b() As Byte
        Dim log As New RichTextBox
        Dim list As New RichTextBox
        Dim names As New RichTextBox
        Dim temp As New RichTextBox

        log.Text &= "Creating output directory..." & vbCr
        Try
            ' If the directory already exists, or anything else fails here, control lands in the
            ' Catch and extraction still goes ahead.
            MkDir(targetdir)
            log.Text &= "Done. '" & targetdir & "' created." & vbCr & vbCr
        Catch ex As Exception
            log.Text &= "Omitting: Output directory already exist." & vbCr & vbCr
        End Try

        With temp
            .WordWrap = False
            .Width = 0 : .Height = 0
        End With
        With log
            .WordWrap = False
            .Width = 0 : .Height = 0
        End With
        I.Controls.Add(temp)
        I.Controls.Add(log)

        Try
            log.Text &= "Reading binary file: '" & file & vbCr
            log.Text &= "Done. " & vbCr & vbCr
            b = My.Computer.FileSystem.ReadAllBytes(file)
            list.Text = System.Text.Encoding.Unicode.GetString(b)

            log.Text &= "Decrypting file..." & vbCr
            names.Text = Xxcrypt.Decrypting(list.Lines.GetValue(0), password)
            log.Text &= "Done. " & vbCr & vbCr
        Catch ex As Exception
            log.Text &= "Error: Invalid file format or password." & vbCr & vbCr
            ' A failure to read or decrypt skips extraction but still reaches the step that saves
            ' the log.
            GoTo Vamoose
        End Try

        log.Text &= "Extracting files..." & vbCr
        Try
            Dim n As Integer
            ' Line n of the file pairs with name n - 1. With names 'a.txt' and 'b.txt' followed by
            ' a line break, Lines has length 3 and n runs from 1 to 2.
            For n = 1 To names.Lines.Length - 1
                temp.Text = Xxcrypt.Decrypting(list.Lines.GetValue(n), password)
                Dim outPath As String = ResolveEntryPath(targetdir, names.Lines.GetValue(n - 1))
                If outPath Is Nothing Then
                    log.Text += "File '" & names.Lines.GetValue(n - 1) & "' skipped: outside the output directory." & vbCr
                Else
                    temp.SaveFile(outPath, RichTextBoxStreamType.PlainText)
                    log.Text += "File '" & names.Lines.GetValue(n - 1) & "' extracted." & vbCr
                End If
            Next n
        Catch ex As Exception
            ' Any exception stops the remaining entries, and files already written stay on disk.
            log.Text &= "Error: The files are corrupted." & vbCr
        End Try

Vamoose:
        If SaveLog = True Then
            ' 'C:\in\pack.grp' gives the log name 'pack.grp.ungroup.log' inside targetdir.
            log.SaveFile(targetdir & "\" & file.Remove(0, file.LastIndexOf("\") + 1) & ".ungroup.log", RichTextBoxStreamType.PlainText)
        End If
        ' Disposing the two hidden boxes also takes them off the caller's form.
        temp.Dispose()
        log.Dispose()
        Return Nothing
    End Function

    'Return the full path of an entry inside baseDir, or Nothing if it would land outside
    Private Shared Function ResolveEntryPath(ByVal baseDir As String, ByVal entryName As String) As String
        ' Ending the root with a separator stops 'C:\out' from matching 'C:\outside\x'.
        Dim root As String = System.IO.Path.GetFullPath(baseDir & "\")
        If Not root.EndsWith(System.IO.Path.DirectorySeparatorChar) Then
            root &= System.IO.Path.DirectorySeparatorChar
        End If
        Dim full As String = System.IO.Path.GetFullPath(baseDir & "\" & entryName)
        ' The length check rejects an entry that resolves to the root itself. Under 'C:\out', the
        ' entry '..\x.txt' becomes 'C:\x.txt' and gets Nothing.
        If full.StartsWith(root, StringComparison.OrdinalIgnoreCase) AndAlso full.Length > root.Length Then
            Return full
        End If
        Return Nothing
    End Function
End Class
