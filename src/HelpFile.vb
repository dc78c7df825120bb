''' <summary>
''' The program's help file, Help.html, which ships beside the program.
''' </summary>
Public Class HelpFile
    ''' <summary>
    ''' Opens the help file with the system's opener. Throws when the file is missing or nothing
    ''' opens it, so that the caller's message shows.
    ''' </summary>
    Public Shared Sub Open()
        Dim path As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(HelpFile).Assembly.Location), "Help.html")
        If Not IO.File.Exists(path) Then Throw New IO.FileNotFoundException("The help file is missing.", path)
        Process.Start(path)
    End Sub
End Class
