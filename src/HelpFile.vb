''' <summary>
''' The program's help file, Help.html, which ships beside the program.
''' </summary>
Public Class HelpFile
    ''' <summary>
    ''' Opens the help file with the system's opener (xdg-open under Mono). Throws when the file
    ''' is missing or nothing opens it, so that the caller's message shows.
    ''' </summary>
    Public Shared Sub Open()
        Dim path As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(HelpFile).Assembly.Location), "Help.html")
        If Not IO.File.Exists(path) Then Throw New IO.FileNotFoundException("The help file is missing.", path)
        Try
            Process.Start(path)
        Catch ex As System.ComponentModel.Win32Exception
            ' Mono opens no file by its type; the desktop's opener does.
            Process.Start(New ProcessStartInfo("xdg-open", """" & path & """") With {.UseShellExecute = False})
        End Try
    End Sub
End Class
