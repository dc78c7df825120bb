Imports System.Reflection
Imports Microsoft.Win32
Imports ZXing

''' <summary>What the tests share: a fresh window, the QR decoder and the file-type check.</summary>
Module Helpers
    ''' <summary>The program's registry key, read from the program itself.</summary>
    Public ReadOnly Property SettingsKey As String
        Get
            Return CStr(GetType(CommonImpementation).GetField("CompleteSubKey", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing))
        End Get
    End Property

    ''' <summary>Clears the stored settings, then opens the window as the program does.</summary>
    Public Function OpenWindow(Optional ByVal keepSettings As Boolean = False) As QRCodeSpecific
        If Not keepSettings Then Registry.CurrentUser.DeleteSubKeyTree(SettingsKey, False)
        Dim form As New QRCodeSpecific()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>The text of the QR symbol in the image; a metafile is drawn four times its size.</summary>
    Public Function Decode(ByVal image As Image) As String
        Dim scale As Integer = If(TypeOf image Is Imaging.Metafile, 4, 1)
        Using bmp As New Bitmap(image.Width * scale + 40, image.Height * scale + 40)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.DrawImage(image, 20, 20, image.Width * scale, image.Height * scale)
            End Using
            Dim result As Result = New BarcodeReader() With {.AutoRotate = True}.Decode(bmp)
            Return If(result Is Nothing, Nothing, result.Text)
        End Using
    End Function

    Public Function DecodeFile(ByVal path As String) As String
        Using image As Image = System.Drawing.Image.FromStream(New MemoryStream(File.ReadAllBytes(path)))
            Return Decode(image)
        End Using
    End Function

    ''' <summary>The file's type, as its first bytes tell it.</summary>
    Public Function FileKind(ByVal path As String) As String
        Dim b() As Byte = File.ReadAllBytes(path)
        If b(0) = &HFF AndAlso b(1) = &HD8 Then Return If(b(3) = &HE1, "EXIF", "JPEG")
        If b(0) = &H89 AndAlso b(1) = &H50 Then Return "PNG"
        If b(0) = &H47 AndAlso b(1) = &H49 Then Return "GIF"
        If b(0) = &H49 AndAlso b(1) = &H49 Then Return "TIFF"
        If b(0) = &HD7 AndAlso b(1) = &HCD Then Return "WMF"
        If b(0) = 1 AndAlso b(40) = &H20 AndAlso b(41) = &H45 Then Return "EMF"
        If b(0) = &H42 AndAlso b(1) = &H4D Then Return If(b(28) = 1, "1BMP", "BMP")
        Return "?"
    End Function

    ''' <summary>A new empty folder for a test's files.</summary>
    Public Function NewFolder() As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "qrtests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(path)
        Return path
    End Function
End Module

''' <summary>Answers modal windows as a user would, from a timer that the window's own loop runs.</summary>
Module Answers
    ''' <summary>Once a visible window that <paramref name="answer"/> takes shows, answers it, half
    ''' a second on, when the file dialog's thumbnail thread is done with the window.</summary>
    Public Sub WhenShown(ByVal answer As Func(Of Form, Boolean))
        Dim t As New Timer() With {.Interval = 500}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                   If f.Visible AndAlso answer(f) Then
                                       t.Dispose()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>In the next file dialog: picks the type (1-based; 0 keeps it), types the name and
    ''' clicks Save or Open. The name first seen in the dialog goes to <paramref name="suggested"/>.</summary>
    Public Sub AnswerFileDialog(ByVal path As String, Optional ByVal filterIndex As Integer = 0, Optional ByVal suggested As List(Of String) = Nothing)
        Dim typePicked As Boolean = False
        WhenShown(Function(f)
                      Dim combos() As ComboBox = f.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).ToArray()
                      If combos.Length <> 2 Then Return False
                      If Not typePicked Then
                          ' The type first; the list it refreshes makes thumbnails, so Save waits a tick.
                          If suggested IsNot Nothing Then suggested.Add(combos(1).Text)
                          If filterIndex > 0 Then combos(0).SelectedIndex = filterIndex - 1
                          typePicked = True
                          Return False
                      End If
                      combos(1).Text = path
                      f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                      Return True
                  End Function)
    End Sub

    ''' <summary>Reads the next message box's text into <paramref name="shown"/> and closes it.</summary>
    Public Sub AnswerMessageBox(ByVal shown As List(Of String))
        WhenShown(Function(f)
                      Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                      If text Is Nothing Then Return False
                      shown.Add(f.Text & ": " & CStr(text.GetValue(f)))
                      f.Close()
                      Return True
                  End Function)
    End Sub

    ''' <summary>A colour dialog whose user picks <see cref="Chosen"/>.</summary>
    Public Class ColourPicked
        Inherits ColorDialog
        Public Chosen As Color
        Protected Overrides Function RunDialog(ByVal hwndOwner As IntPtr) As Boolean
            Color = Chosen
            Return False
        End Function
    End Class

    ''' <summary>A font dialog whose user picks <see cref="Chosen"/>.</summary>
    Public Class FontPicked
        Inherits FontDialog
        Public Chosen As Font
        Protected Overrides Function RunDialog(ByVal hwndOwner As IntPtr) As Boolean
            Font = Chosen
            Return False
        End Function
    End Class
End Module

''' <summary>What the clipboard offers other programs.</summary>
Module ClipboardOffer
    ''' <summary>The image that Mono's X11 driver keeps to serve to other programs.</summary>
    Public Function Image() As Image
        Dim x11 As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11")
        Dim data As Object = x11.GetField("Clipboard", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(data.GetType().GetField("image_source", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(data), Image)
    End Function

    ''' <summary>The targets that another program (xclip) is offered, while this one serves them;
    ''' the first request is at times refused while the driver takes the clipboard.</summary>
    Public Function Targets() As String
        For attempt As Integer = 1 To 5
            Dim offered As String = AskXclip()
            If offered <> "" Then Return offered
        Next
        Return ""
    End Function

    Private Function AskXclip() As String
        Dim xclip As Process = Process.Start(New ProcessStartInfo("xclip", "-selection clipboard -o -t TARGETS") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output As Threading.Tasks.Task(Of String) = xclip.StandardOutput.ReadToEndAsync()
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do Until xclip.HasExited OrElse watch.ElapsedMilliseconds > 10000
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return output.Result
    End Function
End Module

''' <summary>A stand-in for the desktop's opener (xdg-open), first on the PATH: it writes down what it
''' is asked to open.</summary>
Module Opener
    Public Function FakeOpener() As String
        Dim folder As String = NewFolder()
        Dim script As String = Path.Combine(folder, "xdg-open")
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & folder & "/opened""" & vbLf)
        Process.Start("chmod", "+x """ & script & """").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", folder & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return Path.Combine(folder, "opened")
    End Function

    Public Function WaitForLines(ByVal file As String, ByVal count As Integer) As String()
        For i As Integer = 1 To 50
            If IO.File.Exists(file) AndAlso IO.File.ReadAllLines(file).Length >= count Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return If(IO.File.Exists(file), IO.File.ReadAllLines(file), {})
    End Function
End Module
