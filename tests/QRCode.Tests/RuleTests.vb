Imports Microsoft.Win32

''' <summary>The rules that the jobs rest on, related cases grouped.</summary>
Public Class RuleTests
    <Fact>
    Public Sub Mecard_NameWebsiteAndAddressVariants()
        ' Each block empties the fields set by the block before it, so every assertion sees one
        ' small set of contact fields on its own. A name alone still gives the N: field.
        Using form As QRCodeSpecific = OpenWindow()
            form.tbLastName.Text = "Lee"
            Assert.Equal("MECARD:N:Lee;", form.Barcode.DataToEncode)
            form.tbLastName.Text = ""
            form.tbFirstName.Text = "Ann"
            form.tbWebsite.Text = "http://a.example"
            Assert.Equal("MECARD:N:Ann;URL:http://a.example;", form.Barcode.DataToEncode)
            form.tbFirstName.Text = ""
            form.tbWebsite.Text = ""
            ' Address and city alone give ADR:Street,Town, and the comma before the empty
            ' state-and-zip part is kept.
            form.tbAddress.Text = "Street"
            form.tbCity.Text = "Town"
            Assert.Equal("MECARD:ADR:Street,Town,;", form.Barcode.DataToEncode)
            form.tbAddress.Text = ""
            form.tbCity.Text = ""
            ' With every contact field empty, only the MECARD: prefix is left in the data.
            Assert.Equal("MECARD:", form.Barcode.DataToEncode)
            ' A common-encoding field replaces the whole contact card. Typing in it also empties
            ' the contact fields, as the last assertion checks.
            form.tbWebsiteCm.Text = "http://b.example"
            Assert.Equal("http://b.example", form.Barcode.DataToEncode)
            Assert.Equal("", form.tbZip.Text & form.tbFirstName.Text)
        End Using
    End Sub

    <Fact>
    Public Sub MarginSpaceAndXBoxes_RangeRulesInEitherUnit()
        ' In metric, a value out of range is refused and the box's last accepted value stays. That
        ' is why 60 after 1.5 leaves 1.5 and 8 after 0.05 leaves 0.05. Text that is not a number
        ' gives 0.
        Using form As QRCodeSpecific = OpenWindow()
            form.mnuSetToMetric.PerformClick()
            form.txtLeftMargin.Text = "1.5"
            form.txtLeftMargin.Text = "60"
            Assert.Equal(1.5F, form.Barcode.LeftMarginCM)
            form.txtTopMargin.Text = "abc"
            Assert.Equal(0.0F, form.Barcode.TopMarginCM)
            form.txtXCM.Text = "0.05"
            form.txtXCM.Text = "8"
            Assert.Equal(0.05F, form.Barcode.XDimensionCM)
            ' A caption space of 7 is not taken, and the space reads 0.1 afterwards.
            form.txtUpperSpace.Text = "7"
            Assert.Equal(0.1F, form.Barcode.CaptionTopSpace)
            ' In inches, each box is converted to centimetres for the barcode: 1 in gives 2.54 cm,
            ' and 0.5 in gives 1.27 cm.
            form.mnuSetToInches.PerformClick()
            form.txtLeftMargin.Text = "1"
            Assert.Equal(2.54F, form.Barcode.LeftMarginCM)
            form.txtBottomSpace.Text = "0.5"
            Assert.Equal(1.27F, form.Barcode.CaptionBottomSpace)
            ' In inches the X box holds mils and takes any value: 8000 mils are 8 in.
            form.txtXCM.Text = "8000"
            ' 8 in times 2.54 gives the 20.32 cm checked here.
            Assert.Equal(20.32F, form.Barcode.XDimensionCM)
        End Using
    End Sub

    <Fact>
    Public Sub SuggestedFileName_FilteredDataAndDpi_CutTo60()
        ' filterData keeps only letters and digits, so the hyphen, the spaces, the slash and the é
        ' are dropped.
        Using form As QRCodeSpecific = OpenWindow()
            Assert.Equal("AB12x", form.filterData("AB-12 é/x"))
            Dim suggested As New List(Of String)
            Dim folder As String = NewFolder()
            ' The suggested name is the filtered data, a hyphen and the DPI, so "Item #42" at 300
            ' gives Item42-300DPI. Filter index 4 picks PNG.
            form.txtImageDPI.Text = "300"
            form.txtDataToEncode.Text = "Item #42"
            AnswerFileDialog(Path.Combine(folder, "a"), 4, suggested)
            form.btnGenerateImagefile.PerformClick()
            ' 58 x's followed by -300DPI make 65 characters. Cut to 60, the name ends in -3.
            form.txtDataToEncode.Text = New String("x"c, 58)
            ' Filter index 0 leaves the type the dialog offers, which is the one chosen last.
            AnswerFileDialog(Path.Combine(folder, "b"), 0, suggested)
            form.btnGenerateImagefile.PerformClick()
            Assert.Equal({"Item42-300DPI", New String("x"c, 58) & "-3"}, suggested)
            ' The type chosen last is offered again.
            Assert.Equal("PNG", FileKind(Directory.GetFiles(folder, "b*").Single()))
        End Using
    End Sub

    <Fact>
    Public Sub BatchDirectives_FormatExtensionOneBitFlagAndNumbering()
        ' Data lines and directives alternate here. A directive sets the type for every later data
        ' line until the next directive. Case and a space after the colon don't matter. An unknown
        ' type such as XYZ gives GIF again, the type used before any directive.
        Dim folder As String = NewFolder()
        File.WriteAllLines(Path.Combine(folder, "list.txt"), {"A", "image: png", "B", "IMAGE:1BMP", "C", "D", "IMAGE:JPEG", "E", "IMAGE:XYZ", "F"})
        Using form As QRCodeSpecific = OpenWindow()
            AnswerFileDialog(Path.Combine(folder, "list.txt"))
            form.mnuCreateMultipleBarcodes.PerformClick()
            ' Only data lines are numbered, so ten lines make six images. Each name is the number,
            ' the data and the DPI. FileKind tells 1BMP from BMP by the bit count at byte 28 of
            ' the bitmap header.
            Dim names() As String = Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f) & "=" & FileKind(f)).Where(Function(n) Not n.StartsWith("list")).OrderBy(Function(n) n).ToArray()
            Dim dpi As String = form.txtImageDPI.Text & "DPI"
            Assert.Equal({"1-A-" & dpi & ".gif=GIF", "2-B-" & dpi & ".png=PNG", "3-C-" & dpi & ".bmp=1BMP", "4-D-" & dpi & ".bmp=1BMP", "5-E-" & dpi & ".jpeg=JPEG", "6-F-" & dpi & ".gif=GIF"}, names)
        End Using
    End Sub

    <Fact>
    Public Sub GeneratorValues_ContactGroupUnitsAndClipboardOptionReadBack()
        ' The contact group is saved in inches with the bitmap option. It is then loaded into a
        ' fresh window switched to metric, so the unit and the option can only come from the file.
        Dim file As String = Path.Combine(NewFolder(), "contact.xml")
        Using form As QRCodeSpecific = OpenWindow()
            form.mnuSetToInches.PerformClick()
            form.tbFirstName.Text = "Ann"
            form.tbCity.Text = "Town"
            form.txtTopMargin.Text = "0.5"
            form.optBitmap.Checked = True
            AnswerFileDialog(file)
            form.mnuSaveXMLFile.PerformClick()
        End Using
        ' The menu writes no DataStatus, which reads back as the Data To Encode group.
        Assert.DoesNotContain("DataStatus", IO.File.ReadAllText(file))
        Using form As QRCodeSpecific = OpenWindow()
            form.mnuSetToMetric.PerformClick()
            AnswerFileDialog(file)
            form.mnuLoadXMLValues.PerformClick()
            Assert.Equal("Ann|Town|True|True", String.Join("|", form.tbFirstName.Text, form.tbCity.Text, form.mnuSetToInches.Checked, form.optBitmap.Checked))
            ' The 0.5 in typed before saving reads back as 1.27 cm.
            Assert.Equal(1.27F, form.Barcode.TopMarginCM)
            ' Empty state and zip leave the ADR part as Town followed by a comma.
            Assert.Equal("MECARD:N:Ann;ADR:Town,;", Decode(form.PicBox.Image))
        End Using
    End Sub

    <Fact>
    Public Sub Registry_CentimetresStoredAtClose_ShownInTheUnitAtStart()
        ' The form is closed inside the Using block, so its closing code writes the registry
        ' before the key is read below.
        Using form As QRCodeSpecific = OpenWindow()
            form.mnuSetToInches.PerformClick()
            form.txtXCM.Text = "10"
            form.txtLeftMargin.Text = "1"
            ' ColourPicked stands in for the colour dialog and reports the chosen colour without
            ' showing a window.
            form.ColorDialog1 = New ColourPicked With {.Chosen = Color.FromArgb(255, 0, 0, 128)}
            form.TabControl1.SelectedTab = form.tabImageProps
            form.btnSetBarColor.PerformClick()
            form.Close()
        End Using
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(SettingsKey)
            ' Lengths are stored in centimetres whatever the unit: 10 mils are 0.0254 cm, stored
            ' as 0.025, and 1 in is 2.54. The colour is stored as its ARGB value: 255,0,0,128 is
            ' FF000080, or -16777088 as a signed integer. Tab 3 is stored for the image tab
            ' selected above, and the rotation, never set, stays Zero_Degrees.
            Assert.Equal("Inches|0.025|2.54|-16777088|3|Zero_Degrees", String.Join("|", key.GetValue("UnitsOfMeasurement"), key.GetValue("XDimension"), key.GetValue("LeftMargin"), key.GetValue("BarColor"), key.GetValue("SelectedTab"), key.GetValue("Orientation")))
        End Using
        Using form As QRCodeSpecific = OpenWindow(keepSettings:=True)
            ' At the next start the stored centimetres are shown again in inches. 0.025 cm is
            ' about 9.84 mils, and it is shown as 10.
            Assert.Equal("10|1|X Dim (MILS)|0 Degrees", String.Join("|", form.txtXCM.Text, form.txtLeftMargin.Text, form.lblXDim.Text, form.cboRotation.Text))
            Assert.Equal(Color.FromArgb(255, 0, 0, 128), form.Barcode.ForeColor)
            Assert.Same(form.tabImageProps, form.TabControl1.SelectedTab)
        End Using
    End Sub
End Class
