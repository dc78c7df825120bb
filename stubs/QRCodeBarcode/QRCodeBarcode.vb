' Stand-in for the commercial QR-code barcode control that the form's designer places as
' "Barcode"; the real control cannot be had here. It offers only the members that the program
' calls. The QRCoder package encodes the symbol (it picks the mode and the mask, so EncodingMode
' and BestMask are only kept as set); this class lays the image out in centimetres, draws it and
' writes its files. The licence stand-in always refuses, so IsDemo is always True.
' The metafile (IndependentEMF, EMF and WMF files) holds the background, the modules and the
' captions' pixels as polygons, the records that libgdiplus plays.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Text.RegularExpressions
Imports QRCoder

Namespace IDAutomation.Windows.Forms.QRCodeBarcode

    Public Enum EncodingModes
        [Byte]
        Numeric
        Alphanumeric
    End Enum

    Public Enum ErrorCorrectionLevels
        L
        M
        Q
        H
    End Enum

    ''' <summary>Auto is 0, so every other member's value is its version number.</summary>
    Public Enum Versions
        Auto
        V01
        V02
        V03
        V04
        V05
        V06
        V07
        V08
        V09
        V10
        V11
        V12
        V13
        V14
        V15
        V16
        V17
        V18
        V19
        V20
        V21
        V22
        V23
        V24
        V25
        V26
        V27
        V28
        V29
        V30
        V31
        V32
        V33
        V34
        V35
        V36
        V37
        V38
        V39
        V40
    End Enum

    Public Enum Resolutions
        Screen
        CustomDPI
    End Enum

    Public Enum RotationAngles
        [Default]
        Zero_Degrees
        Ninety_Degrees
        One_Hundred_Eighty_Degrees
        Two_Hundred_Seventy_Degrees
    End Enum

    Public Class QRCodeBarcode
        Inherits Control

        Public Property DataToEncode As String = ""
        Public Property ApplyTilde As Boolean
        Public Property BestMask As Boolean = True
        Public Property EncodingMode As EncodingModes
        Public Property ErrorCorrection As ErrorCorrectionLevels = ErrorCorrectionLevels.M
        Public Property Version As Versions
        Public Property CaptionAbove As String = ""
        Public Property CaptionBelow As String = ""
        Public Property CaptionFontAbove As Font = New Font("Times New Roman", 10, GraphicsUnit.Pixel)
        Public Property CaptionFontBelow As Font = New Font("Times New Roman", 10, GraphicsUnit.Pixel)
        Public Property CaptionTopColor As Color = Color.Black
        Public Property CaptionBottomColor As Color = Color.Black
        Public Property CaptionTopAlignment As StringAlignment = StringAlignment.Center
        Public Property CaptionBottomAlignment As StringAlignment = StringAlignment.Center
        Public Property CaptionTopSpace As Single = 0.1
        Public Property CaptionBottomSpace As Single = 0.1
        Public Property LeftMarginCM As Single = 0.2
        Public Property TopMarginCM As Single = 0.2
        Public Property XDimensionCM As Single = 0.06
        Public Property Resolution As Resolutions
        Public Property ResolutionCustomDPI As Single = 96
        Public Property ResolutionPrinterToUse As String = ""
        ''' <summary>Default is the unturned symbol and reads back as Zero_Degrees, the name the
        ''' program stores and maps to the rotation box.</summary>
        Public Property RotationAngle As RotationAngles
            Get
                Return angle
            End Get
            Set(value As RotationAngles)
                angle = If(value = RotationAngles.Default, RotationAngles.Zero_Degrees, value)
            End Set
        End Property
        Private angle As RotationAngles = RotationAngles.Zero_Degrees
        Public Property OneBitPerPixelImage As Boolean
        Public Property DoPaint As Boolean = True
        Public Property FitControlToBarcode As Boolean = True

        Public Sub New()
            ForeColor = Color.Black
            BackColor = Color.White
        End Sub

        Public ReadOnly Property IsDemo As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>The module size in mils (thousandths of an inch); XDimensionCM holds it.</summary>
        Public Property XDimensionMILS As Single
            Get
                Return XDimensionCM / 2.54F * 1000
            End Get
            Set(value As Single)
                XDimensionCM = value * 2.54F / 1000
            End Set
        End Property

        ''' <summary>The image at the resolution chosen: 96 DPI for Screen.</summary>
        Public ReadOnly Property BMPPicture As Bitmap
            Get
                Return Render(If(Resolution = Resolutions.Screen, 96, ResolutionCustomDPI))
            End Get
        End Property

        ''' <summary>The image as a metafile at its physical size.</summary>
        Public ReadOnly Property IndependentEMF As Metafile
            Get
                Return New Metafile(New MemoryStream(EmfBytes()))
            End Get
        End Property

        Public Sub SaveImageAs(ByVal fileName As String, ByVal format As ImageFormat)
            ' A FileStream, because MONO_IOMAP maps backslash paths for managed file access only.
            Using stream As New FileStream(fileName, FileMode.Create)
                If format.Equals(ImageFormat.Emf) Then
                    Dim b() As Byte = EmfBytes()
                    stream.Write(b, 0, b.Length)
                ElseIf format.Equals(ImageFormat.Wmf) Then
                    WriteWmf(stream)
                Else
                    Using bmp As Bitmap = BMPPicture
                        If format.Equals(ImageFormat.Bmp) AndAlso OneBitPerPixelImage Then
                            WriteOneBitBmp(stream, bmp)
                        ElseIf format.Equals(ImageFormat.Exif) Then
                            ' A JPEG with an Exif segment (an empty TIFF directory) after its start.
                            Dim jpeg As New MemoryStream()
                            bmp.Save(jpeg, ImageFormat.Jpeg)
                            Dim b() As Byte = jpeg.ToArray()
                            Dim exif() As Byte = {&HFF, &HE1, 0, 22, &H45, &H78, &H69, &H66, 0, 0, &H49, &H49, &H2A, 0, 8, 0, 0, 0, 0, 0, 0, 0, 0, 0}
                            stream.Write(b, 0, 2)
                            stream.Write(exif, 0, exif.Length)
                            stream.Write(b, 2, b.Length - 2)
                        Else
                            bmp.Save(stream, format)
                        End If
                    End Using
                End If
            End Using
        End Sub

        ''' <summary>Draws the image at (x, y) in g's page units, at its physical size.</summary>
        Public Sub PaintOnGraphics(ByVal g As Graphics, ByVal x As Single, ByVal y As Single)
            Dim perInch As Single = g.DpiX
            Select Case g.PageUnit
                Case GraphicsUnit.Millimeter : perInch = 25.4F
                Case GraphicsUnit.Inch : perInch = 1
                Case GraphicsUnit.Point : perInch = 72
                Case GraphicsUnit.Document : perInch = 300
                Case GraphicsUnit.Display : perInch = 100
            End Select
            perInch /= g.PageScale
            Using bmp As Bitmap = BMPPicture
                g.DrawImage(bmp, x, y, bmp.Width / bmp.HorizontalResolution * perInch, bmp.Height / bmp.VerticalResolution * perInch)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If DoPaint Then
                Using bmp As Bitmap = BMPPicture
                    e.Graphics.DrawImage(bmp, 0, 0)
                End Using
            End If
        End Sub

        ''' <summary>With ApplyTilde, "~" and three digits stand for the character of that code.</summary>
        Private Function EncodedData() As String
            Dim data As String = If(DataToEncode, "")
            If Not ApplyTilde Then Return data
            Return Regex.Replace(data, "~(\d{3})", Function(m) ChrW(CInt(m.Groups(1).Value)))
        End Function

        ''' <summary>The module matrix, with QRCoder's quiet zone of four modules on each side.
        ''' A fixed version too small for the data falls back to the smallest that holds it.</summary>
        Private Function Matrix() As List(Of BitArray)
            Dim level As QRCodeGenerator.ECCLevel = CType([Enum].Parse(GetType(QRCodeGenerator.ECCLevel), ErrorCorrection.ToString()), QRCodeGenerator.ECCLevel)
            Using generator As New QRCodeGenerator()
                Try
                    Return generator.CreateQrCode(EncodedData(), level, False, False, QRCodeGenerator.EciMode.Default, If(Version = Versions.Auto, -1, CInt(Version))).ModuleMatrix
                Catch ex As Exception When Version <> Versions.Auto
                    Return generator.CreateQrCode(EncodedData(), level, False, False, QRCodeGenerator.EciMode.Default, -1).ModuleMatrix
                End Try
            End Using
        End Function

        Private Shared Function CaptionHeightCM(ByVal font As Font) As Single
            Using f As New Font(font.FontFamily, font.SizeInPoints, font.Style, GraphicsUnit.Point)
                Return f.GetHeight(254) / 100
            End Using
        End Function

        ''' <summary>
        ''' Lays the image out in centimetres before it is turned: the upper caption CaptionTopSpace
        ''' below the top edge, the symbol TopMarginCM below it (or below the upper caption), the
        ''' lower caption CaptionBottomSpace below the symbol, LeftMarginCM on either side and
        ''' TopMarginCM at the bottom. Returns the dark modules, a rectangle for each run in a row.
        ''' </summary>
        Private Function Arrange(ByRef size As SizeF, ByRef aboveTop As Single, ByRef belowTop As Single) As List(Of RectangleF)
            Dim m As List(Of BitArray) = Matrix()
            Dim n As Integer = m.Count - 8
            Dim x As Single = XDimensionCM
            aboveTop = CaptionTopSpace
            Dim symbolTop As Single = TopMarginCM
            If CaptionAbove <> "" Then symbolTop = Math.Max(symbolTop, aboveTop + CaptionHeightCM(CaptionFontAbove))
            belowTop = symbolTop + n * x + CaptionBottomSpace
            Dim bottom As Single = If(CaptionBelow <> "", belowTop + CaptionHeightCM(CaptionFontBelow), symbolTop + n * x)
            size = New SizeF(2 * LeftMarginCM + n * x, bottom + TopMarginCM)
            Return Runs(n, n, Function(r, c) m(r + 4)(c + 4), LeftMarginCM, symbolTop, x)
        End Function

        ''' <summary>A rectangle for each run of dark cells in a row of a grid of cells of the
        ''' given size, whose top left corner is at (left, top).</summary>
        Private Shared Function Runs(ByVal rows As Integer, ByVal columns As Integer, ByVal dark As Func(Of Integer, Integer, Boolean), ByVal left As Single, ByVal top As Single, ByVal cell As Single) As List(Of RectangleF)
            Dim rects As New List(Of RectangleF)
            For r As Integer = 0 To rows - 1
                Dim c As Integer = 0
                Do While c < columns
                    Dim start As Integer = c
                    Do While c < columns AndAlso dark(r, c)
                        c += 1
                    Loop
                    If c > start Then rects.Add(New RectangleF(left + start * cell, top + r * cell, (c - start) * cell, cell))
                    c += 1
                Loop
            Next
            Return rects
        End Function

        ''' <summary>The caption's pixels when it is drawn alone, 200 to the centimetre, across
        ''' the image's width with its top at top (both in centimetres).</summary>
        Private Shared Function CaptionRuns(ByVal text As String, ByVal font As Font, ByVal alignment As StringAlignment, ByVal top As Single, ByVal width As Single) As List(Of RectangleF)
            Const p As Single = 200
            If text = "" Then Return New List(Of RectangleF)
            Using bmp As New Bitmap(Math.Max(1, CInt(width * p)), CInt(CaptionHeightCM(font) * p) + 1)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    DrawCaption(g, text, font, Color.Black, alignment, 0, p * 2.54F)
                End Using
                Return Runs(bmp.Height, bmp.Width, Function(y, x) bmp.GetPixel(x, y).GetBrightness() < 0.5, 0, top, 1 / p)
            End Using
        End Function

        Private Shared Function Scaled(ByVal r As RectangleF, ByVal s As Single) As Rectangle
            Return Rectangle.FromLTRB(CInt(r.Left * s), CInt(r.Top * s), CInt(r.Right * s), CInt(r.Bottom * s))
        End Function

        ''' <summary>The layout scaled by s units per centimetre and turned by RotationAngle
        ''' (clockwise), in groups of one colour each: the image's bounds in BackColor, the
        ''' modules in ForeColor, then the upper and the lower caption in their colours.</summary>
        Private Function Shapes(ByVal s As Single, ByRef colours() As Color) As List(Of List(Of Rectangle))
            Dim size As SizeF, aboveTop, belowTop As Single
            Dim modules As List(Of RectangleF) = Arrange(size, aboveTop, belowTop)
            Dim bounds As New RectangleF(PointF.Empty, size)
            Dim w As Integer = Scaled(bounds, s).Width, h As Integer = Scaled(bounds, s).Height
            colours = {BackColor, ForeColor, CaptionTopColor, CaptionBottomColor}
            Dim result As New List(Of List(Of Rectangle))
            For Each group As List(Of RectangleF) In {New List(Of RectangleF) From {bounds}, modules,
                    CaptionRuns(CaptionAbove, CaptionFontAbove, CaptionTopAlignment, aboveTop, size.Width),
                    CaptionRuns(CaptionBelow, CaptionFontBelow, CaptionBottomAlignment, belowTop, size.Width)}
                result.Add(group.ConvertAll(Function(f)
                                                Dim r As Rectangle = Scaled(f, s)
                                                Select Case RotationAngle
                                                    Case RotationAngles.Ninety_Degrees : Return Rectangle.FromLTRB(h - r.Bottom, r.Left, h - r.Top, r.Right)
                                                    Case RotationAngles.One_Hundred_Eighty_Degrees : Return Rectangle.FromLTRB(w - r.Right, h - r.Bottom, w - r.Left, h - r.Top)
                                                    Case RotationAngles.Two_Hundred_Seventy_Degrees : Return Rectangle.FromLTRB(r.Top, w - r.Right, r.Bottom, w - r.Left)
                                                End Select
                                                Return r
                                            End Function))
            Next
            Return result
        End Function

        Private Function Render(ByVal dpi As Single) As Bitmap
            Dim size As SizeF, aboveTop, belowTop As Single
            Dim rects As List(Of RectangleF) = Arrange(size, aboveTop, belowTop)
            Dim s As Single = dpi / 2.54F
            Dim bmp As New Bitmap(Math.Max(1, CInt(size.Width * s)), Math.Max(1, CInt(size.Height * s)))
            bmp.SetResolution(dpi, dpi)
            Using g As Graphics = Graphics.FromImage(bmp), fore As New SolidBrush(ForeColor)
                g.Clear(BackColor)
                For Each r As RectangleF In rects
                    g.FillRectangle(fore, Scaled(r, s))
                Next
                DrawCaption(g, CaptionAbove, CaptionFontAbove, CaptionTopColor, CaptionTopAlignment, aboveTop * s, dpi)
                DrawCaption(g, CaptionBelow, CaptionFontBelow, CaptionBottomColor, CaptionBottomAlignment, belowTop * s, dpi)
            End Using
            Select Case RotationAngle
                Case RotationAngles.Ninety_Degrees : bmp.RotateFlip(RotateFlipType.Rotate90FlipNone)
                Case RotationAngles.One_Hundred_Eighty_Degrees : bmp.RotateFlip(RotateFlipType.Rotate180FlipNone)
                Case RotationAngles.Two_Hundred_Seventy_Degrees : bmp.RotateFlip(RotateFlipType.Rotate270FlipNone)
            End Select
            Return bmp
        End Function

        Private Shared Sub DrawCaption(ByVal g As Graphics, ByVal text As String, ByVal font As Font, ByVal color As Color, ByVal alignment As StringAlignment, ByVal top As Single, ByVal dpi As Single)
            If text = "" Then Return
            Using f As New Font(font.FontFamily, font.SizeInPoints * dpi / 72, font.Style, GraphicsUnit.Pixel), b As New SolidBrush(color), format As New StringFormat(StringFormatFlags.NoWrap)
                format.Alignment = alignment
                g.DrawString(text, f, b, New RectangleF(0, top, g.VisibleClipBounds.Width, f.GetHeight() * 2), format)
            End Using
        End Sub

        Private Shared Function ColorRef(ByVal c As Color) As Integer
            Return c.R Or (CInt(c.G) << 8) Or (CInt(c.B) << 16)
        End Function

        ''' <summary>An enhanced metafile drawn in units of 0.01 mm, which a world transform scales to
        ''' a 96 DPI reference device: a background polygon in BackColor, then the modules and
        ''' each caption as a polypolygon in its colour, with a null pen.</summary>
        Private Function EmfBytes() As Byte()
            Dim colours() As Color = Nothing
            Dim shapes As List(Of List(Of Rectangle)) = Me.Shapes(1000, colours)
            Dim whole As Rectangle = shapes(0)(0)
            Dim k As Single = 96 / 2540.0F
            Dim body As New MemoryStream(), w As New BinaryWriter(body)
            Ints(w, 36, 36)
            For Each f As Single In {k, 0, 0, k, 0, 0}
                w.Write(f)
            Next
            Ints(w, 2, 38, 28, 1, 5, 0, 0, 0, 37, 12, 1)
            Ints(w, 39, 24, 2, 0, ColorRef(BackColor), 0, 37, 12, 2)
            Ints(w, 3, 60, 0, 0, whole.Right, whole.Bottom, 4)
            WritePoints(w, shapes(0), AddressOf Ints)
            Dim records As Integer = 8
            For i As Integer = 1 To shapes.Count - 1
                Dim group As List(Of Rectangle) = shapes(i)
                If group.Count = 0 Then Continue For
                records += 3
                Ints(w, 39, 24, i + 2, 0, ColorRef(colours(i)), 0, 37, 12, i + 2)
                Ints(w, 8, 32 + 36 * group.Count, 0, 0, whole.Right, whole.Bottom, group.Count, 4 * group.Count)
                For Each r As Rectangle In group
                    Ints(w, 4)
                Next
                WritePoints(w, group, AddressOf Ints)
            Next
            Ints(w, 14, 20, 0, 16, 20)
            Dim file As New MemoryStream(), h As New BinaryWriter(file)
            Dim right As Integer = CInt(whole.Right * k) - 1, bottom As Integer = CInt(whole.Bottom * k) - 1
            Ints(h, 1, 88, 0, 0, right, bottom, 0, 0, whole.Right - 1, whole.Bottom - 1, &H464D4520, &H10000, 88 + CInt(body.Length), records)
            Words(h, shapes.Count + 2, 0)
            Ints(h, 0, 0, 0, 794, 1123, 210, 297)
            h.Write(body.ToArray())
            Return file.ToArray()
        End Function

        Private Shared Sub Ints(ByVal w As BinaryWriter, ByVal ParamArray values() As Integer)
            For Each v As Integer In values
                w.Write(v)
            Next
        End Sub

        Private Shared Sub Words(ByVal w As BinaryWriter, ByVal ParamArray values() As Integer)
            For Each v As Integer In values
                w.Write(CUShort(v And &HFFFF))
            Next
        End Sub

        ''' <summary>The four corners of each rectangle, as 32-bit (Ints) or 16-bit (Words) points.</summary>
        Private Shared Sub WritePoints(ByVal w As BinaryWriter, ByVal rects As List(Of Rectangle), ByVal write As Action(Of BinaryWriter, Integer()))
            For Each r As Rectangle In rects
                write(w, {r.Left, r.Top, r.Right, r.Top, r.Right, r.Bottom, r.Left, r.Bottom})
            Next
        End Sub

        ''' <summary>The same drawing as a placeable Windows metafile, in units of 0.01 mm.</summary>
        Private Sub WriteWmf(ByVal stream As Stream)
            Dim colours() As Color = Nothing
            Dim shapes As List(Of List(Of Rectangle)) = Me.Shapes(1000, colours)
            Dim whole As Rectangle = shapes(0)(0)
            Dim largest As Integer = 12
            Dim body As New MemoryStream(), w As New BinaryWriter(body)
            Words(w, 5, 0, &H20B, 0, 0, 5, 0, &H20C, whole.Height, whole.Width)
            Words(w, 8, 0, &H2FA, 5, 0, 0, 0, 0, 4, 0, &H12D, 0)
            For Each c As Color In colours
                Words(w, 7, 0, &H2FC, 0, ColorRef(c), ColorRef(c) >> 16, 0)
            Next
            Words(w, 4, 0, &H12D, 1, 12, 0, &H324, 4)
            WritePoints(w, shapes(0), AddressOf Words)
            For i As Integer = 1 To shapes.Count - 1
                Dim group As List(Of Rectangle) = shapes(i)
                If group.Count = 0 Then Continue For
                Dim size As Integer = 4 + 9 * group.Count
                largest = Math.Max(largest, size)
                Words(w, 4, 0, &H12D, i + 1, size, size >> 16, &H538, group.Count)
                For Each r As Rectangle In group
                    Words(w, 4)
                Next
                WritePoints(w, group, AddressOf Words)
            Next
            Words(w, 3, 0, 0)
            Dim h As New BinaryWriter(stream)
            Dim placeable() As Integer = {&HCDD7, &H9AC6, 0, 0, 0, whole.Width, whole.Height, 2540, 0, 0}
            Dim checksum As Integer = 0
            For Each v As Integer In placeable
                checksum = checksum Xor v
            Next
            Words(h, placeable)
            Dim total As Integer = 9 + CInt(body.Length \ 2)
            Words(h, checksum, 1, 9, &H300, total, total >> 16, colours.Length + 1, largest, largest >> 16, 0)
            h.Write(body.ToArray())
            h.Flush()
        End Sub

        ''' <summary>A bitmap file of one bit a pixel, black and white: libgdiplus writes 32 bits
        ''' whatever the pixel format.</summary>
        Private Shared Sub WriteOneBitBmp(ByVal stream As Stream, ByVal bmp As Bitmap)
            Dim stride As Integer = ((bmp.Width + 31) \ 32) * 4
            Dim w As New BinaryWriter(stream)
            Words(w, &H4D42)
            Ints(w, 62 + stride * bmp.Height, 0, 62, 40, bmp.Width, bmp.Height)
            Words(w, 1, 1)
            Ints(w, 0, stride * bmp.Height, CInt(bmp.HorizontalResolution / 0.0254), CInt(bmp.VerticalResolution / 0.0254), 2, 2, 0, &HFFFFFF)
            For y As Integer = bmp.Height - 1 To 0 Step -1
                Dim row(stride - 1) As Byte
                For x As Integer = 0 To bmp.Width - 1
                    If bmp.GetPixel(x, y).GetBrightness() >= 0.5 Then row(x \ 8) = row(x \ 8) Or CByte(&H80 >> (x Mod 8))
                Next
                w.Write(row)
            Next
            w.Flush()
        End Sub

    End Class

End Namespace
