Imports System.Reflection
Imports Microsoft.Win32

''' <summary>The jobs of the window, one test each, driven as a user drives them.</summary>
Public Class WindowTests
    <Fact>
    Public Sub Start_WindowOpensWithProductTitle()
        ' The program is started as its own process under mono, so this checks a real start rather
        ' than a window built by the test.
        Dim program As Process = Process.Start(New ProcessStartInfo("mono", """" & GetType(QRCodeSpecific).Assembly.Location & """") With {.UseShellExecute = False})
        Try
            Dim title As String = "Northwind QR-Code Image Generator Version 2020"
            Dim found As Boolean = False
            ' Up to 100 polls of the X window tree, 200 ms apart, give the window about 20 seconds
            ' to appear. The title is matched with its quotes, as xwininfo prints it.
            For i As Integer = 1 To 100
                Dim query As Process = Process.Start(New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                found = query.StandardOutput.ReadToEnd().Contains("""" & title & """")
                If found Then Exit For
                Threading.Thread.Sleep(200)
            Next
            Assert.True(found)
        Finally
            ' The process is killed in Finally, so a failed assertion leaves no window running.
            program.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub Start_LoadsLastRunSettings_PreviewAndDemoNotice()
        ' The key is emptied and given only two values, so every other setting starts at its
        ' default.
        Registry.CurrentUser.DeleteSubKeyTree(SettingsKey, False)
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(SettingsKey)
            key.SetValue("DataToEncode", "From last run")
            ' The stored enum name Ninety_Degrees must appear as 90 Degrees in the rotation box.
            key.SetValue("Orientation", "Ninety_Degrees")
        End Using
        Using form As QRCodeSpecific = OpenWindow(keepSettings:=True)
            Assert.Equal("From last run", form.txtDataToEncode.Text)
            Assert.Equal("90 Degrees", form.cboRotation.Text)
            ' Decoding the preview shows that the stored data was drawn as a symbol, not only put
            ' into the box.
            Assert.Equal("From last run", Decode(form.PicBox.Image))
            Assert.True(form.DemoText.Visible)
            Assert.True(form.DemoLinkLabel.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub DataToEncode_TypingSetsDataAndPreview_ClearsOtherGroups()
        Using form As QRCodeSpecific = OpenWindow()
            ' Fields of the contact and common groups are filled first, so the test can see that
            ' typing in Data To Encode empties them.
            form.tbFirstName.Text = "Ann"
            form.tbWebsiteCm.Text = "x.example"
            form.txtDataToEncode.Text = "Typed 123"
            Assert.Equal("Typed 123", form.Barcode.DataToEncode)
            Assert.Equal("Typed 123", Decode(form.PicBox.Image))
            Assert.Equal("", form.tbFirstName.Text)
            Assert.Equal("", form.tbWebsiteCm.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Contact_ElevenFieldsBuildMecard_ClearOtherGroups()
        Using form As QRCodeSpecific = OpenWindow()
            ' A common-encoding field is filled first. Filling any contact field empties it, as
            ' the last assertion checks.
            form.tbTextCm.Text = "555"
            form.tbFirstName.Text = "Ann"
            form.tbLastName.Text = "Lee"
            form.tbCompany.Text = "Northwind"
            form.tbPosition.Text = "Buyer"
            form.tbWorkNumber.Text = "555-0100"
            form.tbEmail.Text = "ann@northwind.example"
            form.tbWebsite.Text = "northwind.example"
            form.tbAddress.Text = "1 Main St"
            form.tbCity.Text = "Springfield"
            form.tbState.Text = "IL"
            form.tbZip.Text = "12345"
            Dim card As String = "MECARD:N:Lee,Ann;ORG:Northwind;NOTE:Buyer;TEL:555-0100;EMAIL:ann@northwind.example;URL:http://northwind.example;ADR:1 Main St,Springfield,IL 12345;"
            Assert.Equal(card, form.Barcode.DataToEncode)
            Assert.Equal(card, Decode(form.PicBox.Image))
            Assert.Equal("", form.txtDataToEncode.Text)
            Assert.Equal("", form.tbTextCm.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CommonEncoding_OneFieldAtATime_EachWithItsPrefix()
        Using form As QRCodeSpecific = OpenWindow()
            form.tbTextCm.Text = "555-0100"
            Assert.Equal("sms:555-0100", form.Barcode.DataToEncode)
            form.tbEmailCm.Text = "a@b.example"
            Assert.Equal("mailto:a@b.example", form.Barcode.DataToEncode)
            Assert.Equal("", form.tbTextCm.Text)
            form.tbWorkNumberCm.Text = "555-0199"
            Assert.Equal("TEL:555-0199", form.Barcode.DataToEncode)
            form.tbWebsiteCm.Text = "northwind.example"
            ' The website case is checked through the decoded preview, so the drawn symbol must
            ' carry the prefix too.
            Assert.Equal("http://northwind.example", Decode(form.PicBox.Image))
            Assert.Equal("", form.tbWorkNumberCm.Text & form.tbEmailCm.Text & form.txtDataToEncode.Text)
        End Using
    End Sub

    <Fact>
    Public Sub BarcodeProperties_CombosBoxesAndTilde_ReachTheSymbol()
        Using form As QRCodeSpecific = OpenWindow()
            ' Metric is set so that the margin and X boxes below are read as centimetres.
            form.mnuSetToMetric.PerformClick()
            ' With tilde processing on, ~066 is read as the character with decimal code 66, which
            ' is B, so the symbol holds ABC.
            form.txtDataToEncode.Text = "A~066C"
            ' The combo items are upper case, and the barcode reports the matching enum names
            ' Byte, V05 and H.
            form.cboEncodingMode.SelectedItem = "BYTE"
            form.cboVersions.SelectedItem = "V05"
            form.cboErrorCorrectionLevel.SelectedItem = "H"
            form.txtTopMargin.Text = "0.5"
            form.txtLeftMargin.Text = "1"
            form.txtXCM.Text = "0.1"
            form.ApplyTilde.Checked = True
            Assert.Equal("Byte V05 H", String.Join(" ", form.Barcode.EncodingMode, form.Barcode.Version, form.Barcode.ErrorCorrection))
            Assert.Equal(0.5F, form.Barcode.TopMarginCM)
            Assert.Equal(1.0F, form.Barcode.LeftMarginCM)
            ' With 0.1 cm modules, version 5's 37 modules make 3.7 cm. The two 1 cm margins bring
            ' the width to 5.7 cm, and 5.7 × 96 / 2.54 is about 215.4, so 215 pixels.
            Assert.Equal(0.1F, form.Barcode.XDimensionCM)
            ' Version 5 is 37 modules of 1 mm with 1 cm either side, at 96 DPI.
            Assert.Equal(CInt(5.7 * 96 / 2.54), form.Barcode.BMPPicture.Width)
            Assert.Equal("ABC", Decode(form.PicBox.Image))
        End Using
    End Sub

    <Fact>
    Public Sub ImageAndColour_DpiOrientationColours_ColourChosenInDialog()
        Using form As QRCodeSpecific = OpenWindow()
            form.txtDataToEncode.Text = "Colours"
            form.TabControl1.SelectedTab = form.tabImageProps
            form.txtImageDPI.Text = "200"
            form.cboRotation.SelectedItem = "90 Degrees"
            ' Each button uses whatever dialog is in ColorDialog1 when it is pressed, so the
            ' picker is swapped before each press.
            form.ColorDialog1 = New ColourPicked With {.Chosen = Color.FromArgb(255, 0, 0, 128)}
            form.btnSetBarColor.PerformClick()
            form.ColorDialog1 = New ColourPicked With {.Chosen = Color.FromArgb(255, 255, 255, 200)}
            form.btnSetBackgroundColor.PerformClick()
            Assert.Equal(Color.FromArgb(255, 0, 0, 128), form.lblBarColor.BackColor)
            ' BMPPicture carries the DPI typed. Its corner pixel, in the margin outside the
            ' symbol, has the background colour.
            Dim picture As Bitmap = form.Barcode.BMPPicture
            Assert.Equal(200.0F, picture.HorizontalResolution)
            Assert.Equal(Color.FromArgb(255, 255, 255, 200), picture.GetPixel(0, 0))
            ' Turned clockwise: the symbol's top-left finder stands right of its bottom-left one.
            Dim finders() As ZXing.ResultPoint = New ZXing.BarcodeReader().Decode(picture).ResultPoints
            ' ZXing lists a QR symbol's finder points bottom-left first, then top-left. A
            ' clockwise quarter turn puts the second one more than a third of the width to the
            ' right of the first.
            Assert.True(finders(1).X - finders(0).X > picture.Width / 3)
            Assert.Equal("Colours", Decode(form.PicBox.Image))
        End Using
    End Sub

    <Fact>
    Public Sub Caption_TextFontColourAlignmentSpace_FontChosenInDialog()
        Using form As QRCodeSpecific = OpenWindow()
            form.mnuSetToMetric.PerformClick()
            ' The height with no captions is kept so it can be compared once captions are added.
            Dim plain As Integer = form.Barcode.BMPPicture.Height
            form.TabControl1.SelectedTab = form.tabCaptionProps
            form.txtUpperCaption.Text = "TOP"
            form.txtBottomCaption.Text = "BOTTOM"
            ' FontPicked hands the form an 8-point font without showing a dialog. The colour
            ' picked next goes only to the upper caption.
            form.FontDialog1 = New FontPicked With {.Chosen = New Font(FontFamily.GenericSansSerif, 8)}
            form.cmdCaptionFont.PerformClick()
            form.ColorDialog1 = New ColourPicked With {.Chosen = Color.FromArgb(255, 200, 0, 0)}
            form.cmdSetUpperColor.PerformClick()
            ' Left alignment reaches the barcode as Near.
            form.cboUpperAlignment.SelectedItem = "Left"
            form.txtUpperSpace.Text = "0.5"
            Assert.Equal("TOP|BOTTOM|8|Near|0.5", String.Join("|", form.Barcode.CaptionAbove, form.Barcode.CaptionBelow, form.Barcode.CaptionFontAbove.Size, form.Barcode.CaptionTopAlignment, form.Barcode.CaptionTopSpace))
            Dim picture As Bitmap = form.Barcode.BMPPicture
            ' The 0.5 cm caption space alone is about 18.9 pixels at 96 DPI, so the picture must
            ' have grown by more than that.
            Assert.True(picture.Height > plain + 0.5 * 96 / 2.54)
            ' The red upper caption starts at the left edge of the band above the symbol.
            Dim leftmost As Integer = picture.Width
            ' Rows down to 1.2 cm, about 45 pixels, cover the band above the symbol. A pixel
            ' counts as red when R is above 150 and G is below 100.
            For y As Integer = 0 To CInt(1.2 * 96 / 2.54)
                For x As Integer = 0 To picture.Width - 1
                    If picture.GetPixel(x, y).R > 150 AndAlso picture.GetPixel(x, y).G < 100 Then leftmost = Math.Min(leftmost, x)
                Next
            Next
            ' Left alignment puts the first red pixel within the left quarter of the width.
            Assert.InRange(leftmost, 0, picture.Width \ 4)
            ' The preview, a metafile, shows it above the symbol too.
            Dim preview As New Bitmap(form.PicBox.Image.Width, form.PicBox.Image.Height)
            ' The metafile preview is drawn onto white at its own size so that its pixels can be
            ' read.
            Using g As Graphics = Graphics.FromImage(preview)
                g.Clear(Color.White)
                g.DrawImage(form.PicBox.Image, 0, 0, preview.Width, preview.Height)
            End Using
            ' Both scans run from top to bottom. firstRed is the first row with a red pixel, and
            ' firstDark is the first row with a near-black one, which belongs to the symbol.
            Dim firstRed As Integer = -1, firstDark As Integer = -1
            For y As Integer = 0 To preview.Height - 1
                For x As Integer = 0 To preview.Width - 1
                    Dim c As Color = preview.GetPixel(x, y)
                    If firstRed < 0 AndAlso c.R > 150 AndAlso c.G < 100 Then firstRed = y
                    If firstDark < 0 AndAlso c.GetBrightness() < 0.2 Then firstDark = y
                Next
            Next
            ' The caption's first row must come before the symbol's first dark row.
            Assert.InRange(firstRed, 0, firstDark - 1)
        End Using
    End Sub

    <Fact>
    Public Sub UnitOfMeasure_BoxesConvertedAndRelabelled()
        Using form As QRCodeSpecific = OpenWindow()
            ' The values are typed in centimetres, and the boxes are converted in place each time
            ' the unit changes.
            form.mnuSetToMetric.PerformClick()
            form.txtLeftMargin.Text = "2.54"
            form.txtXCM.Text = "0.0254"
            form.mnuSetToInches.PerformClick()
            ' 2.54 cm is 1 in, and 0.0254 cm is 0.01 in, shown as 10 mils.
            Assert.Equal("1", form.txtLeftMargin.Text)
            Assert.Equal("10", form.txtXCM.Text)
            Assert.Equal("Barcode Properties (in inches)", form.GroupBox1.Text)
            Assert.Equal("X Dim (MILS)", form.lblXDim.Text)
            form.mnuSetToMetric.PerformClick()
            Assert.Equal("2.54", form.txtLeftMargin.Text)
            ' Back in metric, the X box reads .025, without a leading zero.
            Assert.Equal(".025", form.txtXCM.Text)
            Assert.Equal("Barcode Properties (in CM)", form.GroupBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub GenerateImageFile_SaveDialogAnswered_NineTypesAtTheDpiShown()
        Dim folder As String = NewFolder()
        Using form As QRCodeSpecific = OpenWindow()
            form.txtDataToEncode.Text = "Saved"
            form.txtImageDPI.Text = "150"
            ' Filter indexes 1 to 9 give these kinds in this order. The ninth is saved from the
            ' menu instead of the button, so both paths are used.
            Dim kinds() As String = {"JPEG", "TIFF", "BMP", "PNG", "WMF", "EMF", "EXIF", "GIF", "1BMP"}
            For i As Integer = 1 To 9
                Dim path As String = IO.Path.Combine(folder, "image" & i)
                AnswerFileDialog(path, i)
                If i = 9 Then form.mnuSaveImage.PerformClick() Else form.btnGenerateImagefile.PerformClick()
                ' Each name is typed without an extension, so the file is found by its prefix and
                ' its kind is checked from its first bytes.
                Assert.Equal(kinds(i - 1), FileKind(Directory.GetFiles(folder, "image" & i & "*").Single()))
            Next
            Dim png As String = Directory.GetFiles(folder, "image4*").Single()
            Assert.Equal("Saved", DecodeFile(png))
            ' Version 1 is 21 modules, with a margin either side, at 150 DPI.
            Using image As Image = Image.FromFile(png)
                ' The left margin stands for both sides. Centimetres times 150/2.54 give the width
                ' in pixels.
                Assert.Equal(CInt((21 * form.Barcode.XDimensionCM + 2 * form.Barcode.LeftMarginCM) * 150 / 2.54), image.Width)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CopyToClipboard_MetafileOrBitmapAsTheOptionSays()
        Using form As QRCodeSpecific = OpenWindow()
            form.txtDataToEncode.Text = "Copied"
            form.txtImageDPI.Text = "300"
            ' With the metafile option set, the clipboard must offer other programs a PIXMAP
            ' target.
            form.optIndMF.Checked = True
            form.btnCopy2Clip.PerformClick()
            ' Targets asks xclip while this process serves the clipboard, so the offer is seen
            ' from outside.
            Assert.Contains("PIXMAP", ClipboardOffer.Targets())
            Dim metafileCopy As Image = ClipboardOffer.Image()
            Assert.Equal("Copied", Decode(metafileCopy))
            ' The metafile copy has the preview's width. The bitmap copy, made from the menu, must
            ' instead have the width of the 300 DPI bitmap.
            Assert.Equal(form.PicBox.Image.Width, metafileCopy.Width)
            form.optBitmap.Checked = True
            form.mnuCopy.PerformClick()
            Dim bitmapCopy As Image = ClipboardOffer.Image()
            Assert.Equal("Copied", Decode(bitmapCopy))
            Assert.Equal(form.Barcode.BMPPicture.Width, bitmapCopy.Width)
        End Using
    End Sub
End Class

''' <summary>The window's jobs that go through a file, a printer, another program or the registry.</summary>
Public Class WindowFileTests
    <Fact>
    Public Sub PrintImage_PrinterChosenInDialog_PageHoldsTitleAndBarcode()
        ' The test expects the PDF printer to write into a PDF folder in the home folder. Files
        ' already there are noted so only the new one is read.
        Dim output As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Directory.CreateDirectory(output)
        Dim before() As String = Directory.GetFiles(output)
        Using form As QRCodeSpecific = OpenWindow()
            form.txtDataToEncode.Text = "Printed"
            Dim listed As New List(Of String)
            ' The printers dialog is answered with the printer it shows first, which must be PDF.
            WhenShown(Function(f)
                          Dim dialog As frmPrintersDialog = TryCast(f, frmPrintersDialog)
                          If dialog Is Nothing Then Return False
                          listed.Add(dialog.cboPrinter.Text)
                          dialog.btnOK.PerformClick()
                          Return True
                      End Function)
            form.btnPrintImage.PerformClick()
            Assert.Equal("PDF", listed.Single())
        End Using
        Dim pdf As String = Nothing
        ' Up to 150 polls, 200 ms apart, wait about 30 seconds for a new PDF that is not empty. A
        ' further half second lets the writing finish.
        For i As Integer = 1 To 150
            pdf = Directory.GetFiles(output, "*.pdf").Except(before).FirstOrDefault()
            If pdf IsNot Nothing AndAlso New FileInfo(pdf).Length > 0 Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Threading.Thread.Sleep(500)
        Dim page As String = Path.Combine(NewFolder(), "page")
        ' pdftoppm renders the single page at 150 DPI to page.png, which must hold a readable
        ' symbol.
        Process.Start(New ProcessStartInfo("pdftoppm", "-r 150 -png -singlefile """ & pdf & """ """ & page & """") With {.UseShellExecute = False}).WaitForExit()
        Assert.Equal("Printed", DecodeFile(page & ".png"))
    End Sub
End Class

Public Class WindowMoreTests
    <Fact>
    Public Sub GeneratorValues_SavedAndLoadedThroughFileDialogs()
        ' The values are saved in one window and loaded in another whose settings were cleared, so
        ' they can only come from the file.
        Dim file As String = Path.Combine(NewFolder(), "values.xml")
        Using form As QRCodeSpecific = OpenWindow()
            form.mnuSetToMetric.PerformClick()
            form.txtDataToEncode.Text = "Kept in XML"
            form.cboRotation.SelectedItem = "180 Degrees"
            form.txtLeftMargin.Text = "0.7"
            form.txtUpperCaption.Text = "Above"
            AnswerFileDialog(file)
            form.mnuSaveXMLFile.PerformClick()
            ' The data is written as a DataToEncode element.
            Assert.Contains("<DataToEncode>Kept in XML</DataToEncode>", IO.File.ReadAllText(file))
        End Using
        Using form As QRCodeSpecific = OpenWindow()
            form.mnuSetToMetric.PerformClick()
            AnswerFileDialog(file)
            form.mnuLoadXMLValues.PerformClick()
            Assert.Equal("Kept in XML", form.txtDataToEncode.Text)
            Assert.Equal("180 Degrees", form.cboRotation.Text)
            ' The 0.7 typed in metric comes back as 0.7 cm.
            Assert.Equal(0.7F, form.Barcode.LeftMarginCM)
            Assert.Equal("Above", form.Barcode.CaptionAbove)
            Assert.Equal("Kept in XML", Decode(form.PicBox.Image))
        End Using
    End Sub

    <Fact>
    Public Sub CreateMultipleBarcodes_ListChosenInDialog_ImagesBesideIt()
        Dim folder As String = NewFolder()
        ' First takes the default type, GIF, and the directive switches Second to PNG.
        File.WriteAllLines(Path.Combine(folder, "list.txt"), {"First", "IMAGE:PNG", "Second"})
        Using form As QRCodeSpecific = OpenWindow()
            AnswerFileDialog(Path.Combine(folder, "list.txt"))
            form.mnuCreateMultipleBarcodes.PerformClick()
            ' File names include the DPI box's text, whatever its starting value is.
            Dim dpi As String = form.txtImageDPI.Text
            Assert.Equal("First", DecodeFile(Path.Combine(folder, "1-First-" & dpi & "DPI.gif")))
            Assert.Equal("Second", DecodeFile(Path.Combine(folder, "2-Second-" & dpi & "DPI.png")))
            ' A save that fails (a folder holds the image's name) stops the batch with a message.
            Dim shown As New List(Of String)
            ' A folder with the first image's name makes that save fail. The message box is
            ' answered and its text is kept.
            File.Delete(Path.Combine(folder, "1-First-" & dpi & "DPI.gif"))
            Directory.CreateDirectory(Path.Combine(folder, "1-First-" & dpi & "DPI.gif"))
            AnswerFileDialog(Path.Combine(folder, "list.txt"))
            AnswerMessageBox(shown)
            form.mnuCreateMultipleBarcodes.PerformClick()
            ' Exactly one message box must report the failed batch.
            Assert.Contains("An error occured while trying to create the images.", shown.Single())
        End Using
    End Sub

    <Fact>
    Public Sub Help_ButtonAndMenu_OpenTheHelpFileBesideTheProgram()
        ' FakeOpener puts a script named xdg-open first on PATH. The script appends each argument
        ' it gets to a file.
        Dim opened As String = FakeOpener()
        Using form As QRCodeSpecific = OpenWindow()
            form.btnHelp.PerformClick()
            form.mnuHelpFile.PerformClick()
        End Using
        Dim help As String = Path.Combine(Path.GetDirectoryName(GetType(QRCodeSpecific).Assembly.Location), "Help.html")
        ' The button and the menu must each open the same Help.html beside the program's assembly,
        ' giving one line each.
        Assert.Equal({help, help}, WaitForLines(opened, 2))
        Assert.Contains("CREATEBARCODES+list.txt", File.ReadAllText(help))
    End Sub

    <Fact>
    Public Sub OnlineTutorialAndOrderLink_AddressShownWhenNothingOpensIt()
        Dim shown As New List(Of String)
        Using form As QRCodeSpecific = OpenWindow()
            ' Each AnswerMessageBox is armed just before the action that shows a box, so the boxes
            ' are read in order.
            AnswerMessageBox(shown)
            form.mnuOnlineTutorial.PerformClick()
            AnswerMessageBox(shown)
            ' The protected OnLinkClicked is called through reflection to raise LinkClicked for
            ' the first link, as a click would.
            GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.DemoLinkLabel, {New LinkLabelLinkClickedEventArgs(form.DemoLinkLabel.Links(0))})
        End Using
        Assert.Equal(2, shown.Count)
        Assert.Contains("Please open http://www.barcodevendor.example/generator/qr-code.html#Tutorial", shown(0))
        ' The text is the box's title, a colon and the message, as AnswerMessageBox joins them.
        Assert.Equal("How to order: Please visit http://www.barcode-vendor.example/generator/#ORDER to place your order", shown(1))
    End Sub

    <Fact>
    Public Sub About_ShowsProductAndVersion_ClosedByOk()
        Dim shown As New List(Of String)
        Using form As QRCodeSpecific = OpenWindow()
            ' The About window is answered by reading its product label and pressing OK.
            WhenShown(Function(f)
                          Dim about As frmAbout = TryCast(f, frmAbout)
                          If about Is Nothing Then Return False
                          shown.Add(about.lblProduct.Text)
                          about.btnOK.PerformClick()
                          Return True
                      End Function)
            form.mnuAbout.PerformClick()
        End Using
        ' Product and version are on two lines, joined by CR LF.
        Assert.Equal("Northwind QR-Code Image Generator" & vbCrLf & "Version 2020.0.0", shown.Single())
    End Sub

    <Fact>
    Public Sub ClosingTheWindow_StoresSettingsForTheNextStart()
        Using form As QRCodeSpecific = OpenWindow()
            form.txtDataToEncode.Text = "Next time"
            form.cboRotation.SelectedItem = "270 Degrees"
            ' An empty DPI box is stored as it is and comes back empty.
            form.txtImageDPI.Text = ""
            ' Close runs the closing code that writes the registry, and the next window keeps
            ' those settings.
            form.Close()
        End Using
        Using form As QRCodeSpecific = OpenWindow(keepSettings:=True)
            Assert.Equal("", form.txtImageDPI.Text)
            Assert.Equal("Next time", form.txtDataToEncode.Text)
            Assert.Equal("270 Degrees", form.cboRotation.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FileExit_StoresSettingsForTheNextStart()
        Using form As QRCodeSpecific = OpenWindow()
            form.txtDataToEncode.Text = "After exit"
            ' Exit must store the settings as closing does. The key is read directly rather than
            ' through a new window.
            form.mnuExit.PerformClick()
        End Using
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(SettingsKey)
            Assert.Equal("After exit", key.GetValue("DataToEncode"))
        End Using
    End Sub
End Class
