''' <summary>
''' Text helpers that load strings into unseen RichTextBox controls so the Lines property can split
''' them, then rebuild the output with a line break after each line. TextMix and ReverseList work
''' line by line, and WordSplit turns spaces into carriage returns. Purify drops repeated lines over
''' several passes while a small borderless window shows its progress.
''' </summary>
Public Class MyText
    'Join two texts, line by line or as whole blocks
    Public Shared Function TextMix(ByVal Text1 As String, ByVal Text2 As String, ByVal Mixstr As String, ByVal ByLine As Boolean)
        Dim i As Integer
        Dim result As String = ""
        Dim first As New RichTextBox
        Dim second As New RichTextBox
        first.Text = Text1
        second.Text = Text2
        If ByLine = True Then
            ' A text that ends with a line break has an empty last line, which is not mixed.
            For i = 0 To first.Lines.Length - If(first.Text.EndsWith(vbLf), 2, 1)
                ' Second must have at least as many lines as first, or GetValue throws. Lines
                ' 'a','b' mixed with '1','2' and Mixstr '-' give 'a-1' and 'b-2', each followed by
                ' a break. An empty Text1 gives an empty result.
                result += first.Lines.GetValue(i) & Mixstr & second.Lines.GetValue(i) & vbCr
            Next i
        Else
            ' Whole-block mode puts Mixstr on its own line between the two texts.
            result = first.Text & vbCr & Mixstr & vbCr & second.Text
        End If
        Return result
    End Function

    'Return the lines in reverse order
    Public Shared Function ReverseList(ByVal Text As String)
        Dim i As Integer
        Dim source As New RichTextBox
        Dim target As New RichTextBox
        source.Text = Text
        target.Clear()
        ' Each line gets a break after it, so a non-empty result ends with one. If the input ends
        ' with a break, its empty last line moves to the top.
        For i = source.Lines.Length - 1 To 0 Step -1
            target.Text += source.Lines.GetValue(i) & vbCr
        Next i
        Return target.Text
    End Function

    'Put every word on its own line
    Public Shared Function WordSplit(ByVal Text As String)
        ' Only spaces are replaced, so runs of spaces give empty lines and tabs stay as they are.
        Dim result As String = Text.Replace(" "c, ControlChars.Cr)
        Return result
    End Function

    'Remove repeated lines, showing progress in a small window
    Public Shared Function Purify(ByVal Text As String, ByVal Times As Integer)
        Dim phase As Integer
        Dim frm As New Form
        Dim source As New RichTextBox
        Dim buffer As New RichTextBox
        Dim items As New ListBox
        Dim progress As New ProgressBar
        Dim status As New Label
        Dim border As New Panel
        Dim last, inner, outer As Integer
        Dim result As String

        With frm
            .Width = 240
            .Height = 55
            .Text = "Text cleaner"
            .UseWaitCursor = True
            .Cursor = Cursors.WaitCursor
            .StartPosition = FormStartPosition.CenterScreen
            .ShowInTaskbar = False
            .FormBorderStyle = FormBorderStyle.None
        End With

        source.Height = 0
        source.Width = 0
        source.WordWrap = False
        buffer.Height = 0
        buffer.Width = 0
        buffer.WordWrap = False
        items.Height = 0
        items.Width = 0

        With status
            .Text = "Cleaning text file: "
            .TextAlign = ContentAlignment.MiddleCenter
            .Width = 216
            .Height = 13
            .Top = 8
            .Left = 11
        End With
        With border
            .Height = frm.Height
            .Width = frm.Width
            .BorderStyle = BorderStyle.FixedSingle
        End With
        With progress
            .Style = ProgressBarStyle.Continuous
            .Height = 19
            .Width = 216
            .Left = 12
            .Top = 25
        End With
        With frm.Controls
            .Add(source)
            .Add(buffer)
            .Add(status)
            .Add(items)
            .Add(progress)
            ' Added last, the panel sits behind the other controls and draws the frame around the
            ' window.
            .Add(border)
        End With

        ' Show is non-modal, so the method keeps running while the window is visible.
        frm.Show()
        status.Text = "Loading text..."
        buffer.Text = Text

        ' Each phase reloads the text built by the previous one. If Times is 0 or less, the loaded
        ' text comes back without any lines removed.
        For phase = 1 To Times
            source.Text = buffer.Text
            ' Refresh repaints right away, because the loops never stop to process messages in
            ' between.
            frm.Refresh()
            last = source.Lines.Length - 1
            ' Maximum is the last index (0 for an empty text), and the guarded increments keep
            ' Value within it.
            progress.Maximum = Math.Max(last, 0)
            items.Items.Clear()
            For outer = 0 To source.Lines.Length - 1
                items.Items.Add(source.Lines.GetValue(outer))
                If progress.Value < progress.Maximum Then
                    progress.Value += 1
                End If
                frm.Refresh()
            Next outer
            progress.Value = 0
            status.Text = "Cleaning text... Phase: " & phase & "/" & Times

            ' For an empty text, last is -1, so the array and the loops below are empty. Only
            ' later copies are flagged, so the first occurrence stays: lines 'a','b','a' flag
            ' index 2 only.
            Dim duplicate(last) As Boolean
            For outer = 0 To last
                For inner = outer + 1 To last
                    frm.Refresh()
                    If source.Lines.GetValue(outer) = source.Lines.GetValue(inner) Then
                        duplicate(inner) = True
                    End If
                Next inner
                If progress.Value < progress.Maximum Then
                    progress.Value += 1
                End If
                frm.Refresh()
            Next outer
            ' Removing from the highest index down keeps the lower item indexes matching their
            ' flags.
            For outer = last To 0 Step -1
                If duplicate(outer) Then items.Items.RemoveAt(outer)
            Next outer

            buffer.Clear()
            ' The kept lines are written back in order, each followed by a break, as input for the
            ' next phase.
            For outer = 0 To items.Items.Count - 1
                buffer.Text += items.Items(outer) & vbCr
                frm.Refresh()
            Next outer
        Next phase

        result = buffer.Text
        frm.Dispose()
        Return result
    End Function
End Class
