'Stand-in for the VB6 FileListBox of the Visual Basic compatibility library, which this machine
'lacks: a ListBox whose Path lists the names of the files in that folder.
Public Class FileListBox
    Inherits ListBox

    Private folder As String = ""

    Public Property Path() As String
        Get
            Return folder
        End Get
        Set(ByVal value As String)
            Items.Clear()
            For Each f As String In IO.Directory.GetFiles(value)
                Items.Add(IO.Path.GetFileName(f))
            Next
            folder = value
        End Set
    End Property
End Class
