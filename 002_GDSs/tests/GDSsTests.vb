'Run under a display (xvfb-run) with MONO_IOMAP=all: the library builds paths with backslashes.
Public Class GreenGroupTests
    ''' <summary>
    ''' Mirrors Xxcrypt.Decrypting: UTF-16 bytes, TripleDES in ECB keyed with the 16-byte MD5 of the
    ''' password, then Base64; the padding is left at the provider's default, PKCS7, which is what
    ''' the decryptor expects.
    ''' </summary>
    Private Shared Function Encrypt(ByVal Plain As String, ByVal Password As String) As String
        Dim des As New Security.Cryptography.TripleDESCryptoServiceProvider
        des.Key = New Security.Cryptography.MD5CryptoServiceProvider().ComputeHash(Text.Encoding.Unicode.GetBytes(Password))
        des.Mode = Security.Cryptography.CipherMode.ECB
        Dim b() As Byte = Text.Encoding.Unicode.GetBytes(Plain)
        Return Convert.ToBase64String(des.CreateEncryptor().TransformFinalBlock(b, 0, b.Length))
    End Function

    'Write a grouped file of the given entries in a new folder and return that folder, backslash style
    Private Shared Function MakeGroup(ByVal Password As String, ByVal Names() As String, ByVal Texts() As String) As String
        ' Slashes become backslashes so that these paths read like the ones the library builds by
        ' joining with backslashes.
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString()).Replace("/", "\")
        IO.Directory.CreateDirectory(dir)
        ' The first line holds every entry name joined by LF, with a trailing LF; each later line
        ' holds one entry's text, in the same order as the names. For example, {"a.txt", "b.txt"}
        ' encrypts "a.txt" LF "b.txt" LF.
        Dim content As String = Encrypt(String.Join(vbLf, Names) & vbLf, Password)
        For Each t As String In Texts
            content &= vbLf & Encrypt(t, Password)
        Next
        ' Base64 never contains LF, so the LF separators stay unambiguous; the whole file is
        ' written as UTF-16 bytes.
        IO.File.WriteAllBytes(dir & "\in.gds", Text.Encoding.Unicode.GetBytes(content))
        Return dir
    End Function

    <Fact>
    Public Sub UngroupWritesEachEntryAndTheLog()
        Dim dir As String = MakeGroup("pw", {"a.txt", "b.txt"}, {"first", "second"})
        GreenGroup.Ungroup(dir & "\in.gds", dir & "\out", "pw", True, New Form)
        Assert.Equal("first", IO.File.ReadAllText(dir & "\out\a.txt"))
        Assert.Equal("second", IO.File.ReadAllText(dir & "\out\b.txt"))
        ' The log is named after the grouped file plus ".ungroup.log" and sits in the target
        ' folder, as Program.vb also expects.
        Assert.Contains("File 'b.txt' extracted.", IO.File.ReadAllText(dir & "\out\in.gds.ungroup.log"))
    End Sub

    <Fact>
    Public Sub UngroupRefusesWrongPasswordAndEntriesOutsideTarget()
        ' "..\x.txt" would resolve to dir\x.txt, one level above the target folder.
        Dim dir As String = MakeGroup("pw", {"..\x.txt", "a.txt"}, {"outside", "inside"})
        ' With the wrong password the decryption throws, and the test expects that to be logged in
        ' the target folder with nothing extracted.
        GreenGroup.Ungroup(dir & "\in.gds", dir & "\out", "wrong", True, New Form)
        Assert.Contains("Invalid file format or password", IO.File.ReadAllText(dir & "\out\in.gds.ungroup.log"))
        Assert.False(IO.File.Exists(dir & "\out\a.txt"))

        ' A second target keeps this run's log and files apart from the failed run's.
        GreenGroup.Ungroup(dir & "\in.gds", dir & "\out2", "pw", True, New Form)
        ' The escaping entry must not be written, while the entry after it still is.
        Assert.False(IO.File.Exists(dir & "\x.txt"))
        Assert.Equal("inside", IO.File.ReadAllText(dir & "\out2\a.txt"))
        Assert.Contains("File '..\x.txt' skipped", IO.File.ReadAllText(dir & "\out2\in.gds.ungroup.log"))
    End Sub
End Class

Public Class MyMathsTests
    <Fact>
    Public Sub RndNumAndGenerateIPStayInRange()
        ' RndNum and GenerateIP are random, so 50 rounds give each range check several chances to
        ' fail.
        For i As Integer = 1 To 50
            Dim n As Integer = MyMaths.RndNum(3, 5)
            Assert.InRange(n, 3, 5)
            Dim parts() As String = CStr(MyMaths.GenerateIP()).Split("."c)
            Assert.Equal(4, parts.Length)
            For Each p As String In parts
                Assert.InRange(CInt(p), 1, 255)
            Next
        Next
    End Sub

    <Fact>
    Public Sub CompareReturnsHigherOrLower()
        ' The larger value is expected when the flag is True and the smaller when it is False,
        ' whatever the argument order.
        Assert.Equal(7, MyMaths.Compare(3, 7, True))
        Assert.Equal(7, MyMaths.Compare(7, 3, True))
        Assert.Equal(3, MyMaths.Compare(3, 7, False))
        Assert.Equal(3, MyMaths.Compare(7, 3, False))
    End Sub
End Class

Public Class MyTextTests
    <Fact>
    Public Sub TextMixJoinsByLineAndByBlock()
        ' With True, line i of each text is joined by the separator and each pair ends in CR; a
        ' trailing LF on the inputs gives the same result as none.
        Assert.Equal("a-1" & vbCr & "b-2" & vbCr, MyText.TextMix("a" & vbLf & "b" & vbLf, "1" & vbLf & "2" & vbLf, "-", True))
        Assert.Equal("a-1" & vbCr & "b-2" & vbCr, MyText.TextMix("a" & vbLf & "b", "1" & vbLf & "2", "-", True))
        ' With False, the whole texts and the separator are joined by CR, with no trailing CR.
        Assert.Equal("a" & vbCr & "-" & vbCr & "b", MyText.TextMix("a", "b", "-", False))
    End Sub

    <Fact>
    Public Sub ReverseListAndWordSplit()
        Assert.Equal("c" & vbCr & "b" & vbCr & "a" & vbCr, MyText.ReverseList("a" & vbLf & "b" & vbLf & "c"))
        ' Each space becomes a CR, so the double space yields an empty line.
        Assert.Equal("one" & vbCr & "two" & vbCr & vbCr & "three", MyText.WordSplit("one two  three"))
    End Sub

    <Fact>
    Public Sub PurifyKeepsFirstOccurrences()
        ' Later duplicates are dropped and first-seen order is kept; empty input gives empty
        ' output.
        Assert.Equal("a" & vbCr & "b" & vbCr & "c" & vbCr, MyText.Purify("a" & vbLf & "b" & vbLf & "a" & vbLf & "c", 1))
        Assert.Equal("", MyText.Purify("", 1))
    End Sub
End Class

Public Class iDoTests
    ''' <summary>
    ''' Processes messages for a fixed time so that timer ticks and paints run.
    ''' </summary>
    Private Shared Sub Pump(ByVal Milliseconds As Integer)
        Dim until As Date = Now.AddMilliseconds(Milliseconds)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    <Fact>
    Public Sub MoveObjReachesItsTarget()
        Dim frm As New Form
        Dim b As New Button
        frm.Controls.Add(b)
        frm.Show()
        b.Location = New Point(0, 0)
        iDo.MoveObj(b, frm, 30, 10)
        Dim until As Date = Now.AddSeconds(10)
        ' The move is given up to 10 seconds to arrive.
        Do While b.Location <> New Point(30, 10) AndAlso Now < until
            Pump(20)
        Loop
        Assert.Equal(New Point(30, 10), b.Location)
        'Once there the timer stops, so a later move of the control stands
        b.Location = New Point(0, 0)
        Pump(200)
        Assert.Equal(New Point(0, 0), b.Location)
        frm.Dispose()
    End Sub

    'Count the pixels of a shown control that have the given colour, as the screen shows them
    Private Shared Function CountPixels(ByVal c As Control, ByVal Colour As Color) As Integer
        Dim bmp As New Bitmap(c.ClientSize.Width, c.ClientSize.Height)
        ' Reads what the screen shows over the client area, so the form must be visible and
        ' uncovered.
        Graphics.FromImage(bmp).CopyFromScreen(c.PointToScreen(Point.Empty), Point.Empty, c.ClientSize)
        Dim n As Integer
        For x As Integer = 0 To bmp.Width - 1
            For y As Integer = 0 To bmp.Height - 1
                ' Colours are compared by exact ARGB, so blended edge pixels don't count.
                If bmp.GetPixel(x, y).ToArgb() = Colour.ToArgb() Then n += 1
            Next
        Next
        Return n
    End Function

    <Fact>
    Public Sub EraserAndNiceTextPaintTheControl()
        Dim frm As New Form
        ' Manual placement keeps the whole form on screen for the capture.
        frm.StartPosition = FormStartPosition.Manual
        frm.Location = New Point(10, 10)
        frm.Size = New Size(300, 200)
        frm.Show()
        ' Gives the form time to paint before drawing over it.
        Pump(300)
        iDraw.Eraser(frm, Color.Red)
        Pump(100)
        ' More than half of the client area must be red.
        Assert.True(CountPixels(frm, Color.Red) > frm.ClientSize.Width * frm.ClientSize.Height \ 2)
        iDraw.NiceText.Shadow(frm, False, New Font(FontFamily.GenericSansSerif, 40), Color.Blue, Color.Lime, "Hi", 10, 10, 4)
        Pump(100)
        ' Only a few pixels of each colour are required, so the checks don't depend on font
        ' rendering.
        Assert.True(CountPixels(frm, Color.Blue) > 50)
        Assert.True(CountPixels(frm, Color.Lime) > 10)
        frm.Dispose()
    End Sub
End Class
