' Runs the QR code image generator window. Event handlers turn control edits into properties of
' the shared Barcode object and then refresh the preview PictureBox from the barcode's
' resolution-independent metafile. Settings persist in two ways. The current user's registry is
' read during load and written on close or exit, and it always holds lengths in centimetres. XML
' files chosen from the menu hold the text boxes as displayed, together with the unit flags.
' Images leave the form through the save dialog, the clipboard, the printer, a batch text file
' with one data line per image, or a command line that CommonLoad parses and runs without showing
' the form before queuing an exit.
Imports System.IO
Imports Microsoft.Win32
Imports System.Xml
Imports System.Drawing.Printing
Imports IDAutomation.Windows.Forms


Partial Public Class CommonImpementation
    Inherits QRCode.Form1

    ''' <summary>
    ''' One print document is kept for the form's lifetime; btnPrintImage_Click sets its printer
    ''' name and re-attaches the page handler before every print.
    ''' </summary>
    Protected prndoc As Printing.PrintDocument = New Printing.PrintDocument


    Protected MyBitmap As Bitmap
    ''' <summary>
    ''' Incremented on each confirmed save from the image dialog.
    ''' </summary>
    Protected TempFileNumber As Integer = 1
    Protected FileTextSize As Integer = 24
    ''' <summary>
    ''' 1-based filter index of the image save dialog, from 1 for JPEG to 9 for one-bit BMP; it
    ''' preselects the format next time and is stored in the registry and in XML files.
    ''' </summary>
    Protected LastSaveExtension As Integer
    Protected TempPath As String = System.IO.Path.GetTempPath
    ''' <summary>
    ''' Folder of the last saved image; it becomes the dialog's starting folder only while that
    ''' folder still exists.
    ''' </summary>
    Protected LastSaveDirectory As String = ""
    Protected CommandLineArgs As String
    ''' <summary>
    ''' Set to 1 only by CommonLoad for a command-line job; the XML and batch methods then take
    ''' their path from the NameFile argument instead of showing a dialog, and some of them hide the
    ''' form.
    ''' </summary>
    Protected CMDAPP As Integer = 0
    ''' <summary>
    ''' Handed to the XML and batch methods by the menu handlers; its value matters only when CMDAPP
    ''' is 1.
    ''' </summary>
    Protected NameFile As String
    Protected SaveFile As String
    Protected FileName As String
    ''' <summary>
    ''' Printer picked in the last print dialog; it is handed back to that dialog as the starting
    ''' choice.
    ''' </summary>
    Private PrinterToUse As String
    ''' <summary>
    ''' Shared by the image save handler, which replaces it with a fresh dialog on each click, and
    ''' by SaveXMLFile, which reuses whatever instance is current and changes its filter.
    ''' </summary>
    Protected saveFileDialog1 As New SaveFileDialog()

    ''' <summary>
    ''' Full path of the settings key under HKEY_CURRENT_USER. PartialSubKey is the same path
    ''' without the leading Software part, because it is created relative to the opened Software
    ''' key.
    ''' </summary>
    Private Const CompleteSubKey As String = "Software\IDAutomation.com\QRCodeImageGenerator"
    Private Const PartialSubKey As String = "IDAutomation.com\QRCodeImageGenerator"


    ''' <summary>
    ''' All start-up work, including command-line jobs and the registry load, happens in CommonLoad.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.CommonLoad()
    End Sub

    ''' <summary>
    ''' Writes the settings to the registry as the form closes; any exception is swallowed so
    ''' closing goes ahead.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            Me.SetRegistryValues()
        Catch
        End Try
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim frm As New frmAbout()
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Saves the current barcode in the format picked from the dialog's filter list. The dialog is
    ''' rebuilt on every click so that the suggested name and filter follow the current data and
    ''' resolution, and so the XML filter set by SaveXMLFile does not carry over.
    ''' </summary>
    Private Sub btnGenerateImagefile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateImagefile.Click, mnuSaveImage.Click
        saveFileDialog1 = New SaveFileDialog()
        Try
            saveFileDialog1.FilterIndex = LastSaveExtension
            ' The suggested name is the letters and digits of the data, a dash, the custom DPI
            ' formatted without decimals, and "DPI", cut to 60 characters; data "AB-12" at 300 DPI
            ' suggests "AB12-300DPI".
            saveFileDialog1.FileName = Mid(Me.filterData(txtDataToEncode.Text) & "-" & Format(CDbl(Barcode.ResolutionCustomDPI), "###") & "DPI", 1, 60)
            saveFileDialog1.Filter = "JPEG Image|*.jpeg| TIFF Image|*.tiff| Bitmap Image|*.bmp| PNG Image|*.png| WMF Image|*.wmf| EMF Image|*.emf| EXIF Image|*.exif| GIF Image|*.gif| 1 Bit per pixel BMP|*.bmp"
            saveFileDialog1.Title = "Save an Image File"

            If IO.Directory.Exists(LastSaveDirectory) = True Then
                saveFileDialog1.InitialDirectory = LastSaveDirectory
            End If

        Catch
            ' If building the suggested name fails, the dialog is set up again with a name made
            ' only from the resolution, so the user can still save.
            MessageBox.Show("An error occured while trying to save.  Please ensure the filename is properly formatted for the operating system.")
            saveFileDialog1.FileName = "-" & Format(CDbl(Barcode.ResolutionCustomDPI), "###") & "DPI"
            saveFileDialog1.Filter = " JPEG Image|*.jpeg| TIFF Image|*.tiff| Bitmap Image|*.bmp| PNG Image|*.png| WMF Image|*.wmf| EMF Image|*.emf| EXIF Image|*.exif| GIF Image|*.gif| 1 Bit per pixel BMP|*.bmp"
            saveFileDialog1.Title = "Save an Image File"

            If IO.Directory.Exists(LastSaveDirectory) = True Then
                saveFileDialog1.InitialDirectory = LastSaveDirectory
            End If
        End Try
        Try
            If saveFileDialog1.ShowDialog() = DialogResult.OK AndAlso (saveFileDialog1.FileName <> "") Then
                ' The resolution is taken from the DPI box at save time, so the file matches the
                ' typed value even if the preview was built earlier.
                Barcode.Resolution = QRCodeBarcode.Resolutions.CustomDPI
                Barcode.ResolutionCustomDPI = txtImageDPI.Text
                TempFileNumber = TempFileNumber + 1
                LastSaveDirectory = Path.GetDirectoryName(saveFileDialog1.FileName)

                ' FilterIndex counts from 1 in the order of the nine filter entries; entries 3 and
                ' 9 both write BMP and differ only in the one-bit flag.
                Select Case saveFileDialog1.FilterIndex
                    Case 1
                        Barcode.SaveImageAs(saveFileDialog1.FileName, Imaging.ImageFormat.Jpeg)
                    Case 2
                        Barcode.SaveImageAs(saveFileDialog1.FileName, Imaging.ImageFormat.Tiff)
                    Case 3
                        Barcode.SaveImageAs(saveFileDialog1.FileName, Imaging.ImageFormat.Bmp)
                    Case 4
                        Barcode.SaveImageAs(saveFileDialog1.FileName, Imaging.ImageFormat.Png)
                    Case 5
                        Barcode.SaveImageAs(saveFileDialog1.FileName, Imaging.ImageFormat.Wmf)
                    Case 6
                        Barcode.SaveImageAs(saveFileDialog1.FileName, Imaging.ImageFormat.Emf)
                    Case 7
                        Barcode.SaveImageAs(saveFileDialog1.FileName, Imaging.ImageFormat.Exif)
                    Case 8
                        Barcode.SaveImageAs(saveFileDialog1.FileName, Imaging.ImageFormat.Gif)
                    Case 9
                        ' The one-bit flag is raised only around this save and lowered again, so
                        ' later saves and the preview keep normal colour depth.
                        Barcode.OneBitPerPixelImage = True
                        Barcode.SaveImageAs(saveFileDialog1.FileName, Imaging.ImageFormat.Bmp)
                        Barcode.OneBitPerPixelImage = False
                End Select
            End If
        Catch
            ' Failures in showing the dialog or in saving arrive here; LastSaveDirectory may
            ' already hold the new folder by then.
            MsgBox("An error occured while trying to save the file. " + Chr(13) + "Error: Barcode Data")
        End Try
        ' Recorded even after a cancel, since the dialog still reports the last selected filter
        ' entry.
        LastSaveExtension = saveFileDialog1.FilterIndex
    End Sub

    ''' <summary>
    ''' Copies the barcode to the clipboard in the form picked by the two option buttons: an
    ''' enhanced metafile independent of resolution, or a bitmap at the current DPI. If neither
    ''' option is checked, nothing is copied.
    ''' </summary>
    Private Sub btnCopy2Clip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy2Clip.Click, mnuCopy.Click
        If optIndMF.Checked = True Then
            ' A clone of the metafile goes to the clipboard helper along with the window handle,
            ' so the barcode keeps its own metafile object; the preview is then reassigned from
            ' the barcode.
            ClipboardHelperFunctions.PutEnhMetafileOnClipboard(Me.Handle, CType(Barcode.IndependentEMF.Clone, System.Drawing.Imaging.Metafile))
            PicBox.Invalidate()
            PicBox.Image = Me.getImage()
        ElseIf optBitmap.Checked = True Then
            Dim obj As New System.Windows.Forms.DataObject

            ' The bitmap is wrapped in a DataObject under the standard bitmap format, which
            ' replaces the clipboard contents.
            obj.SetData(DataFormats.Bitmap, Barcode.BMPPicture)
            System.Windows.Forms.Clipboard.SetDataObject(obj)
        End If
    End Sub

    ''' <summary>
    ''' Switches the display to centimetres and rewrites every length box holding a value above
    ''' zero. The menu checks are flipped before any text changes, so each box's TextChanged handler
    ''' reads its new text as centimetres; doing the conversions first would make those handlers
    ''' treat centimetre text as inches.
    ''' </summary>
    Private Sub mnuSetToMetric_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetToMetric.Click
        If mnuSetToMetric.Checked = False Then
            mnuSetToMetric.Checked = True
            mnuSetToInches.Checked = False
            ' Only relabels the captions; the numbers are converted below.
            ConvertScreenToCM()
            If Val(txtXCM.Text) > 0 Then
                ' In inches mode the X box holds mils, so it is first turned into inches: 10 mils
                ' becomes .01 inch, which ConvertInchestoCM turns into ".025".
                Dim dblVal As Double = Val(txtXCM.Text) / 1000
                txtXCM.Text = ConvertInchestoCM(Format(dblVal, "#.###"))
            End If
            If Val(txtTopMargin.Text) > 0 Then
                ' Margins and caption spaces are plain inches here; 0.5 becomes "1.27".
                txtTopMargin.Text = ConvertInchestoCM(txtTopMargin.Text)
            End If
            If Val(txtLeftMargin.Text) > 0 Then
                txtLeftMargin.Text = ConvertInchestoCM(txtLeftMargin.Text)
            End If
            If Val(txtUpperSpace.Text) > 0 Then
                txtUpperSpace.Text = ConvertInchestoCM(txtUpperSpace.Text)
            End If
            If Val(txtBottomSpace.Text) > 0 Then
                txtBottomSpace.Text = ConvertInchestoCM(txtBottomSpace.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switches the display to inches, using the same order as the metric handler. The checks
    ''' change first so the TextChanged handlers read the rewritten values as inches, and the X
    ''' dimension is shown in mils.
    ''' </summary>
    Private Sub mnuSetToInches_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetToInches.Click
        If mnuSetToInches.Checked = False Then
            mnuSetToMetric.Checked = False
            mnuSetToInches.Checked = True
            ConvertScreenToInches()
            If Val(txtXCM.Text) > 0 Then
                ' Centimetres back to mils: ".025" cm gives ".01" inch, multiplied by 1000 gives
                ' 10 mils, shown as "10".
                Dim ValInches As String = ConvertCMtoInches(txtXCM.Text)
                Dim dblVal As Double
                dblVal = Val(ValInches * 1000)
                dblVal = Math.Round(dblVal, 2)
                txtXCM.Text = Format(dblVal, "#.###")
            End If
            If Val(txtTopMargin.Text) > 0 Then
                ' Margins and spaces are rounded to three decimals; 1.27 cm gives 0.5.
                txtTopMargin.Text = Math.Round(Convert.ToDouble(ConvertCMtoInches(txtTopMargin.Text)), 3).ToString
            End If
            If Val(txtLeftMargin.Text) > 0 Then
                txtLeftMargin.Text = Math.Round(Convert.ToDouble(ConvertCMtoInches(txtLeftMargin.Text)), 3).ToString
            End If
            If Val(txtUpperSpace.Text) > 0 Then
                txtUpperSpace.Text = Math.Round(Convert.ToDouble(ConvertCMtoInches(txtUpperSpace.Text)), 3).ToString
            End If
            If Val(txtBottomSpace.Text) > 0 Then
                txtBottomSpace.Text = Math.Round(Convert.ToDouble(ConvertCMtoInches(txtBottomSpace.Text)), 3).ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' The colour buttons share one pattern: preset the dialog with the current colour, show it,
    ''' and copy the dialog colour back. A cancelled dialog still holds the preset, so the barcode
    ''' keeps its colour. The matching label is painted in both its fore and back colour so it acts
    ''' as a swatch.
    ''' </summary>
    Private Sub btnSetBackgroundColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetBackgroundColor.Click
        ColorDialog1.Color = Barcode.BackColor
        ColorDialog1.ShowDialog()
        Barcode.BackColor = ColorDialog1.Color
        lblBackgroundColor.ForeColor = Barcode.BackColor
        lblBackgroundColor.BackColor = Barcode.BackColor
        PicBox.Image = Me.getImage()
    End Sub

    ''' <summary>
    ''' The font buttons use the same preset-show-copy pattern, and the button's tooltip is
    ''' rewritten to name the current font and size.
    ''' </summary>
    Private Sub cmdCaptionFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCaptionFont.Click
        FontDialog1.Font = Barcode.CaptionFontAbove
        FontDialog1.ShowDialog()
        Barcode.CaptionFontAbove = FontDialog1.Font
        ToolTip1.SetToolTip(Me.cmdCaptionFont, "Sets the font of the top caption. Currently font is " & Barcode.CaptionFontAbove.Name & ", " & Barcode.CaptionFontAbove.Size)
        PicBox.Image = Me.getImage()
    End Sub

    ''' <summary>
    ''' Colour of the bottom caption, following the same pattern as the background colour.
    ''' </summary>
    Private Sub cmdLowerColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLowerColor.Click
        ColorDialog1.Color = Barcode.CaptionBottomColor
        ColorDialog1.ShowDialog()
        Barcode.CaptionBottomColor = ColorDialog1.Color
        lblBottomCaptionColor.ForeColor = Barcode.CaptionBottomColor
        lblBottomCaptionColor.BackColor = Barcode.CaptionBottomColor
        PicBox.Image = Me.getImage()
    End Sub

    ''' <summary>
    ''' Colour of the top caption, following the same pattern.
    ''' </summary>
    Private Sub cmdSetUpperColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetUpperColor.Click
        ColorDialog1.Color = Barcode.CaptionTopColor
        ColorDialog1.ShowDialog()
        Barcode.CaptionTopColor = ColorDialog1.Color
        lblUpperCaptionColor.ForeColor = Barcode.CaptionTopColor
        lblUpperCaptionColor.BackColor = Barcode.CaptionTopColor
        PicBox.Image = Me.getImage()
    End Sub

    ''' <summary>
    ''' Colour of the bars themselves, following the same pattern.
    ''' </summary>
    Private Sub btnSetBarColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetBarColor.Click
        ColorDialog1.Color = Barcode.ForeColor
        ColorDialog1.ShowDialog()
        Barcode.ForeColor = ColorDialog1.Color
        lblBarColor.ForeColor = Barcode.ForeColor
        lblBarColor.BackColor = Barcode.ForeColor
        PicBox.Image = Me.getImage()
    End Sub

    ''' <summary>
    ''' Font of the bottom caption, following the same pattern as the top caption font.
    ''' </summary>
    Private Sub cmdSetBottomCaptionFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetBottomCaptionFont.Click
        FontDialog1.Font = Barcode.CaptionFontBelow
        FontDialog1.ShowDialog()
        Barcode.CaptionFontBelow = FontDialog1.Font()
        ToolTip1.SetToolTip(Me.cmdSetBottomCaptionFont, "Sets the font of the bottom caption. Currently font is " & Barcode.CaptionFontBelow.Name & ", " & Barcode.CaptionFontBelow.Size)
        PicBox.Image = Me.getImage()
    End Sub

    ''' <summary>
    ''' If the help file cannot be opened, a message tells the user where to find it in the Start
    ''' menu instead.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click, mnuHelpFile.Click
        Try
            HelpFile.Open()
        Catch
            MsgBox("To access the help file, please choose the icon in the appropriate program group under Start - Programs - IDAutomation...", , "Help File Access")
        End Try
    End Sub

    ''' <summary>
    ''' The settings are written first; a failure while writing them is swallowed and the
    ''' application still exits.
    ''' </summary>
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Try
            Me.SetRegistryValues()
        Catch
        End Try

        Application.Exit()

    End Sub

    Private Sub DemoLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DemoLinkLabel.LinkClicked
        ' Opens the ordering page through ProcessURL; if nothing can open it, the address is shown
        ' in a message between the two phrases.
        ProcessURL("http://www.barcode-vendor.example/generator/#ORDER", "Please visit", "to place your order", "How to order")
    End Sub

    ''' <summary>
    ''' Prints the barcode on the chosen printer. Printing happens only when the dialog returns OK
    ''' with a printer name, and that name is kept for the next print.
    ''' </summary>
    Private Sub btnPrintImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintImage.Click, mnuPrintImage.Click
        Try
            Dim frmPrinters As New frmPrintersDialog(PrinterToUse)
            frmPrinters.ShowDialog(Me)

            If frmPrinters.DialogResult = DialogResult.OK And frmPrinters.cboPrinter.Text <> "" Then
                PrinterToUse = frmPrinters.cboPrinter.Text
                If PrinterToUse <> "" Then
                    prndoc.PrinterSettings.PrinterName = PrinterToUse
                End If
                prndoc.DocumentName = "IDAutomation.com Image Generator Printout"
                ' Removing before adding keeps exactly one PrintPage subscription on the shared
                ' document, however many times the user prints; removing a handler that is not
                ' attached does nothing.
                RemoveHandler prndoc.PrintPage, AddressOf PrintDocumentOnPrintPage
                AddHandler prndoc.PrintPage, AddressOf PrintDocumentOnPrintPage
                prndoc.Print()

            End If
            frmPrinters = Nothing
        Catch
            ' Any failure, from the printer dialog through the print itself, ends here with one
            ' general message.
            MsgBox("An error occurred while trying to print; Check to make sure the print driver is installed and working properly.", , "ERROR:")
        End Try
    End Sub

    ''' <summary>
    ''' Draws a single page in millimetre units. The form's title text goes at the top-left corner,
    ''' and then the barcode paints itself at coordinates 20, 200 in those units.
    ''' </summary>
    Private Sub PrintDocumentOnPrintPage(ByVal sender As Object, ByVal ppea As PrintPageEventArgs)
        Dim grfx As Graphics = ppea.Graphics
        grfx.PageUnit = GraphicsUnit.Millimeter
        grfx.PageScale = 1
        grfx.DrawString(Me.Text, Me.Font, Brushes.Black, 0, 0)

        Barcode.PaintOnGraphics(grfx, 20, 200)
    End Sub

    Private Sub mnuSaveXMLFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveXMLFile.Click
        ' NameFile is used only when CMDAPP is 1, so from the menu a save dialog is shown.
        Me.SaveXMLFile(NameFile)
    End Sub

    Private Sub mnuLoadXMLValues_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLoadXMLValues.Click
        ' As with saving, the menu path asks for the XML file in a dialog.
        Me.LoadXMLFile(NameFile)
    End Sub

    Private Sub mnuCreateMultipleBarcodes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCreateMultipleBarcodes.Click
        ' Runs a batch text file picked in a dialog.
        Me.LoadExecuteDataToEncode(NameFile)
    End Sub

    ''' <summary>
    ''' Values above 0 and below 7 in the displayed unit are applied; in inches mode they are
    ''' converted to centimetres first, so 0.25 becomes 0.635. Val reads only a leading number, so
    ''' text such as "abc" counts as 0 and clears the space. Negative or larger values leave the
    ''' barcode unchanged, but the preview is still refreshed.
    ''' </summary>
    Private Sub txtBottomSpace_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBottomSpace.TextChanged
        If OnStartUp = False Then
            If Val(txtBottomSpace.Text) > 0 And Val(txtBottomSpace.Text) < 7 Then
                If mnuSetToMetric.Checked = True Then
                    Barcode.CaptionBottomSpace = CType(Val(txtBottomSpace.Text), Single)
                Else
                    Barcode.CaptionBottomSpace = ConvertInchestoCM(txtBottomSpace.Text)
                End If
            ElseIf Val(txtBottomSpace.Text) = 0 Then
                Barcode.CaptionBottomSpace = "0"
            End If
            PicBox.Image = Me.getImage()
        End If
    End Sub

    ''' <summary>
    ''' Same rules as the bottom space, applied to the upper caption.
    ''' </summary>
    Private Sub txtUpperSpace_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUpperSpace.TextChanged
        If OnStartUp = False Then
            If Val(txtUpperSpace.Text) > 0 And Val(txtUpperSpace.Text) < 7 Then
                If mnuSetToMetric.Checked = True Then
                    Barcode.CaptionTopSpace = CType(Val(txtUpperSpace.Text), Single)
                Else
                    Barcode.CaptionTopSpace = ConvertInchestoCM(txtUpperSpace.Text)
                End If
            ElseIf Val(txtUpperSpace.Text) = 0 Then
                Barcode.CaptionTopSpace = "0"
            End If
            PicBox.Image = Me.getImage()
        End If
    End Sub

    ''' <summary>
    ''' Maps the combo text to StringAlignment: Left to Near, Center to Center, Right to Far. Any
    ''' other text changes only the preview.
    ''' </summary>
    Private Sub cboBottomAlignment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBottomAlignment.SelectedIndexChanged
        If OnStartUp = False Then
            If Me.cboBottomAlignment.SelectedItem.ToString = "Center" Then
                Barcode.CaptionBottomAlignment = StringAlignment.Center
            ElseIf Me.cboBottomAlignment.SelectedItem.ToString = "Left" Then
                Barcode.CaptionBottomAlignment = StringAlignment.Near
            ElseIf Me.cboBottomAlignment.SelectedItem.ToString = "Right" Then
                Barcode.CaptionBottomAlignment = StringAlignment.Far
            End If
            PicBox.Image = Me.getImage()
        End If
    End Sub


    ''' <summary>
    ''' Same mapping for the upper caption.
    ''' </summary>
    Private Sub cboUpperAlignment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUpperAlignment.SelectedIndexChanged
        If OnStartUp = False Then
            If Me.cboUpperAlignment.SelectedItem.ToString = "Center" Then
                Barcode.CaptionTopAlignment = StringAlignment.Center
            ElseIf Me.cboUpperAlignment.SelectedItem.ToString = "Left" Then
                Barcode.CaptionTopAlignment = StringAlignment.Near
            ElseIf Me.cboUpperAlignment.SelectedItem.ToString = "Right" Then
                Barcode.CaptionTopAlignment = StringAlignment.Far
            End If
            PicBox.Image = Me.getImage()
        End If
    End Sub

    ''' <summary>
    ''' Any edit switches the barcode to custom DPI; text that Val cannot read as a number gives 0.
    ''' </summary>
    Private Sub txtImageDPI_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImageDPI.TextChanged
        If OnStartUp = False Then
            Barcode.Resolution = QRCodeBarcode.Resolutions.CustomDPI
            Barcode.ResolutionCustomDPI = CType(Val(txtImageDPI.Text), Single)
            PicBox.Image = Me.getImage()
        End If
    End Sub

    ''' <summary>
    ''' The tilde setting is copied straight to the barcode and the preview is rebuilt.
    ''' </summary>
    Private Sub ApplyTilde_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyTilde.CheckedChanged
        If OnStartUp = False Then
            Barcode.ApplyTilde = Me.ApplyTilde.Checked
            PicBox.Image = Me.getImage()
        End If
    End Sub

    ''' <summary>
    ''' Caption text goes to the barcode unchanged; the caption below is handled the same way.
    ''' </summary>
    Private Sub txtUpperCaption_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUpperCaption.TextChanged
        If OnStartUp = False Then
            Barcode.CaptionAbove = txtUpperCaption.Text
            PicBox.Image = Me.getImage()
        End If
    End Sub

    Private Sub txtBottomCaption_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBottomCaption.TextChanged
        If OnStartUp = False Then
            Barcode.CaptionBelow = txtBottomCaption.Text
            PicBox.Image = Me.getImage()
        End If
    End Sub

    ''' <summary>
    ''' Maps the four combo strings to rotation values. The strings must match the items added in
    ''' CommonLoad and the names GetRegistryValues derives from the stored enum names.
    ''' </summary>
    Private Sub cboRotation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRotation.SelectedIndexChanged
        If OnStartUp = False Then
            If Me.cboRotation.SelectedItem.ToString = "0 Degrees" Then
                Barcode.RotationAngle = QRCodeBarcode.RotationAngles.Zero_Degrees

            End If
            If Me.cboRotation.SelectedItem.ToString = "90 Degrees" Then
                Barcode.RotationAngle = QRCodeBarcode.RotationAngles.Ninety_Degrees
            End If
            If Me.cboRotation.SelectedItem.ToString = "180 Degrees" Then
                Barcode.RotationAngle = QRCodeBarcode.RotationAngles.One_Hundred_Eighty_Degrees
            End If
            If Me.cboRotation.SelectedItem.ToString = "270 Degrees" Then
                Barcode.RotationAngle = QRCodeBarcode.RotationAngles.Two_Hundred_Seventy_Degrees
            End If
            PicBox.Image = Me.getImage()
        End If
    End Sub

    ''' <summary>
    ''' Margins accept values above 0 and below 50 in the displayed unit, and inches are converted
    ''' to centimetres, so 1 becomes 2.54. Zero clears the margin; other values leave it unchanged.
    ''' </summary>
    Private Sub txtLeftMargin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeftMargin.TextChanged
        If OnStartUp = False Then
            If Val(txtLeftMargin.Text) > 0 And Val(txtLeftMargin.Text) < 50 Then
                If mnuSetToMetric.Checked = True Then
                    Barcode.LeftMarginCM = CType(Val(txtLeftMargin.Text), Single)
                Else
                    Barcode.LeftMarginCM = ConvertInchestoCM(txtLeftMargin.Text)
                End If
            ElseIf Val(txtLeftMargin.Text) = 0 Then
                Barcode.LeftMarginCM = "0"
            End If
            PicBox.Image = Me.getImage()
        End If
    End Sub

    ''' <summary>
    ''' Same rules as the left margin.
    ''' </summary>
    Private Sub txtTopMargin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTopMargin.TextChanged
        If OnStartUp = False Then
            If Val(txtTopMargin.Text) > 0 And Val(txtTopMargin.Text) < 50 Then
                If mnuSetToMetric.Checked = True Then
                    Barcode.TopMarginCM = CType(Val(txtTopMargin.Text), Single)
                Else
                    Barcode.TopMarginCM = ConvertInchestoCM(txtTopMargin.Text)
                End If
            ElseIf Val(txtTopMargin.Text) = 0 Then
                Barcode.TopMarginCM = "0"
            End If
            PicBox.Image = Me.getImage()
        End If
    End Sub


    ''' <summary>
    ''' In centimetre mode the box holds centimetres, and only values above 0 and below 7 are
    ''' applied. In inches mode it holds mils with no range check: 10 mils is rounded to .01 inch
    ''' and stored as 0.025 cm.
    ''' </summary>
    Private Sub txtXCM_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtXCM.TextChanged
        If OnStartUp = False Then
            If mnuSetToMetric.Checked = True Then
                If Val(txtXCM.Text) > 0 And Val(txtXCM.Text) < 7 Then
                    Barcode.XDimensionCM = CType(Val(txtXCM.Text), Single)
                End If
            Else
                Dim dblInchValue As Double = Val(txtXCM.Text)
                dblInchValue = Math.Round((dblInchValue / 1000), 3)
                Barcode.XDimensionCM = CType(Val(ConvertInchestoCM(Format(dblInchValue, "#.###"))), Single)
            End If
            PicBox.Image = Me.getImage()
        End If
    End Sub

    ''' <summary>
    ''' Opens a URL through the shell. If Process.Start fails it tries the VB Shell function, and if
    ''' that fails too it shows the address in a message, titled with the product name when no title
    ''' is given.
    ''' </summary>
    Public Shared Sub ProcessURL(ByVal url As String, Optional ByVal description1 As String = "Please open", Optional ByVal description2 As String = "", Optional ByVal Title As String = "")
        Try
            System.Diagnostics.Process.Start(url)
        Catch ex As Exception
            Try
                Shell(url)
            Catch ex2 As Exception
                If Title = "" Then Title = Application.ProductName
                MsgBox(description1 & " " & url & " " & description2, , Title)
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Keeps only the ASCII letters and digits, in order, so the text can be used in a file name;
    ''' "A b-1" gives "Ab1", and input with none of them gives "".
    ''' </summary>
    Public Function filterData(ByVal DataToFilter As String) As String
        Dim tempArray() As Char = DataToFilter.ToCharArray()
        Dim newstr As String = ""

        For Index As Integer = 0 To DataToFilter.Length - 1
            If (tempArray(Index) >= "0"c And tempArray(Index) <= "9"c) Or (tempArray(Index) >= "A"c And tempArray(Index) <= "Z"c) Or (tempArray(Index) >= "a"c And tempArray(Index) <= "z"c) Then
                newstr &= tempArray(Index)
            End If
        Next
        Return newstr

    End Function

    ''' <summary>
    ''' Val reads the leading number of the text and ignores the rest, so empty text gives 0. The
    ''' result has up to three decimals and no forced leading zero, so 0.5 cm gives ".197".
    ''' </summary>
    Protected Function ConvertCMtoInches(ByVal inputCM As String) As String
        Try
            Return Format(Val(inputCM) / 2.54, "#.###")
        Catch
            Return inputCM
        End Try
    End Function

    ''' <summary>
    ''' Same format rules as ConvertCMtoInches in the other direction; "2" gives "5.08" and ".01"
    ''' gives ".025".
    ''' </summary>
    Protected Function ConvertInchestoCM(ByVal inputIN As String) As String
        Try
            Return Format(Val(inputIN) * 2.54, "#.###")
        Catch
            Return inputIN
        End Try
    End Function

    ''' <summary>
    ''' This is the resolution-independent metafile used for the preview.
    ''' </summary>
    Protected Function getImage() As Image
        ' Every preview refresh in this class assigns the result of this call to PicBox.
        Return Barcode.IndependentEMF
    End Function

    ''' <summary>
    ''' Makes one image per data line of a text file. Lines whose trimmed text starts with IMAGE:
    ''' pick the format for the lines that follow. Every other line becomes DataToEncode and is
    ''' saved at once into the text file's folder, under a running number.
    ''' </summary>
    Private Sub LoadExecuteDataToEncode(ByRef NameFile As String)

        Dim strWork As String = ""
        Dim strFolder As String = ""

        Dim FileNum As Integer
        Dim objReader As StreamReader = Nothing
        Dim strLine As String
        Dim strLine2 As String
        Dim blnFound As Boolean
        Dim ImageType As String
        Dim ImageExtension As String
        Dim ImageFormat As System.Drawing.Imaging.ImageFormat
        Dim blnCurrentImage As Boolean

        Dim OpenFileDialog1 As New OpenFileDialog()
        FileNum = 1

        Try
            ' On the command line the path comes straight from the argument and the form stays
            ' hidden. Otherwise a text file is picked in a dialog, and a cancelled dialog leaves
            ' the path empty, so nothing runs.
            If CMDAPP = 1 Then
                strWork = NameFile
                Me.Visible = False
            Else
                With OpenFileDialog1
                    .FileName = strWork

                    If .Filter <> "TXT files (*.txt)|*.txt|All files|*.*" Then
                        strWork = ""
                    End If
                    .Filter = "TXT files (*.txt)|*.txt|All files|*.*"
                    If .ShowDialog() = DialogResult.OK Then
                        strWork = .FileName
                    End If
                End With
            End If

        Catch
            MessageBox.Show("An error occured while trying to load the file.  Please ensure the filename is properly formatted for the operating system.")
        End Try

        If strWork <> "" Then
            Try
                ' The file is read with the fixed encoding for code page 28591 rather than the
                ' reader's default.
                objReader = New StreamReader(strWork, System.Text.Encoding.GetEncoding(28591))
                ' Defaults that apply before the first IMAGE: line: GIF format with a .gif
                ' extension.
                blnFound = True
                ImageType = "GIF"
                ImageExtension = ".gif"
                ImageFormat = Drawing.Imaging.ImageFormat.Gif
                blnCurrentImage = True

                Do While objReader.Peek() <> -1
                    strLine = objReader.ReadLine
                    strLine2 = strLine.ToUpper.Trim
                    Dim i As Integer = strLine2.IndexOf("IMAGE:")

                    ' A line is a format directive only when IMAGE: starts the trimmed,
                    ' upper-cased line. Every other line, an empty one included, is the data for
                    ' one image.
                    If i <> 0 Then
                        Barcode.DataToEncode = strLine
                        txtDataToEncode.Text = Barcode.DataToEncode
                        blnFound = False
                    Else
                        blnFound = True
                    End If

                    If blnFound = False Then
                        saveFileDialog1 = New SaveFileDialog()
                        ' Only the first 60 characters of the data feed the file name, and
                        ' filterData then drops everything but letters and digits.
                        Dim strFileData As String = Mid(Me.txtDataToEncode.Text, 1, 60)
                        ' The new dialog has never been shown, so LastSaveExtension takes that
                        ' dialog's default filter index rather than a user choice.
                        LastSaveExtension = saveFileDialog1.FilterIndex

                        ' Images go to the folder of the batch file, whatever the current
                        ' directory is.
                        strFolder = Path.GetDirectoryName(Path.GetFullPath(strWork))
                        saveFileDialog1.InitialDirectory = strFolder

                        ' With DPI 300, "IMAGE:PNG" followed by the lines "HELLO" and "WORLD"
                        ' gives 1-HELLO-300DPI.png and 2-WORLD-300DPI.png.
                        Barcode.SaveImageAs(strFolder & "\" & FileNum & "-" & Me.filterData(strFileData) & "-" & Format(CDbl(Barcode.ResolutionCustomDPI), "###") & "DPI" & ImageExtension, ImageFormat)

                        LastSaveExtension = saveFileDialog1.FilterIndex
                        FileNum = FileNum + 1
                    Else
                        ' The format name is everything after the first colon, trimmed and
                        ' upper-cased, so "image: png" selects PNG.
                        ImageType = Trim(strLine.Substring(strLine.IndexOf(":") + 1).ToUpper)
                        blnCurrentImage = True
                        Select Case ImageType
                            Case "JPEG"
                                ImageFormat = Drawing.Imaging.ImageFormat.Jpeg
                            Case "GIF"
                                ImageFormat = Drawing.Imaging.ImageFormat.Gif
                            Case "BMP"
                                ImageFormat = Drawing.Imaging.ImageFormat.Bmp
                            Case "PNG"
                                ImageFormat = Drawing.Imaging.ImageFormat.Png
                            Case "WMF"
                                ImageFormat = Drawing.Imaging.ImageFormat.Wmf
                            Case "EMF"
                                ImageFormat = Drawing.Imaging.ImageFormat.Emf
                            Case "TIFF"
                                ImageFormat = Drawing.Imaging.ImageFormat.Tiff
                            ' 1BMP writes BMP with the one-bit flag. The flag stays set for every
                            ' following data line until another IMAGE: line changes it.
                            Case "1BMP"
                                ImageFormat = Drawing.Imaging.ImageFormat.Bmp
                                Barcode.OneBitPerPixelImage = True
                                ImageExtension = ".bmp"
                            ' Unknown names fall back to GIF and clear the one-bit flag.
                            Case Else
                                ImageFormat = Drawing.Imaging.ImageFormat.Gif
                                Barcode.OneBitPerPixelImage = False
                                ImageExtension = ".gif"
                                blnCurrentImage = False
                        End Select

                        ' For the other known names the extension is the lower-cased name, so JPEG
                        ' gives .jpeg and TIFF gives .tiff.
                        If ImageType <> "1BMP" And blnCurrentImage = True Then
                            Barcode.OneBitPerPixelImage = False
                            ImageExtension = "." + ImageType.ToLower
                        End If
                    End If

                Loop
                ' Close the objReader.
                objReader.Close()


            Catch ex As Exception
                ' A failed read or save stops the batch, and the error is shown.
                If objReader IsNot Nothing Then objReader.Close()
                MessageBox.Show("An error occured while trying to create the images.  " & ex.Message)
            End Try
        End If

        FileNum = 1
    End Sub
    ''' <summary>
    ''' Sets up the form and runs any command-line job. It rescales fonts, fills the rotation list,
    ''' parses the command line on plus signs, applies demo notices, and finally loads the registry
    ''' settings into the controls and the barcode.
    ''' </summary>
    Private Sub CommonLoad(Optional ByRef SuppressChange As Boolean = True)
        Me.Text = Application.ProductName & " Version " & Application.ProductVersion.Substring(0, Application.ProductVersion.IndexOf("."))
        ' Fonts are rescaled before anything reads control sizes or sets tooltips.
        Me.fixFonts(Me)

        Me.SetToolTips(ToolTip1)

        Dim strCommand As String
        ' Command returns the arguments without the program path; an empty string means an
        ' ordinary interactive start.
        strCommand = Command()

        If strCommand <> "" Then
            Me.Visible = False	'toggle form visibilty and size properties 
        End If

        ' Cleared before the controls are filled, so the change handlers do run for the values
        ' GetRegistryValues assigns.
        OnStartUp = False

        ' These four strings are the exact texts that cboRotation_SelectedIndexChanged and
        ' GetRegistryValues look for.
        cboRotation.Items.Add("0 Degrees")
        cboRotation.Items.Add("90 Degrees")
        cboRotation.Items.Add("180 Degrees")
        cboRotation.Items.Add("270 Degrees")

        Dim mySplit() As String
        Dim sep As String

        sep = "+"
        ' With a limit of 4, "LOADVALUES+a.xml+HELLO+out.png" gives four parts, and any further
        ' plus signs stay inside the last part.
        mySplit = strCommand.Split(sep.ToCharArray(), 4)

        Dim strDataType As String, strWork As String, strImageType As String, strOutputFile As String, CommandData() As String
        ' On an interactive start the split yields one empty part, so no branch below runs.
        strDataType = mySplit(0).ToUpper

        If strCommand <> "" Then
            Try
                Me.Visible = False
                ' CREATEBARCODES+batch.txt runs a batch file.
                If strDataType = "CREATEBARCODES" Then
                    CMDAPP = 1
                    Me.Visible = False
                    strWork = mySplit(1)
                    LoadExecuteDataToEncode(strWork)

                ElseIf strDataType = "LOADVALUES" Then
                    ' LOADVALUES+settings.xml loads the XML settings and is followed by either
                    ' CREATEBARCODES+batch.txt or data+outputfile.
                    Me.Visible = False
                    CMDAPP = 1
                    strWork = mySplit(1)
                    LoadXMLFile(strWork)
                    ' The third part is either the batch keyword or the data to encode; if it is
                    ' missing, the outer handler shows the error.
                    If mySplit(2).ToUpper = "CREATEBARCODES" Then
                        CMDAPP = 1
                        strWork = mySplit(3)
                        Me.Visible = False
                        LoadExecuteDataToEncode(strWork)
                    Else
                        Barcode.DataToEncode = mySplit(2)
                        Try
                            ' An empty fourth part, as left by a trailing plus sign, makes the
                            ' data itself serve as the output path.
                            If mySplit(3) = "" Then mySplit(3) = mySplit(2)
                            sep = "."
                            ' The type is everything after the first dot of the output path, so
                            ' out.png gives PNG. A path with no dot, or no fourth part at all,
                            ' lands in the catch below with its message.
                            strImageType = mySplit(3).Split(sep.ToCharArray(), 2)(1).ToUpper
                            Try
                                Select Case strImageType
                                    Case "JPEG"
                                        Barcode.SaveImageAs(mySplit(3), Drawing.Imaging.ImageFormat.Jpeg)
                                    Case "GIF"
                                        Barcode.SaveImageAs(mySplit(3), Drawing.Imaging.ImageFormat.Gif)
                                    Case "BMP"
                                        Barcode.SaveImageAs(mySplit(3), Drawing.Imaging.ImageFormat.Bmp)
                                    Case "PNG"
                                        Barcode.SaveImageAs(mySplit(3), Drawing.Imaging.ImageFormat.Png)
                                    Case "WMF"
                                        Barcode.SaveImageAs(mySplit(3), Drawing.Imaging.ImageFormat.Wmf)
                                    Case "EMF"
                                        Barcode.SaveImageAs(mySplit(3), Drawing.Imaging.ImageFormat.Emf)
                                    Case "TIFF"
                                        Barcode.SaveImageAs(mySplit(3), Drawing.Imaging.ImageFormat.Tiff)
                                    Case "1BMP"
                                        Barcode.OneBitPerPixelImage = True
                                        ' 1BMP only names the type: the last "1" is removed from
                                        ' the path, so out.1bmp is written as out.bmp.
                                        Barcode.SaveImageAs(mySplit(3).Remove(mySplit(3).LastIndexOf("1"), 1), Drawing.Imaging.ImageFormat.Bmp)
                                        Barcode.OneBitPerPixelImage = False
                                    Case Else
                                        ' Types not listed are written as JPEG under the path
                                        ' exactly as given.
                                        Barcode.SaveImageAs(mySplit(3), Drawing.Imaging.ImageFormat.Jpeg)
                                End Select
                            Catch
                                ' If the save fails, one retry writes JPEG with ".jpeg" appended
                                ' to the path.
                                Barcode.SaveImageAs(mySplit(3) & ".jpeg", Drawing.Imaging.ImageFormat.Jpeg)
                            End Try
                        Catch
                            MessageBox.Show("A Data To Encode value must be entered.")
                        End Try
                    End If
                ElseIf strDataType <> "LOADVALUES" Or strDataType <> "CREATEBARCODES" Then
                    ' Reached for any first part other than the two keywords. The whole command
                    ' line is the data, then a space, then an optional output path, as in "HELLO
                    ' out.png".
                    sep = " "
                    CommandData = strCommand.Split(sep.ToCharArray(), 2)
                    Barcode.DataToEncode = CommandData(0)

                    sep = "."

                    If CommandData.Length > 1 Then
                        Dim subItems() As String
                        ' A path starting with a dot is split at every dot and its last part is
                        ' the type. Otherwise only the first dot splits, so my.file.png gives
                        ' FILE.PNG, which falls through to JPEG.
                        If CommandData(1).Substring(0, 1) <> "." Then
                            subItems = CommandData(1).Split(sep.ToCharArray(), 2)
                        Else
                            subItems = CommandData(1).Split(sep.ToCharArray())
                        End If

                        strImageType = subItems(subItems.Length - 1).ToUpper
                        strOutputFile = CommandData(1)
                    Else
                        strImageType = "JPEG"
                        ' Without an output path the image is JPEG, named after the data in the
                        ' current directory, so HELLO gives HELLO.jpeg.
                        strOutputFile = Environment.CurrentDirectory & "\" & CommandData(0) & ".jpeg"

                    End If

                    Try
                        Select Case strImageType
                            Case "JPEG"
                                Barcode.SaveImageAs(strOutputFile, Drawing.Imaging.ImageFormat.Jpeg)
                            Case "GIF"
                                Barcode.SaveImageAs(strOutputFile, Drawing.Imaging.ImageFormat.Gif)
                            Case "BMP"
                                Barcode.SaveImageAs(strOutputFile, Drawing.Imaging.ImageFormat.Bmp)
                            Case "PNG"
                                Barcode.SaveImageAs(strOutputFile, Drawing.Imaging.ImageFormat.Png)
                            Case "WMF"
                                Barcode.SaveImageAs(strOutputFile, Drawing.Imaging.ImageFormat.Wmf)
                            Case "EMF"
                                Barcode.SaveImageAs(strOutputFile, Drawing.Imaging.ImageFormat.Emf)
                            Case "TIFF"
                                Barcode.SaveImageAs(strOutputFile, Drawing.Imaging.ImageFormat.Tiff)
                            Case "1BMP"
                                Barcode.OneBitPerPixelImage = True
                                Barcode.SaveImageAs(strOutputFile.Remove(strOutputFile.LastIndexOf("1"), 1), Drawing.Imaging.ImageFormat.Bmp)
                                Barcode.OneBitPerPixelImage = False
                            Case Else
                                Barcode.SaveImageAs(strOutputFile, Drawing.Imaging.ImageFormat.Jpeg)
                        End Select
                    Catch
                        Barcode.SaveImageAs(strOutputFile & ".jpeg", Drawing.Imaging.ImageFormat.Jpeg)
                    End Try
                End If

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            ' The exit is queued until the form is made, so the rest of CommonLoad, including the
            ' registry load, still runs after a command-line job.
            Me.BeginInvoke(New MethodInvoker(AddressOf Application.Exit))
        End If

        ' Tooltips wait 1.5 seconds before showing.
        ToolTip1.AutomaticDelay = 1500

        ' Only a demo build of the barcode shows the read-only notice and the ordering link.
        If Barcode.IsDemo = True Then
            DemoText.Visible = True
            DemoText.AutoSize = True
            DemoText.Text = "NOTICE: This is a demo version of the " & Application.ProductName & " and may be used for evaluation purposes only. Please click the link below to order."
            DemoText.ReadOnly = True
            DemoLinkLabel.Visible = True
            DemoText.Anchor = AnchorStyles.Left Or AnchorStyles.Top
            DemoLinkLabel.Anchor = AnchorStyles.Left Or AnchorStyles.Top
        End If

        ' Registry values are applied after everything above, including after a command-line job
        ' has already saved its images.
        GetRegistryValues()

        OnStartUp = False
    End Sub

    ''' <summary>
    ''' Loads settings from an XML file written by SaveXMLFile. Most values are assigned to
    ''' controls, whose change handlers pass them on to the barcode, while colours, position and
    ''' size go straight to Barcode. The data fields are gathered first and placed once DataStatus
    ''' is known, and the length fields are then reapplied according to the unit flags read from the
    ''' file.
    ''' </summary>
    Private Sub LoadXMLFile(ByVal NameFile As String, Optional ByRef SuppressChange As Boolean = False)
        Dim strWork As String = ""

        Dim xmlReader As XmlTextReader
        Dim OpenFileDialog1 As New OpenFileDialog()

        Try
            ' From the command line the path is the argument; otherwise a cancelled dialog leaves
            ' the path empty and only the swatch and unit refresh below runs.
            If CMDAPP = 1 Then
                strWork = NameFile
            Else
                With OpenFileDialog1
                    .FileName = strWork

                    If .Filter <> "XML files (*.xml)|*.xml|All files|*.*" Then
                        strWork = ""
                    End If
                    .Filter = "XML files (*.xml)|*.xml|All files|*.*"
                    If .ShowDialog() = DialogResult.OK Then
                        strWork = .FileName
                    End If
                End With
            End If

        Catch
            MessageBox.Show("An error occured while trying to load the file.  Please ensure the filename is properly formatted for the operating system.")
        End Try

        If strWork <> "" Then
            Try
                ' Slot 0 holds DataToEncode, slots 1 to 11 the vCard fields, 12 to 15 the common
                ' fields, and 16 the DataStatus.
                Dim strData(17) As String

                xmlReader = New XmlTextReader(strWork)
                ' With no resolver, references in the file to external resources are not fetched.
                xmlReader.XmlResolver = Nothing

                While xmlReader.Read()
                    ' Elements are matched by local name alone, so their order in the file does
                    ' not matter and unknown elements are ignored.
                    Select Case xmlReader.Name
                        Case "ApplyTilde"
                            ' Boolean elements hold the True or False text that SaveXMLFile
                            ' writes, and VB converts it implicitly.
                            Me.ApplyTilde.Checked = xmlReader.ReadElementString("ApplyTilde")
                        Case "BarColor"
                            ' Colours are stored as signed ARGB integers and rebuilt with
                            ' Color.FromArgb.
                            Barcode.ForeColor = Color.FromArgb(CInt(xmlReader.ReadElementString("BarColor")))
                        Case "BackColor"
                            Barcode.BackColor = Color.FromArgb(CInt(xmlReader.ReadElementString("BackColor")))
                        Case "CaptionAbove"
                            Me.txtUpperCaption.Text = xmlReader.ReadElementString("CaptionAbove")
                        Case "CaptionBelow"
                            Me.txtBottomCaption.Text = xmlReader.ReadElementString("CaptionBelow")
                        Case "CaptionBottomAlignment"
                            Me.cboBottomAlignment.SelectedItem = xmlReader.ReadElementString("CaptionBottomAlignment")
                        Case "CaptionBottomColor"
                            Barcode.CaptionBottomColor = Color.FromArgb(CInt(xmlReader.ReadElementString("CaptionBottomColor")))
                        Case "CaptionBottomSpace"
                            txtBottomSpace.Text = xmlReader.ReadElementString("CaptionBottomSpace")
                        Case "CaptionTopAlignment"
                            Me.cboUpperAlignment.SelectedItem = xmlReader.ReadElementString("CaptionTopAlignment")
                        Case "CaptionTopColor"
                            Barcode.CaptionTopColor = Color.FromArgb(CInt(xmlReader.ReadElementString("CaptionTopColor")))
                        Case "CaptionTopSpace"
                            Me.txtUpperSpace.Text = xmlReader.ReadElementString("CaptionTopSpace")
                        Case "DataToEncode"
                            ' The data is only collected here and placed after the loop, once
                            ' DataStatus says which group it belongs to.
                            strData(0) = xmlReader.ReadElementString("DataToEncode")
                        Case "ImageResolution"
                            Me.txtImageDPI.Text = xmlReader.ReadElementString("ImageResolution")
                            ' Besides filling the DPI box, the resolution is set on the barcode
                            ' directly as custom DPI.
                            Barcode.Resolution = QRCodeBarcode.Resolutions.CustomDPI
                            Barcode.ResolutionCustomDPI = CSng(Me.txtImageDPI.Text)
                        Case "LastSaveDirectory"
                            LastSaveDirectory = xmlReader.ReadElementString("LastSaveDirectory")
                        Case "LastSaveExtension"
                            LastSaveExtension = xmlReader.ReadElementString("LastSaveExtension")
                        Case "Orientation"
                            Me.cboRotation.SelectedItem = xmlReader.ReadElementString("Orientation")
                        Case "SetUnitInches"
                            ' Both unit flags are restored as stored, and the blocks after the
                            ' loop act on them.
                            Me.mnuSetToInches.Checked = xmlReader.ReadElementString("SetUnitInches")
                        Case "SetUnitMetric"
                            Me.mnuSetToMetric.Checked = xmlReader.ReadElementString("SetUnitMetric")
                        Case "Width"
                            Barcode.Width = CInt(xmlReader.ReadElementString("Width"))
                        Case "Top"
                            Barcode.Top = CInt(xmlReader.ReadElementString("Top"))
                        Case "Left"
                            Barcode.Left = CInt(xmlReader.ReadElementString("Left"))
                        Case "Height"
                            Barcode.Height = CInt(xmlReader.ReadElementString("Height"))
                        Case "LeftMargin"
                            Me.txtLeftMargin.Text = xmlReader.ReadElementString("LeftMargin")
                        Case "TopMargin"
                            Me.txtTopMargin.Text = xmlReader.ReadElementString("TopMargin")
                        Case "X"
                            Me.txtXCM.Text = xmlReader.ReadElementString("X")
                        Case "Bitmap"
                            ' Restores the clipboard option: True selects bitmap, anything else
                            ' the metafile.
                            If CBool(xmlReader.ReadElementString("Bitmap")) = True Then
                                optBitmap.Checked = True
                                optIndMF.Checked = False
                            Else
                                optBitmap.Checked = False
                                optIndMF.Checked = True
                            End If
                        Case "EncodingMode"
                            Me.cboEncodingMode.SelectedItem = xmlReader.ReadElementString("EncodingMode")
                        Case "ErrorCorrectionLevel"
                            Me.cboErrorCorrectionLevel.SelectedItem = xmlReader.ReadElementString("ErrorCorrectionLevel")
                        Case "Version"
                            Me.cboVersions.SelectedItem = xmlReader.ReadElementString("Version")

                        Case "VCARDWorkNumber"
                            strData(1) = xmlReader.ReadElementString("VCARDWorkNumber")
                        Case "VCARDEmail"
                            strData(2) = xmlReader.ReadElementString("VCARDEmail")
                        Case "VCARDWebsite"
                            strData(3) = xmlReader.ReadElementString("VCARDWebsite")

                        Case "VCARDFirstName"
                            strData(4) = xmlReader.ReadElementString("VCARDFirstName")
                        Case "VCARDLastName"
                            strData(5) = xmlReader.ReadElementString("VCARDLastName")
                        Case "VCARDCompany"
                            strData(6) = xmlReader.ReadElementString("VCARDCompany")
                        Case "VCARDPosition"
                            strData(7) = xmlReader.ReadElementString("VCARDPosition")
                        Case "VCARDAddress"
                            strData(8) = xmlReader.ReadElementString("VCARDAddress")
                        Case "VCARDCity"
                            strData(9) = xmlReader.ReadElementString("VCARDCity")
                        Case "VCARDState"
                            strData(10) = xmlReader.ReadElementString("VCARDState")
                        Case "VCARDZip"
                            strData(11) = xmlReader.ReadElementString("VCARDZip")
                        Case "CmWorkNumber"
                            strData(12) = xmlReader.ReadElementString("CmWorkNumber")
                        Case "CmEmail"
                            strData(13) = xmlReader.ReadElementString("CmEmail")
                        Case "CmText"
                            strData(14) = xmlReader.ReadElementString("CmText")
                        Case "CmWebsite"
                            strData(15) = xmlReader.ReadElementString("CmWebsite")

                        Case "DataStatus"
                            strData(16) = xmlReader.ReadElementString("DataStatus")
                    End Select
                End While

                ' Close the XmlReader.
                xmlReader.Close()

                ' A file without a DataStatus element leaves slot 16 as Nothing, which VB compares
                ' equal to an empty string, so such files are treated as plain data first.
                If strData(16) = "DTE" Or strData(16) = "" Then
                    Me.setBarcodeDataFromXML(strData, Enums.TextBoxes.DTE, SuppressChange)
                ElseIf strData(16) = "VCARD" Then
                    Me.setBarcodeDataFromXML(strData, Enums.TextBoxes.VCARD, SuppressChange)
                ElseIf strData(16) = "Common" Then
                    Me.setBarcodeDataFromXML(strData, Enums.TextBoxes.Common, SuppressChange)
                End If

            Catch xmlex As XmlException
                MessageBox.Show("Problem loading file:" & strWork)
            End Try
        End If

        ' The swatches are repainted from the barcode whether or not a file was loaded.
        lblBackgroundColor.BackColor = Barcode.BackColor
        lblBackgroundColor.ForeColor = Barcode.BackColor

        lblBarColor.ForeColor = Barcode.ForeColor
        lblBarColor.BackColor = Barcode.ForeColor

        lblUpperCaptionColor.ForeColor = Barcode.CaptionTopColor
        lblUpperCaptionColor.BackColor = Barcode.CaptionTopColor

        lblBottomCaptionColor.ForeColor = Barcode.CaptionBottomColor
        lblBottomCaptionColor.BackColor = Barcode.CaptionBottomColor

        ' In metric mode the boxes already hold centimetres and are applied directly. When neither
        ' unit is checked they are treated as inches here, but the block that follows runs as well
        ' and its values are the ones left.
        If mnuSetToInches.Checked = False Then
            If mnuSetToMetric.Checked = True Then
                Me.ConvertScreenToCM()
                Barcode.LeftMarginCM = CType(Val(Me.txtLeftMargin.Text), Single)
                Barcode.TopMarginCM = CType(Val(Me.txtTopMargin.Text), Single)
                Barcode.CaptionTopSpace = CType(Val(Me.txtUpperSpace.Text), Single)
                Barcode.CaptionBottomSpace = CType(Val(Me.txtBottomSpace.Text), Single)
            Else
                Barcode.LeftMarginCM = CType(Val(Me.ConvertInchestoCM(Me.txtLeftMargin.Text)), Single)
                Barcode.TopMarginCM = CType(Val(Me.ConvertInchestoCM(Me.txtTopMargin.Text)), Single)
                Barcode.CaptionTopSpace = CType(Val(Me.ConvertInchestoCM(Me.txtUpperSpace.Text)), Single)
                Barcode.CaptionBottomSpace = CType(Val(ConvertInchestoCM(Me.txtBottomSpace.Text)), Single)

            End If

        End If

        ' In inches mode each box is multiplied by 2.54, so a margin of 0.5 becomes 1.27 cm.
        If mnuSetToMetric.Checked = False Then
            If mnuSetToInches.Checked = True Then
                Barcode.LeftMarginCM = CType((Val(txtLeftMargin.Text) * 2.54), Single)
                Barcode.TopMarginCM = CType((Val(txtTopMargin.Text) * 2.54), Single)
                Me.ConvertScreenToInches()
                Barcode.CaptionTopSpace = CType((Val(txtUpperSpace.Text) * 2.54), Single)
                Barcode.CaptionBottomSpace = CType((Val(txtBottomSpace.Text) * 2.54), Single)
            Else
                Barcode.LeftMarginCM = CType(Val(Me.ConvertCMtoInches(Me.txtLeftMargin.Text)), Single)
                Barcode.TopMarginCM = CType(Val(Me.ConvertCMtoInches(Me.txtTopMargin.Text)), Single)
                Barcode.CaptionTopSpace = CType(Val(Me.ConvertCMtoInches(Me.txtUpperSpace.Text)), Single)
                Barcode.CaptionBottomSpace = CType(Val(ConvertCMtoInches(Me.txtBottomSpace.Text)), Single)
            End If
        End If

        PicBox.Image = Me.getImage()
    End Sub
    ''' <summary>
    ''' Writes the current settings to an XML file under a root element named xmlfile. The element
    ''' names match those read by LoadXMLFile. Lengths are written as displayed, and DataStatus
    ''' records which data group to restore first.
    ''' </summary>
    Private Sub SaveXMLFile(ByVal NameFile As String, Optional ByRef VCARD As Boolean = False, Optional ByRef DTE As Boolean = False, Optional ByRef Common As Boolean = False)
        Dim strWork As String = ""
        Dim xmlWriter As XmlTextWriter


        Try
            If CMDAPP = 1 Then
                strWork = NameFile
                Me.Visible = False
            Else
                ' Reuses the shared dialog and overwrites its filter; the image save handler
                ' builds a new dialog, so this filter never reaches image saves.
                With saveFileDialog1
                    .FileName = strWork
                    If .Filter <> "XML files (*.xml)|*.xml|All files|*.*" Then
                        strWork = ""
                    End If
                    .Filter = "XML files (*.xml)|*.xml|All files|*.*"
                    If .ShowDialog() = DialogResult.OK Then
                        strWork = .FileName
                    End If
                End With
            End If

        Catch
            MessageBox.Show("An error occured while trying to save the file.  Please ensure the filename is properly formatted for the operating system.")
        End Try

        If strWork <> "" Then
            Try

                ' UTF-8 with indentation, so the file stays readable and editable by hand.
                xmlWriter = New XmlTextWriter(strWork, System.Text.Encoding.UTF8)
                xmlWriter.Formatting = Formatting.Indented

                ' Start the document.
                xmlWriter.WriteStartDocument(False)

                ' Write the root element.
                xmlWriter.WriteStartElement("xmlfile")

                ' Booleans and numbers are converted implicitly to text, such as True or an ARGB
                ' integer; LoadXMLFile converts them back the same way.
                xmlWriter.WriteElementString("ApplyTilde", Me.ApplyTilde.Checked)
                xmlWriter.WriteElementString("BarColor", Barcode.ForeColor.ToArgb())
                xmlWriter.WriteElementString("BackColor", Barcode.BackColor.ToArgb())
                xmlWriter.WriteElementString("CaptionAbove", txtUpperCaption.Text)
                xmlWriter.WriteElementString("CaptionBelow", txtBottomCaption.Text)
                xmlWriter.WriteElementString("CaptionBottomAlignment", cboBottomAlignment.SelectedItem.ToString)
                xmlWriter.WriteElementString("CaptionBottomColor", Barcode.CaptionBottomColor.ToArgb())
                ' Caption spaces are the displayed text in the current unit; the SetUnit flags
                ' tell the loader how to read them.
                xmlWriter.WriteElementString("CaptionBottomSpace", txtBottomSpace.Text)
                xmlWriter.WriteElementString("CaptionTopAlignment", cboUpperAlignment.SelectedItem.ToString)
                xmlWriter.WriteElementString("CaptionTopColor", Barcode.CaptionTopColor.ToArgb())
                xmlWriter.WriteElementString("CaptionTopSpace", txtUpperSpace.Text)
                xmlWriter.WriteElementString("DataToEncode", txtDataToEncode.Text)
                xmlWriter.WriteElementString("ImageResolution", Barcode.ResolutionCustomDPI)
                xmlWriter.WriteElementString("LastSaveDirectory", LastSaveDirectory)
                xmlWriter.WriteElementString("LastSaveExtension", LastSaveExtension)
                ' The rotation is written as its combo text, which the loader selects again by
                ' that same text.
                xmlWriter.WriteElementString("Orientation", cboRotation.SelectedItem)
                xmlWriter.WriteElementString("SetUnitInches", mnuSetToInches.Checked)
                xmlWriter.WriteElementString("SetUnitMetric", mnuSetToMetric.Checked)
                xmlWriter.WriteElementString("Width", Barcode.Width)
                xmlWriter.WriteElementString("Top", Barcode.Top)
                xmlWriter.WriteElementString("Left", Barcode.Left)
                xmlWriter.WriteElementString("Height", Barcode.Height)

                ' The rest of the elements contain only text.
                If optIndMF.Checked = True Then
                    ' Bitmap holds the opposite of the metafile option: False when the metafile is
                    ' chosen, True otherwise.
                    xmlWriter.WriteElementString("Bitmap", False)
                Else
                    xmlWriter.WriteElementString("Bitmap", True)
                End If

                xmlWriter.WriteElementString("X", txtXCM.Text)
                ' Margins are written as numbers through Val, while the X dimension keeps its raw
                ' text.
                xmlWriter.WriteElementString("LeftMargin", Val(txtLeftMargin.Text))
                xmlWriter.WriteElementString("TopMargin", Val(txtTopMargin.Text))

                xmlWriter.WriteElementString("VCARDWorkNumber", tbWorkNumber.Text)
                xmlWriter.WriteElementString("VCARDEmail", tbEmail.Text)
                xmlWriter.WriteElementString("VCARDWebsite", tbWebsite.Text)

                xmlWriter.WriteElementString("VCARDFirstName", tbFirstName.Text)
                xmlWriter.WriteElementString("VCARDLastName", tbLastName.Text)
                xmlWriter.WriteElementString("VCARDCompany", tbCompany.Text)
                xmlWriter.WriteElementString("VCARDPosition", tbPosition.Text)
                xmlWriter.WriteElementString("VCARDAddress", tbAddress.Text)
                xmlWriter.WriteElementString("VCARDCity", tbCity.Text)
                xmlWriter.WriteElementString("VCARDState", tbState.Text)
                xmlWriter.WriteElementString("VCARDZip", tbZip.Text)

                xmlWriter.WriteElementString("CmWorkNumber", tbWorkNumberCm.Text)
                xmlWriter.WriteElementString("CmEmail", tbEmailCm.Text)
                xmlWriter.WriteElementString("CmText", tbTextCm.Text)
                xmlWriter.WriteElementString("CmWebsite", tbWebsiteCm.Text)

                ' Only the first true flag is written; with none set, as from the menu, no
                ' DataStatus element appears and the loader treats the file as plain data.
                If VCARD = True Then
                    xmlWriter.WriteElementString("DataStatus", "VCARD")
                ElseIf DTE = True Then
                    xmlWriter.WriteElementString("DataStatus", "DTE")
                ElseIf Common = True Then
                    xmlWriter.WriteElementString("DataStatus", "Common")
                End If

                xmlWriter.WriteEndElement() 'Close

                ' Write the XML to file and close the writer.
                xmlWriter.Flush()
                xmlWriter.Close()

            Catch
                MessageBox.Show("An error occured while trying to save the file.  Please ensure the filename is properly formatted for the operating system.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Restores the saved settings from the registry. Each read falls back to the barcode's current
    ''' value or the control's current text, so a first run keeps the defaults. Lengths are stored
    ''' in centimetres and converted for display when the inches unit is active.
    ''' </summary>
    Private Sub GetRegistryValues()
        Dim regKey As RegistryKey
        Dim sKey As String
        Dim sName As String
        Dim i As Integer
        Dim FontSize As Double
        Dim WesternLang As Boolean

        ' Creating the subkey under Software first makes sure the writable open of the full path
        ' below finds a key.
        regKey = Registry.CurrentUser.OpenSubKey("Software", True)
        regKey.CreateSubKey(PartialSubKey).Close()
        regKey.Close()

        regKey = Registry.CurrentUser.OpenSubKey(CompleteSubKey, True)

        sKey = regKey.GetValue("DataToEncode", Barcode.DataToEncode)
        txtDataToEncode.Text = sKey

        ' FirstTime is missing on a first run and is written as False by SetRegistryValues.
        sKey = regKey.GetValue("FirstTime", "True")

        WesternLang = False
        ' The culture check runs only on a first run.
        If sKey.Equals("True") Then
            WesternLang = Me.IsWesternLangSetting()
        End If

        If WesternLang = False Then
            sKey = regKey.GetValue("UnitsOfMeasurement", "CM")
        Else
            ' On a first run under English (United States), inches win over any stored unit.
            sKey = regKey.GetValue("UnitsOfMeasurement", "Inches")
            sKey = "Inches"
        End If

        ' The stored values are centimetres. Filling the boxes below fires their TextChanged
        ' handlers, which apply the shortened text back to the barcode.
        If sKey = "CM" Then 'Metric
            mnuSetToMetric.Checked = True
            mnuSetToInches.Checked = False
            Me.ConvertScreenToCM()
            sKey = regKey.GetValue("XDimension", Barcode.XDimensionCM)
            Barcode.XDimensionCM = sKey
            setRegValXDim(sKey)
            sKey = regKey.GetValue("TopMargin", Barcode.TopMarginCM)
            Barcode.TopMarginCM = sKey
            setRegValTopMargin(sKey)
            sKey = regKey.GetValue("LeftMargin", Barcode.LeftMarginCM)
            Barcode.LeftMarginCM = sKey
            setRegValLeftMargin(sKey)
        Else
            mnuSetToMetric.Checked = False
            mnuSetToInches.Checked = True
            Me.ConvertScreenToInches()
            ' From stored cm to displayed mils: 0.0254 gives ".01" inch and then "10" mils. The
            ' barcode gets ".01" inch converted back to 0.025 cm.
            sKey = Me.ConvertCMtoInches(regKey.GetValue("XDimension", Barcode.XDimensionCM))
            Dim valInInches As Double
            sKey = (Val(sKey) * 1000).ToString()
            valInInches = Val(sKey)
            valInInches = Math.Round((valInInches / 1000), 3)
            Barcode.XDimensionCM = CType(Val(Me.ConvertInchestoCM(Format(valInInches, "#.###"))), Single)
            setRegValXDim(sKey)
            ' Margins are shown in inches and reapplied to the barcode after rounding to three
            ' decimals, so 0.3 cm shows as ".118" and is stored back as 0.3 cm.
            sKey = Me.ConvertCMtoInches(regKey.GetValue("TopMargin", Barcode.TopMarginCM))
            valInInches = Val(sKey)
            Barcode.TopMarginCM = CType(Val(Me.ConvertInchestoCM(Format(valInInches, "#.###"))), Single)
            setRegValTopMargin(sKey)
            sKey = Me.ConvertCMtoInches(regKey.GetValue("LeftMargin", Barcode.LeftMarginCM))
            valInInches = Val(sKey)
            Barcode.LeftMarginCM = CType(Val(Me.ConvertInchestoCM(Format(valInInches, "#.###"))), Single)
            setRegValLeftMargin(sKey)
        End If

        ' FindString matches the stored text as a prefix of an item. If nothing matches it returns
        ' -1, and assigning -1 clears the selection.
        sKey = regKey.GetValue("Version", Barcode.Version.ToString())
        sName = sKey
        i = Me.cboVersions.FindString(sName)
        Me.cboVersions.SelectedIndex = i

        sKey = regKey.GetValue("EncodingMode", Barcode.EncodingMode.ToString())
        sName = sKey

        i = Me.cboEncodingMode.FindString(sName)
        Me.cboEncodingMode.SelectedIndex = i

        sKey = regKey.GetValue("ErrorCorrection", Barcode.ErrorCorrection.ToString())
        sName = sKey
        i = Me.cboErrorCorrectionLevel.FindString(sName)
        Me.cboErrorCorrectionLevel.SelectedIndex = i

        ' The vCard and common fields default to the boxes' current text when no value is stored.
        sKey = regKey.GetValue("VCARDWorkNumber", tbWorkNumber.Text)
        tbWorkNumber.Text = sKey

        sKey = regKey.GetValue("VCARDEmail", tbEmail.Text)
        tbEmail.Text = sKey

        sKey = regKey.GetValue("VCARDWebsite", tbWebsite.Text)
        tbWebsite.Text = sKey

        sKey = regKey.GetValue("VCARDFirstName", tbFirstName.Text)
        tbFirstName.Text = sKey

        sKey = regKey.GetValue("VCARDLastName", tbLastName.Text)
        tbLastName.Text = sKey

        sKey = regKey.GetValue("VCARDCompany", tbCompany.Text)
        tbCompany.Text = sKey

        sKey = regKey.GetValue("VCARDPosition", tbPosition.Text)
        tbPosition.Text = sKey

        sKey = regKey.GetValue("VCARDAddress", tbAddress.Text)
        tbAddress.Text = sKey

        sKey = regKey.GetValue("VCARDCity", tbCity.Text)
        tbCity.Text = sKey

        sKey = regKey.GetValue("VCARDState", tbState.Text)
        tbState.Text = sKey

        sKey = regKey.GetValue("VCARDZip", tbZip.Text)
        tbZip.Text = sKey

        sKey = regKey.GetValue("CmWorkNumber", tbWorkNumberCm.Text)
        tbWorkNumberCm.Text = sKey

        sKey = regKey.GetValue("CmEmail", tbEmailCm.Text)
        tbEmailCm.Text = sKey

        sKey = regKey.GetValue("CmText", tbTextCm.Text)
        tbTextCm.Text = sKey

        sKey = regKey.GetValue("CmWebsite", tbWebsiteCm.Text)
        tbWebsiteCm.Text = sKey

        ' Only the exact text True checks the box; the barcode then follows the box.
        sKey = regKey.GetValue("ApplyTilde", Barcode.ApplyTilde.ToString())
        If sKey.Equals("True") Then
            Me.ApplyTilde.Checked = True
        Else
            Me.ApplyTilde.Checked = False
        End If

        Barcode.ApplyTilde = Me.ApplyTilde.Checked

        ' The stored text goes into the DPI box and, through Val, becomes the custom DPI.
        sKey = regKey.GetValue("ImageResolution", Barcode.ResolutionCustomDPI.ToString())
        Me.txtImageDPI.Text = sKey
        Barcode.Resolution = QRCodeBarcode.Resolutions.CustomDPI
        Barcode.ResolutionCustomDPI = CType(Val(sKey), Single)

        ' Stored enum names are mapped to the combo texts added in CommonLoad.
        sKey = regKey.GetValue("Orientation", Barcode.RotationAngle.ToString())
        If sKey = "Zero_Degrees" Then
            sName = "0 Degrees"
        ElseIf sKey = "Ninety_Degrees" Then
            sName = "90 Degrees"
        ElseIf sKey = "One_Hundred_Eighty_Degrees" Then
            sName = "180 Degrees"
        ElseIf sKey = "Two_Hundred_Seventy_Degrees" Then
            sName = "270 Degrees"
        End If
        i = cboRotation.FindString(sName)
        cboRotation.SelectedIndex = i

        ' Values other than Independent or Bitmap leave both options as they were.
        sKey = regKey.GetValue("ImageToUse", "Independent")
        If sKey = "Independent" Then
            Me.optIndMF.Checked = True
            Me.optBitmap.Checked = False
        ElseIf sKey = "Bitmap" Then
            Me.optBitmap.Checked = True
            Me.optIndMF.Checked = False
        End If

        sKey = regKey.GetValue("CaptionAbove", Barcode.CaptionAbove)
        txtUpperCaption.Text = sKey

        sKey = regKey.GetValue("CaptionBelow", Barcode.CaptionBelow)
        Me.txtBottomCaption.Text = sKey

        ' Caption spaces are stored in cm. In inches mode they are shown converted and reapplied
        ' after rounding, as with the margins.
        If mnuSetToInches.Checked = False Then
            sKey = regKey.GetValue("CaptionTopSpace", Barcode.CaptionTopSpace)
            Barcode.CaptionTopSpace = CType(Val(sKey), Single)
        Else
            sKey = Me.ConvertCMtoInches(regKey.GetValue("CaptionTopSpace", Barcode.CaptionTopSpace))
            Dim valInInches As Double
            valInInches = Val(sKey)
            Barcode.CaptionTopSpace = CType(Val(ConvertInchestoCM(Format(valInInches, "#.###"))), Single)
        End If
        txtUpperSpace.Text = sKey


        If mnuSetToInches.Checked = False Then
            sKey = regKey.GetValue("CaptionBottomSpace", Barcode.CaptionBottomSpace)
            Barcode.CaptionBottomSpace = CType(Val(sKey), Single)
        Else
            sKey = Me.ConvertCMtoInches(regKey.GetValue("CaptionBottomSpace", Barcode.CaptionBottomSpace))
            Dim valInInches As Double
            valInInches = Val(sKey)
            Barcode.CaptionBottomSpace = CType(Val(ConvertInchestoCM(Format(valInInches, "#.###"))), Single)

        End If
        txtBottomSpace.Text = sKey

        ' The defaults turn the alignment names into the combo texts, Near into Left and Far into
        ' Right, matching what SetRegistryValues writes.
        sKey = regKey.GetValue("CaptionTopAlignment", Barcode.CaptionTopAlignment.ToString().Replace("Near", "Left").Replace("Far", "Right"))
        i = cboUpperAlignment.FindString(sKey)
        cboUpperAlignment.SelectedIndex = i

        sKey = regKey.GetValue("CaptionBottomAlignment", Barcode.CaptionBottomAlignment.ToString().Replace("Near", "Left").Replace("Far", "Right"))
        i = cboBottomAlignment.FindString(sKey)
        cboBottomAlignment.SelectedIndex = i

        ' Colours are stored as ARGB integers; each one sets both the swatch label and the
        ' barcode.
        sKey = regKey.GetValue("CaptionBottomColor", Barcode.CaptionBottomColor.ToArgb())
        lblBottomCaptionColor.ForeColor = Color.FromArgb(Convert.ToInt32(sKey))
        lblBottomCaptionColor.BackColor = Color.FromArgb(Convert.ToInt32(sKey))
        Barcode.CaptionBottomColor = Color.FromArgb(Convert.ToInt32(sKey))

        sKey = regKey.GetValue("CaptionTopColor", Barcode.CaptionTopColor.ToArgb())
        lblUpperCaptionColor.ForeColor = Color.FromArgb(Convert.ToInt32(sKey))
        lblUpperCaptionColor.BackColor = Color.FromArgb(Convert.ToInt32(sKey))
        Barcode.CaptionTopColor = Color.FromArgb(Convert.ToInt32(sKey))

        sKey = regKey.GetValue("BarColor", Barcode.ForeColor.ToArgb())
        lblBarColor.ForeColor = Color.FromArgb(Convert.ToInt32(sKey))
        lblBarColor.BackColor = Color.FromArgb(Convert.ToInt32(sKey))
        Barcode.ForeColor = Color.FromArgb(Convert.ToInt32(sKey))

        sKey = regKey.GetValue("BackColor", Barcode.BackColor.ToArgb())
        lblBackgroundColor.ForeColor = Color.FromArgb(Convert.ToInt32(sKey))
        lblBackgroundColor.BackColor = Color.FromArgb(Convert.ToInt32(sKey))
        Barcode.BackColor = Color.FromArgb(Convert.ToInt32(sKey))

        ' The font name and size are stored separately and rebuilt into a new Font with the
        ' default style.
        sName = regKey.GetValue("CaptionFontNameAbove", Barcode.CaptionFontAbove.Name)
        sKey = regKey.GetValue("CaptionFontSizeAbove", Barcode.CaptionFontAbove.Size)
        FontSize = Convert.ToDouble(sKey)
        Barcode.CaptionFontAbove = New System.Drawing.Font(sName, CType(FontSize, Single))
        ToolTip1.SetToolTip(Me.cmdCaptionFont, "Sets the font of the top caption. Currently font is " & Barcode.CaptionFontAbove.Name & ", " & Barcode.CaptionFontAbove.Size)

        sName = regKey.GetValue("CaptionFontNameBelow", Barcode.CaptionFontBelow.Name)
        sKey = regKey.GetValue("CaptionFontSizeBelow", Barcode.CaptionFontBelow.Size)
        FontSize = Convert.ToDouble(sKey)
        Barcode.CaptionFontBelow = New System.Drawing.Font(sName, CType(FontSize, Single))
        ToolTip1.SetToolTip(Me.cmdSetBottomCaptionFont, "Sets the font of the bottom caption. Currently font is " & Barcode.CaptionFontBelow.Name & ", " & Barcode.CaptionFontBelow.Size)

        ' Restores the window size and position saved on exit.
        Me.Height = Convert.ToInt32(regKey.GetValue("Height", Me.Height))
        Me.Width = Convert.ToInt32(regKey.GetValue("Width", Me.Width))
        Me.Top = Convert.ToInt32(regKey.GetValue("Top", Me.Top))
        Me.Left = Convert.ToInt32(regKey.GetValue("Left", Me.Left))

        ' Restores the preferred image format and the tab that was last selected.
        sKey = regKey.GetValue("LastSaveExtension", LastSaveExtension)
        LastSaveExtension = CInt(sKey)

        sKey = regKey.GetValue("SelectedTab", TabControl1.SelectedIndex)
        TabControl1.SelectedIndex = CInt(sKey)

        PicBox.Image = Me.getImage()

        regKey.Close()

    End Sub

    ''' <summary>
    ''' Shows at most four characters, so "0.635" appears as "0.63"; the TextChanged handler then
    ''' applies the shortened value.
    ''' </summary>
    Private Sub setRegValLeftMargin(ByVal RegValue As String)
        If RegValue.Length > 4 Then
            txtLeftMargin.Text = RegValue.Substring(0, 4)
        Else
            txtLeftMargin.Text = RegValue
        End If
    End Sub
    ''' <summary>
    ''' Same four-character limit for the top margin.
    ''' </summary>
    Private Sub setRegValTopMargin(ByVal RegValue As String)
        If RegValue.Length > 4 Then
            txtTopMargin.Text = RegValue.Substring(0, 4)
        Else
            txtTopMargin.Text = RegValue
        End If
    End Sub
    ''' <summary>
    ''' The X box allows five characters, so "0.0254" appears as "0.025".
    ''' </summary>
    Private Sub setRegValXDim(ByVal RegValue As String)
        If RegValue.Length > 5 Then
            txtXCM.Text = RegValue.Substring(0, 5)
        Else
            txtXCM.Text = RegValue
        End If
    End Sub

    ''' <summary>
    ''' Changes only the labels; no numbers are converted here.
    ''' </summary>
    Protected Sub ConvertScreenToCM()
        lblUpperCaptionSpace.Text = "Upper Caption Space (CM)"
        lblLowerCaptionSpace.Text = "Lower Caption Space (CM)"
        GroupBox1.Text = "Barcode Properties (in CM)"
        lblXDim.Text = "X Dimension"
    End Sub

    Protected Sub ConvertScreenToInches()
        lblUpperCaptionSpace.Text = "Upper Caption Space (in.)"
        lblLowerCaptionSpace.Text = "Lower Caption Space (in.)"
        GroupBox1.Text = "Barcode Properties (in inches)"
        ' In inches mode the X dimension is labelled and entered in mils.
        lblXDim.Text = "X Dim (MILS)"
    End Sub

    ''' <summary>
    ''' Writes the current settings to the registry on exit or close. Lengths come from the barcode
    ''' in centimetres, whatever unit is displayed, and GetRegistryValues converts them on the next
    ''' start.
    ''' </summary>
    Public Sub SetRegistryValues()
        ' Any failing step is skipped and the next one runs, so one bad value does not stop the
        ' rest from being saved.
        On Error Resume Next
        Dim regKey As RegistryKey

        regKey = Registry.CurrentUser.OpenSubKey("Software", True)
        regKey.CreateSubKey(PartialSubKey).Close()
        regKey.Close()

        regKey = Registry.CurrentUser.OpenSubKey(CompleteSubKey, True)
        regKey.SetValue("DataToEncode", Barcode.DataToEncode)

        regKey.SetValue("ApplyTilde", Barcode.ApplyTilde.ToString)

        regKey.SetValue("ImageResolution", Me.txtImageDPI.Text)
        regKey.SetValue("Orientation", Barcode.RotationAngle.ToString())

        ' XDimensionMils is written alongside the centimetre value; GetRegistryValues reads only
        ' XDimension.
        regKey.SetValue("XDimension", Barcode.XDimensionCM)
        regKey.SetValue("XDimensionMils", Barcode.XDimensionMILS)
        regKey.SetValue("TopMargin", Barcode.TopMarginCM)
        regKey.SetValue("LeftMargin", Barcode.LeftMarginCM)

        regKey.SetValue("VCARDWorkNumber", tbWorkNumber.Text)
        regKey.SetValue("VCARDEmail", tbEmail.Text)
        regKey.SetValue("VCARDWebsite", tbWebsite.Text)

        regKey.SetValue("VCARDFirstName", tbFirstName.Text)
        regKey.SetValue("VCARDLastName", tbLastName.Text)
        regKey.SetValue("VCARDCompany", tbCompany.Text)

        regKey.SetValue("VCARDPosition", tbPosition.Text)
        regKey.SetValue("VCARDAddress", tbAddress.Text)
        regKey.SetValue("VCARDCity", tbCity.Text)
        regKey.SetValue("VCARDState", tbState.Text)
        regKey.SetValue("VCARDZip", tbZip.Text)

        regKey.SetValue("CmWorkNumber", tbWorkNumberCm.Text)
        regKey.SetValue("CmEmail", tbEmailCm.Text)
        regKey.SetValue("CmText", tbTextCm.Text)
        regKey.SetValue("CmWebsite", tbWebsiteCm.Text)

        ' Combo texts are stored, and GetRegistryValues reselects them by prefix match.
        regKey.SetValue("EncodingMode", Me.cboEncodingMode.Text)
        regKey.SetValue("Version", Me.cboVersions.Text)
        regKey.SetValue("ErrorCorrection", Me.cboErrorCorrectionLevel.Text)
        If mnuSetToInches.Checked = True Then
            regKey.SetValue("UnitsOfMeasurement", "Inches")
        Else
            regKey.SetValue("UnitsOfMeasurement", "CM")
        End If

        If optIndMF.Checked = True Then
            regKey.SetValue("ImageToUse", "Independent")
        ElseIf optBitmap.Checked = True Then
            regKey.SetValue("ImageToUse", "Bitmap")
        End If

        regKey.SetValue("CaptionAbove", Barcode.CaptionAbove)
        regKey.SetValue("CaptionBelow", Barcode.CaptionBelow)

        regKey.SetValue("CaptionTopSpace", Barcode.CaptionTopSpace)
        regKey.SetValue("CaptionBottomSpace", Barcode.CaptionBottomSpace)

        ' Alignments are stored as Left, Center or Right, the texts the alignment combos contain.
        If Barcode.CaptionTopAlignment.ToString() = "Near" Then
            regKey.SetValue("CaptionTopAlignment", "Left")
        ElseIf Barcode.CaptionTopAlignment.ToString() = "Center" Then
            regKey.SetValue("CaptionTopAlignment", "Center")
        ElseIf Barcode.CaptionTopAlignment.ToString() = "Far" Then
            regKey.SetValue("CaptionTopAlignment", "Right")
        End If

        If Barcode.CaptionBottomAlignment.ToString = "Near" Then
            regKey.SetValue("CaptionBottomAlignment", "Left")
        ElseIf Barcode.CaptionBottomAlignment.ToString = "Center" Then
            regKey.SetValue("CaptionBottomAlignment", "Center")
        ElseIf Barcode.CaptionBottomAlignment.ToString = "Far" Then
            regKey.SetValue("CaptionBottomAlignment", "Right")
        End If

        ' Colours are stored as ARGB integers.
        regKey.SetValue("CaptionBottomColor", Barcode.CaptionBottomColor.ToArgb())
        regKey.SetValue("CaptionTopColor", Barcode.CaptionTopColor.ToArgb())
        regKey.SetValue("BarColor", Barcode.ForeColor.ToArgb())
        regKey.SetValue("BackColor", Barcode.BackColor.ToArgb())

        regKey.SetValue("CaptionFontNameBelow", Barcode.CaptionFontBelow.Name)
        regKey.SetValue("CaptionFontSizeBelow", Barcode.CaptionFontBelow.Size)

        regKey.SetValue("CaptionFontNameAbove", Barcode.CaptionFontAbove.Name)
        regKey.SetValue("CaptionFontSizeAbove", Barcode.CaptionFontAbove.Size)

        ' Window bounds are stored as text and read back through Convert.ToInt32.
        regKey.SetValue("Height", Me.Height.ToString)
        regKey.SetValue("Width", Me.Width.ToString)
        regKey.SetValue("Top", Me.Top.ToString)
        regKey.SetValue("Left", Me.Left.ToString)

        ' Marks that the first-run culture check has been done.
        regKey.SetValue("FirstTime", "False")
        regKey.SetValue("LastSaveExtension", LastSaveExtension)
        regKey.SetValue("SelectedTab", TabControl1.SelectedIndex)

        regKey.Close()

    End Sub

    ''' <summary>
    ''' Returns True only when the current thread's culture has the English name "English (United
    ''' States)"; GetRegistryValues then defaults to inches on a first run.
    ''' </summary>
    Public Function IsWesternLangSetting() As Boolean
        Dim retVal As Boolean
        Dim thread As System.Threading.Thread = System.Threading.Thread.CurrentThread
        Dim ci As System.Globalization.CultureInfo = thread.CurrentCulture
        retVal = False
        If ci.EnglishName.Equals("English (United States)") Then
            retVal = True
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Recursively rescales the fonts of all controls under cA to pixel units at 96 per inch, so an
    ''' 8.25 point font becomes 11 pixels. It recurses only into panels, group boxes, tab controls
    ''' and tab pages, and each of those is rescaled after its children.
    ''' </summary>
    Public Sub fixFonts(ByVal cA As Control)
        Dim c As Control
        For Each c In cA.Controls
            If TypeOf c Is Panel Or TypeOf c Is GroupBox Or TypeOf c Is TabControl Or TypeOf c Is TabPage Then
                fixFonts(c)
            End If
            c.Font = New Font(c.Font.FontFamily, c.Font.Size * 96 / 72, c.Font.Style, GraphicsUnit.Pixel)
        Next c
    End Sub
    ' Use the TextBox.SelectAll to highlight the field the user entered when the field is entered.
    Public Sub txtBoxSelectAll(ByRef txtBox As TextBox)
        txtBox.SelectAll()
    End Sub
    Private Sub SetToolTips(ByRef ToolTip1 As ToolTip)
        ' Sets the hover help text for the main input controls.
        ToolTip1.SetToolTip(Me.txtDataToEncode, "The data that will be encoded in the barcode.")
        ToolTip1.SetToolTip(Me.txtImageDPI, "The resolution, in dots per inch, of the image that will be created.")
        ToolTip1.SetToolTip(Me.cboRotation, "The rotation of the image, in degrees.")
        ToolTip1.SetToolTip(Me.txtUpperCaption, "Caption that will appear above the barcode.")
        ToolTip1.SetToolTip(Me.txtBottomCaption, "Caption that will appear below the barcode.")
        ToolTip1.SetToolTip(Me.txtUpperSpace, "Sets the distance between the top of the image and the top of the upper caption.")
        ToolTip1.SetToolTip(Me.txtBottomSpace, "Sets the distance between the caption on the bottom and the bottom of the text below the barcode.")
        ToolTip1.SetToolTip(Me.optIndMF, "If selected the image that is copied to the clipboard will be a metafile, independent of the resolution specified in the Image DPI text box.")
        ToolTip1.SetToolTip(Me.optBitmap, "If selected the image that is copied to the clipboard will be a bitmap, dependent on the resolution specified in the Image DPI text box.")
        ToolTip1.SetToolTip(Me.txtXCM, "Specify the width of the narrowest bars/squares in the barcode.")
        ToolTip1.SetToolTip(Me.txtTopMargin, "Specify the distance between the top of the image and the top of the barcode.")
        ToolTip1.SetToolTip(Me.txtLeftMargin, "Specify the distance between the left side of the image and the first bar in the barcode.")
        ToolTip1.SetToolTip(Me.ApplyTilde, "Specify whether a tilde in the barcode data prefaces ASCII character values.")
        ToolTip1.SetToolTip(Me.cboEncodingMode, "Specifies the method of encoding the data into the barcode")
    End Sub
    ''' <summary>
    ''' Places the XML data into three groups: the data box, the vCard boxes and the common boxes.
    ''' The group named by DataStatus is filled first. SuppressChange is raised only while the other
    ''' two groups are filled, and lowered again afterwards; being ByRef, the caller's variable sees
    ''' both changes.
    ''' </summary>
    Private Sub setBarcodeDataFromXML(ByVal Data() As String, ByVal dataStatus As Enums.TextBoxes, ByRef SuppressChange As Boolean)
        Select Case dataStatus
            Case Enums.TextBoxes.DTE
                setDTETxtBoxFromXML(Data)
                SuppressChange = True
                setVCARDTxtBoxesFromXML(Data)
                setCommonTxtBoxesFromXML(Data)
                SuppressChange = False
            Case Enums.TextBoxes.VCARD
                setVCARDTxtBoxesFromXML(Data)
                SuppressChange = True
                setDTETxtBoxFromXML(Data)
                setCommonTxtBoxesFromXML(Data)
                SuppressChange = False
            Case Enums.TextBoxes.Common
                setCommonTxtBoxesFromXML(Data)
                SuppressChange = True
                setDTETxtBoxFromXML(Data)
                setVCARDTxtBoxesFromXML(Data)
                SuppressChange = False
        End Select
    End Sub
    Public Sub setDTETxtBoxFromXML(ByVal Data() As String)
        ' Slot 0 holds the data to encode.
        txtDataToEncode.Text = Data(0)
    End Sub
    Public Sub setVCARDTxtBoxesFromXML(ByVal Data() As String)
        ' Slots 1 to 11 hold the vCard fields. A slot left Nothing by a missing element sets an
        ' empty text.
        tbWorkNumber.Text = Data(1)
        tbEmail.Text = Data(2)
        tbWebsite.Text = Data(3)

        tbFirstName.Text = Data(4)
        tbLastName.Text = Data(5)
        tbCompany.Text = Data(6)
        tbPosition.Text = Data(7)
        tbAddress.Text = Data(8)
        tbCity.Text = Data(9)
        tbState.Text = Data(10)
        tbZip.Text = Data(11)
    End Sub

    Public Sub setCommonTxtBoxesFromXML(ByVal Data() As String)
        ' Slots 12 to 15 hold the common fields.
        tbWorkNumberCm.Text = Data(12)
        tbEmailCm.Text = Data(13)
        tbTextCm.Text = Data(14)
        tbWebsiteCm.Text = Data(15)
    End Sub
End Class
