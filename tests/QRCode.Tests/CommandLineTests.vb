''' <summary>The command-line forms, run as a user runs them: the program with arguments, no window
''' left, exit code 0.</summary>
Public Class CommandLineTests
    ''' <summary>Runs the program in <paramref name="folder"/> and returns its exit code.</summary>
    Private Shared Function Run(ByVal folder As String, ByVal arguments As String) As Integer
        ' Runs the test assembly's program under mono from the given folder, so that relative file
        ' names in the arguments land there; the path is quoted to keep spaces in it.
        Dim start As New ProcessStartInfo("mono", """" & GetType(QRCodeSpecific).Assembly.Location & """ " & arguments) With {.UseShellExecute = False, .WorkingDirectory = folder}
        ' Under Mono this maps the backslash paths the program builds for managed file access.
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        Using program As Process = Process.Start(start)
            ' A program still running after 60 seconds is killed, so a hung window ends the test
            ' instead of stalling it.
            If Not program.WaitForExit(60000) Then program.Kill()
            Return program.ExitCode
        End Using
    End Function

    ''' <summary>Settings saved by the window: 200 DPI, turned 90 degrees, the lower caption on the right.</summary>
    Private Shared Function SavedSettings(ByVal folder As String) As String
        Dim file As String = Path.Combine(folder, "settings.xml")
        Using form As QRCodeSpecific = OpenWindow()
            ' These three values are what the later tests check: 200 in the batch file name and
            ' the image width, and the turn and alignment surviving a reload.
            form.txtImageDPI.Text = "200"
            form.cboRotation.SelectedItem = "90 Degrees"
            form.cboBottomAlignment.SelectedItem = "Right"
            AnswerFileDialog(file)
            form.mnuSaveXMLFile.PerformClick()
        End Using
        Return file
    End Function

    <Fact>
    Public Sub Data_OneImageTypedByExtension_JpegNamedAfterDataWhenNoneGiven()
        Dim folder As String = NewFolder()
        ' With data and a file name, the extension picks the image type.
        Assert.Equal(0, Run(folder, "NW-2020 out.png"))
        Assert.Equal("PNG", FileKind(Path.Combine(folder, "out.png")))
        Assert.Equal("NW-2020", DecodeFile(Path.Combine(folder, "out.png")))
        ' With only data, the file is named after the data and written as JPEG.
        Assert.Equal(0, Run(folder, "ABC123"))
        Assert.Equal("JPEG", FileKind(Path.Combine(folder, "ABC123.jpeg")))
        Assert.Equal("ABC123", DecodeFile(Path.Combine(folder, "ABC123.jpeg")))
    End Sub

    <Fact>
    Public Sub CreateBarcodes_BatchWithoutDialog()
        Dim folder As String = NewFolder()
        File.WriteAllLines(Path.Combine(folder, "list.txt"), {"One", "IMAGE:BMP", "Two"})
        ' Batch names are the line's number, its data and the DPI; an IMAGE: line changes the type
        ' for the lines after it, and the first line gets GIF.
        Assert.Equal(0, Run(folder, "CREATEBARCODES+list.txt"))
        Assert.Equal("One", DecodeFile(Path.Combine(folder, "1-One-96DPI.gif")))
        Assert.Equal("Two", DecodeFile(Path.Combine(folder, "2-Two-96DPI.bmp")))
    End Sub

    <Fact>
    Public Sub LoadValues_SavedSettingsThenOneImage()
        Dim folder As String = NewFolder()
        SavedSettings(folder)
        ' Arguments are joined by "+": first the settings file to load, then the data and the
        ' output name.
        Assert.Equal(0, Run(folder, "LOADVALUES+settings.xml+Loaded+loaded.png"))
        Using image As Image = image.FromFile(Path.Combine(folder, "loaded.png"))
            Assert.Equal("Loaded", Decode(image))
            ' At the saved 200 DPI: 21 modules of 0.059 cm and 0.2 cm either side.
            Assert.Equal(CInt((21 * 0.059 + 0.4) * 200 / 2.54), image.Width)
        End Using
    End Sub

    <Fact>
    Public Sub LoadValues_SavedSettingsThenBatch()
        Dim folder As String = NewFolder()
        SavedSettings(folder)
        File.WriteAllLines(Path.Combine(folder, "list.txt"), {"IMAGE:PNG", "Batch"})
        Assert.Equal(0, Run(folder, "LOADVALUES+settings.xml+CREATEBARCODES+list.txt"))
        Assert.Equal("Batch", DecodeFile(Path.Combine(folder, "1-Batch-200DPI.png")))
    End Sub

    <Fact>
    Public Sub CommandLineSplitting_TypeFromExtension_1BmpAndUnknownTypes()
        Dim folder As String = NewFolder()
        ' Each triple is the argument, the file expected and its kind: ".1bmp" writes a one-bit
        ' ".bmp", while an unknown extension or a second dot keeps the name but writes JPEG.
        For Each pair As String() In {({"a.gif", "a.gif", "GIF"}), ({"b.tiff", "b.tiff", "TIFF"}), ({"c.emf", "c.emf", "EMF"}), ({"d.wmf", "d.wmf", "WMF"}), ({"e.1bmp", "e.bmp", "1BMP"}), ({"f.abc", "f.abc", "JPEG"}), ({"my.file.png", "my.file.png", "JPEG"})}
            Assert.Equal(0, Run(folder, "Split " & pair(0)))
            Assert.Equal(pair(2), FileKind(Path.Combine(folder, pair(1))))
        Next
        ' The one-bit bitmap must still decode as the data.
        Assert.Equal("Split", DecodeFile(Path.Combine(folder, "e.bmp")))
    End Sub
End Class
