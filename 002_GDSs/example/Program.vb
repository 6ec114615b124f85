Module Program
    'Usage: Example.exe <grouped file> <target folder> <password>
    Sub Main(ByVal args As String())
        GDSs.GreenGroup.Ungroup(args(0), args(1), args(2), True, New Form)
        Console.WriteLine(IO.File.ReadAllText(args(1) & "\" & args(0).Remove(0, args(0).LastIndexOf("\") + 1) & ".ungroup.log").Replace(vbCr, Environment.NewLine))
    End Sub
End Module
