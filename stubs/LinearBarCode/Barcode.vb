' STAND-IN for the hosted linear barcode control of the form, which is outside code that is not to
' be had. It holds only the members that src/ calls, written from those callers. ZXing.Net encodes
' the symbologies it has a writer for; Postnet and Planet are encoded here. Code 11, Telepen,
' Industrial 2 of 5, Matrix 2 of 5 and Intelligent Mail have no encoder: they are drawn as text and
' captions with no bars. The stand-in is unlicensed, so IsDemo is always True.
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports ZXing
Imports ZXing.OneD

Namespace IDAutomation.Windows.Forms.LinearBarCode

    ''' <summary>
    ''' In the order of Names below, so that the designer's 2 is Code 128.
    ''' </summary>
    Public Enum Symbologies
        Code39
        Code39Ext
        Code128
        Code11
        Interleaved2of5
        Codabar
        MSI
        Telepen
        UPCA
        Industrial2of5
        Matrix2of5
        EAN13
        EAN8
        UPCE
        Code93
        Code93Ext
        Postnet
        Planet
        IntelligentMail
    End Enum

    Public Enum Code128CharacterSets
        Auto
        A
        B
        C
    End Enum

    Public Enum RotationAngles
        Zero_Degrees
        Ninety_Degrees
        One_Hundred_Eighty_Degrees
        Two_Hundred_Seventy_Degrees
    End Enum

    Public Enum HRTextPositions
        Top
        Bottom
    End Enum

    Public Enum Resolutions
        Custom
    End Enum

    ''' <summary>
    ''' A grouping of 3, 4 or 5 has no name, so its ToString is the number itself and survives the
    ''' form's registry round trip through Val.
    ''' </summary>
    Public Enum CharGroups
        None
    End Enum

    Public Class Barcode
        Inherits Control

        Private Shared ReadOnly Names As String() = {"CODE39", "CODE39EXT", "CODE128", "CODE11", "INTERLEAVED25", "CODABAR", "MSI", "TELEPEN", "UPCA", "IND25", "MAT25", "EAN13", "EAN8", "UPCE", "CODE93", "CODE93EXT", "POSTNET", "PLANET", "INTELLIGENTMAIL"}
        Private Const Code39Chars As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ-. $/+%"
        ' Tall (1) and short (0) bars of the Postnet digits 0 to 9; Planet swaps them.
        Private Shared ReadOnly PostnetDigits As String() = {"11000", "00011", "00101", "00110", "01001", "01010", "01100", "10001", "10010", "10100"}

        Public Property ApplyTilde As Boolean
        Public Property BarHeightCM As Single = 1
        Public Property BearerBarHorizontal As Integer
        Public Property BearerBarVertical As Integer
        Public Property CaptionAbove As String = ""
        Public Property CaptionBelow As String = ""
        Public Property CaptionTopAlignment As StringAlignment = StringAlignment.Center
        Public Property CaptionBottomAlignment As StringAlignment = StringAlignment.Center
        Public Property CaptionTopColor As Color = Color.Black
        Public Property CaptionBottomColor As Color = Color.Black
        Public Property CaptionTopSpace As Single
        Public Property CaptionBottomSpace As Single
        Public Property CaptionFontAbove As Font = New Font("Times New Roman", 10)
        Public Property CaptionFontBelow As Font = New Font("Times New Roman", 10)
        Public Property CharacterGrouping As CharGroups
        Public Property CheckCharacter As Boolean = True
        Public Property CheckCharacterInText As Boolean
        Public Property CODABARStartChar As String = "A"
        Public Property CODABARStopChar As String = "B"
        Public Property Code128Set As Code128CharacterSets
        Public Property DataToEncode As String = "123456789012"
        Public Property DoPaint As Boolean = True
        Public Property FitControlToBarcode As Boolean = True
        Public Property LeftMarginCM As Single = 0.2
        Public Property TopMarginCM As Single = 0.2
        Public Property TextMarginCM As Single = 0.05
        Public Property NarrowToWideRatio As Single = 2
        Public Property OneBitPerPixelImage As Boolean
        Public Property PostnetHeightShort As Single = 0.127
        Public Property PostnetHeightTall As Single = 0.3226
        Public Property PostnetSpacing As Single = 0.064
        Public Property Resolution As Resolutions
        Public Property ResolutionCustomDPI As Single = 96
        Public Property ResolutionPrinterToUse As String = ""
        Public Property RotationAngle As RotationAngles
        Public Property ShowText As Boolean = True
        Public Property ShowTextLocation As HRTextPositions = HRTextPositions.Bottom
        Public Property SuppSeparationCM As Single = 0.5
        Public Property SymbologyID As Symbologies = Symbologies.Code128
        Public Property TextFontColor As Color = Color.Black
        Public Property UPCESystem As String = "0"
        Public Property WhiteBarIncrease As Single
        Public Property XDimensionCM As Single = 0.03

        ''' <summary>
        ''' Bars and background are the control's own colours, not the parent form's.
        ''' </summary>
        Public Sub New()
            ForeColor = Color.Black
            BackColor = Color.White
        End Sub

        ''' <summary>
        ''' The X dimension in thousandths of an inch.
        ''' </summary>
        Public Property XDimensionMILS As Single
            Get
                Return XDimensionCM / 2.54F * 1000
            End Get
            Set(ByVal value As Single)
                XDimensionCM = value * 2.54F / 1000
            End Set
        End Property

        Public ReadOnly Property IsDemo As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' The image at ResolutionCustomDPI.
        ''' </summary>
        Public ReadOnly Property BMPPicture As Bitmap
            Get
                Return Render(ResolutionCustomDPI)
            End Get
        End Property

        ''' <summary>
        ''' The image at 96 DPI as an enhanced metafile of filled rectangles, one for each run of one
        ''' colour on a row: polygon records are what libgdiplus plays back.
        ''' </summary>
        Public ReadOnly Property IndependentEMF As Metafile
            Get
                Return New Metafile(New MemoryStream(EmfBytes()))
            End Get
        End Property

        Public Function sybologyIDfromName(ByVal name As String) As Symbologies
            Return CType(Array.IndexOf(Names, UCase(name)), Symbologies)
        End Function

        ''' <summary>
        ''' Writes through a FileStream, so that MONO_IOMAP maps backslashes in the name. Formats
        ''' that have no encoder for a bitmap (WMF, EXIF) are written as PNG, as GDI+ does.
        ''' </summary>
        Public Sub SaveImageAs(ByVal fileName As String, ByVal format As ImageFormat)
            Using stream As New FileStream(fileName, FileMode.Create)
                If format.Equals(ImageFormat.Emf) Then
                    Dim bytes As Byte() = EmfBytes()
                    stream.Write(bytes, 0, bytes.Length)
                    Return
                End If
                If format.Equals(ImageFormat.Wmf) OrElse format.Equals(ImageFormat.Exif) Then format = ImageFormat.Png
                Using image As Bitmap = BMPPicture
                    If OneBitPerPixelImage Then
                        Using oneBit As Bitmap = ToOneBit(image)
                            oneBit.Save(stream, format)
                        End Using
                    Else
                        image.Save(stream, format)
                    End If
                End Using
            End Using
        End Sub

        ''' <summary>
        ''' Draws the image with its top left corner at (x, y) in the page units of g, at its
        ''' physical size, rendered at the resolution of g.
        ''' </summary>
        Public Sub PaintOnGraphics(ByVal g As Graphics, ByVal x As Single, ByVal y As Single)
            Dim perInch As Single
            Select Case g.PageUnit
                Case GraphicsUnit.Millimeter : perInch = 25.4F
                Case GraphicsUnit.Inch : perInch = 1
                Case GraphicsUnit.Point : perInch = 72
                Case GraphicsUnit.Document : perInch = 300
                Case GraphicsUnit.Display : perInch = 100
                Case Else : perInch = g.DpiX
            End Select
            Dim scale As Single = perInch / g.DpiX / g.PageScale
            Using image As Bitmap = Render(g.DpiX)
                g.DrawImage(image, x, y, image.Width * scale, image.Height * scale)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            If Not DoPaint Then Return
            Using image As Bitmap = BMPPicture
                If FitControlToBarcode Then Size = image.Size
                e.Graphics.DrawImage(image, 0, 0)
            End Using
        End Sub

        ''' <summary>
        ''' Fills bars with the bar rectangles in cm, from the left of the first bar and the top of
        ''' the tallest, and returns the human-readable text.
        ''' </summary>
        Private Function Encode(ByVal bars As List(Of RectangleF), ByRef width As Single, ByRef height As Single) As String
            Dim data As String = DataToEncode
            Dim text As String = data
            Dim x As Single = XDimensionCM
            height = BarHeightCM
            Dim format As BarcodeFormat
            Dim twoWidths As Boolean = False
            Dim check As String = ""
            Dim options As New Code128EncodingOptions With {.Margin = 0}
            Select Case SymbologyID
                Case Symbologies.Postnet, Symbologies.Planet
                    Dim digits As String = Regex.Replace(data, "\D", "")
                    Dim sum As Integer = 0
                    For Each c As Char In digits
                        sum += AscW(c) - 48
                    Next
                    digits &= CStr((10 - sum Mod 10) Mod 10)
                    Dim pattern As String = "1"
                    For Each c As Char In digits
                        pattern &= PostnetDigits(AscW(c) - 48)
                    Next
                    pattern &= "1"
                    height = PostnetHeightTall
                    For i As Integer = 0 To pattern.Length - 1
                        ' Planet swaps the tall and short bars of the digits, not of the frame.
                        Dim tall As Boolean = (pattern(i) = "1"c) Xor (SymbologyID = Symbologies.Planet AndAlso i > 0 AndAlso i < pattern.Length - 1)
                        Dim h As Single = If(tall, PostnetHeightTall, PostnetHeightShort)
                        bars.Add(New RectangleF(i * (x + PostnetSpacing), height - h, x, h))
                    Next
                    width = pattern.Length * (x + PostnetSpacing) - PostnetSpacing
                    Return text
                Case Symbologies.Code39, Symbologies.Code39Ext
                    format = BarcodeFormat.CODE_39
                    twoWidths = True
                    If CheckCharacter AndAlso Regex.IsMatch(data, "^[0-9A-Z\-. $/+%]+$") Then
                        Dim sum As Integer = 0
                        For Each c As Char In data
                            sum += Code39Chars.IndexOf(c)
                        Next
                        check = Code39Chars(sum Mod 43)
                    End If
                Case Symbologies.Interleaved2of5
                    format = BarcodeFormat.ITF
                    twoWidths = True
                    If CheckCharacter AndAlso Regex.IsMatch(data, "^\d+$") Then
                        ' Weights 3 and 1 from the right.
                        Dim sum As Integer = 0
                        For i As Integer = 0 To data.Length - 1
                            sum += (AscW(data(data.Length - 1 - i)) - 48) * If(i Mod 2 = 0, 3, 1)
                        Next
                        check = CStr((10 - sum Mod 10) Mod 10)
                    End If
                    ' Digits go in pairs.
                    If (data & check).Length Mod 2 = 1 Then data = "0" & data
                Case Symbologies.Codabar
                    format = BarcodeFormat.CODABAR
                    twoWidths = True
                    data = CODABARStartChar & data & CODABARStopChar
                Case Symbologies.MSI
                    format = BarcodeFormat.MSI
                    twoWidths = True
                Case Symbologies.Code128
                    format = BarcodeFormat.CODE_128
                    If ApplyTilde Then data = Regex.Replace(data, "~(\d{3})", Function(m) ChrW(CInt(m.Groups(1).Value)))
                    If Code128Set <> Code128CharacterSets.Auto Then options.ForceCodeset = CType(Code128Set, Code128EncodingOptions.Codesets)
                Case Symbologies.Code93, Symbologies.Code93Ext
                    format = BarcodeFormat.CODE_93
                Case Symbologies.UPCA
                    format = BarcodeFormat.UPC_A
                Case Symbologies.UPCE
                    format = BarcodeFormat.UPC_E
                    If data.Length = 6 Then data = If(UPCESystem = "1", "1", "0") & data
                Case Symbologies.EAN13
                    format = BarcodeFormat.EAN_13
                Case Symbologies.EAN8
                    format = BarcodeFormat.EAN_8
                Case Else
                    ' No encoder: text and captions only.
                    width = 0
                    Return text
            End Select
            data &= check
            If CheckCharacterInText Then text &= check

            Dim modules As Common.BitMatrix
            Try
                modules = New MultiFormatWriter().encode(data, format, 0, 1, options.Hints)
            Catch ex As Exception
                ' Data that this symbology cannot encode gives no bars.
                width = 0
                Return text
            End Try
            Dim left As Single = 0
            Dim run As Integer = 0
            For i As Integer = 0 To modules.Width - 1
                run += 1
                If i = modules.Width - 1 OrElse modules(i, 0) <> modules(i + 1, 0) Then
                    Dim w As Single = If(twoWidths AndAlso run > 1, NarrowToWideRatio, run) * x
                    If modules(i, 0) Then
                        bars.Add(New RectangleF(left, 0, w, height))
                    Else
                        w *= 1 + WhiteBarIncrease
                    End If
                    left += w
                    run = 0
                End If
            Next
            width = left
            Return text
        End Function

        Private Function Render(ByVal dpi As Single) As Bitmap
            If dpi <= 0 Then dpi = 96
            Dim s As Single = dpi / 2.54F
            ' Across the bars, one module is a whole number of pixels, so that readers can tell
            ' narrow bars from wide ones. An X dimension of 0 or less draws each bar one pixel wide.
            Dim sx As Single = If(XDimensionCM > 0, Math.Max(CSng(Math.Round(XDimensionCM * s)), 1) / XDimensionCM, s)
            Dim bars As New List(Of RectangleF)
            Dim codeWidth, codeHeight As Single
            Dim text As String = Encode(bars, codeWidth, codeHeight)
            Dim grouping As Integer = CharacterGrouping
            If grouping > 0 Then text = Regex.Replace(text, "(.{" & grouping & "})(?=.)", "$1 ")
            If Not ShowText Then text = ""
            Dim bearerH As Single = BearerBarHorizontal * XDimensionCM * s
            Dim bearerV As Single = BearerBarVertical * XDimensionCM * s
            Dim margin As Single = LeftMarginCM * s

            Using textFont As Font = Scaled(Font, dpi), topFont As Font = Scaled(CaptionFontAbove, dpi), bottomFont As Font = Scaled(CaptionFontBelow, dpi),
                  scratch As New Bitmap(1, 1), measure As Graphics = Graphics.FromImage(scratch)
                Dim textSize As SizeF = If(text = "", SizeF.Empty, measure.MeasureString(text, textFont))
                Dim topSize As SizeF = If(CaptionAbove = "", SizeF.Empty, measure.MeasureString(CaptionAbove, topFont))
                Dim bottomSize As SizeF = If(CaptionBelow = "", SizeF.Empty, measure.MeasureString(CaptionBelow, bottomFont))

                ' From the top: upper caption, top margin, text above, bearer bar, bars, bearer bar,
                ' text below, lower caption, and the top margin again.
                Dim y As Single = 0
                Dim topY, textY, barsY, bottomY As Single
                If CaptionAbove <> "" Then y += CaptionTopSpace * s : topY = y : y += topSize.Height
                y += TopMarginCM * s
                If ShowTextLocation = HRTextPositions.Top AndAlso text <> "" Then textY = y : y += textSize.Height + TextMarginCM * s
                barsY = y + bearerH
                y = barsY + codeHeight * s + bearerH
                If ShowTextLocation <> HRTextPositions.Top AndAlso text <> "" Then y += TextMarginCM * s : textY = y : y += textSize.Height
                If CaptionBelow <> "" Then y += CaptionBottomSpace * s : bottomY = y : y += bottomSize.Height
                y += TopMarginCM * s

                Dim inner As Single = Math.Max(codeWidth * sx, Math.Max(textSize.Width, Math.Max(topSize.Width, bottomSize.Width)))
                Dim width As Integer = CInt(Math.Ceiling(inner + 2 * (margin + bearerV)))
                Dim image As New Bitmap(Math.Max(width, 1), Math.Max(CInt(Math.Ceiling(y)), 1))
                image.SetResolution(dpi, dpi)
                Using g As Graphics = Graphics.FromImage(image), barBrush As New SolidBrush(ForeColor), format As New StringFormat()
                    g.Clear(BackColor)
                    Dim barsX As Single = CSng(Math.Round(bearerV + margin + (inner - codeWidth * sx) / 2))
                    For Each bar As RectangleF In bars
                        Dim x0 As Single = CSng(Math.Round(barsX + bar.Left * sx)), x1 As Single = CSng(Math.Round(barsX + bar.Right * sx))
                        g.FillRectangle(barBrush, x0, CSng(Math.Round(barsY + bar.Top * s)), Math.Max(x1 - x0, 1), CSng(Math.Round(bar.Height * s)))
                    Next
                    If bearerH > 0 Then
                        g.FillRectangle(barBrush, 0, barsY - bearerH, width, bearerH)
                        g.FillRectangle(barBrush, 0, barsY + codeHeight * s, width, bearerH)
                    End If
                    If bearerV > 0 Then
                        g.FillRectangle(barBrush, 0, barsY - bearerH, bearerV, codeHeight * s + 2 * bearerH)
                        g.FillRectangle(barBrush, width - bearerV, barsY - bearerH, bearerV, codeHeight * s + 2 * bearerH)
                    End If
                    format.Alignment = StringAlignment.Center
                    Using brush As New SolidBrush(TextFontColor)
                        g.DrawString(text, textFont, brush, New RectangleF(0, textY, width, textSize.Height + 1), format)
                    End Using
                    format.Alignment = CaptionTopAlignment
                    Using brush As New SolidBrush(CaptionTopColor)
                        g.DrawString(CaptionAbove, topFont, brush, New RectangleF(margin, topY, width - 2 * margin, topSize.Height + 1), format)
                    End Using
                    format.Alignment = CaptionBottomAlignment
                    Using brush As New SolidBrush(CaptionBottomColor)
                        g.DrawString(CaptionBelow, bottomFont, brush, New RectangleF(margin, bottomY, width - 2 * margin, bottomSize.Height + 1), format)
                    End Using
                End Using
                image.RotateFlip(CType(RotationAngle, RotateFlipType))
                Return image
            End Using
        End Function

        ''' <summary>
        ''' A font's size in pixels at dpi, where a pixel-sized font counts at 96 DPI.
        ''' </summary>
        Private Shared Function Scaled(ByVal font As Font, ByVal dpi As Single) As Font
            Dim pixels As Single = If(font.Unit = GraphicsUnit.Pixel, font.Size * dpi / 96, font.SizeInPoints * dpi / 72)
            Return New Font(font.FontFamily, pixels, font.Style, GraphicsUnit.Pixel)
        End Function

        Private Shared Function Pixels(ByVal image As Bitmap) As Integer()
            Dim data As BitmapData = image.LockBits(New Rectangle(Point.Empty, image.Size), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
            Dim result(image.Width * image.Height - 1) As Integer
            For y As Integer = 0 To image.Height - 1
                Marshal.Copy(data.Scan0 + y * data.Stride, result, y * image.Width, image.Width)
            Next
            image.UnlockBits(data)
            Return result
        End Function

        Private Shared Function ToOneBit(ByVal image As Bitmap) As Bitmap
            Dim argb As Integer() = Pixels(image)
            Dim result As New Bitmap(image.Width, image.Height, PixelFormat.Format1bppIndexed)
            result.SetResolution(image.HorizontalResolution, image.VerticalResolution)
            Dim data As BitmapData = result.LockBits(New Rectangle(Point.Empty, result.Size), ImageLockMode.WriteOnly, PixelFormat.Format1bppIndexed)
            Dim row(data.Stride - 1) As Byte
            For y As Integer = 0 To image.Height - 1
                Array.Clear(row, 0, row.Length)
                For x As Integer = 0 To image.Width - 1
                    If Color.FromArgb(argb(y * image.Width + x)).GetBrightness() >= 0.5 Then row(x \ 8) = row(x \ 8) Or CByte(&H80 >> (x Mod 8))
                Next
                Marshal.Copy(row, 0, data.Scan0 + y * data.Stride, row.Length)
            Next
            result.UnlockBits(data)
            Return result
        End Function

        ''' <summary>
        ''' An enhanced metafile of the 96-DPI image: the background as one rectangle, then each run
        ''' of another colour on a row as a filled polygon, with no pen.
        ''' </summary>
        Private Function EmfBytes() As Byte()
            Dim image As Bitmap = Render(96)
            Dim w As Integer = image.Width, h As Integer = image.Height
            Dim argb As Integer() = Pixels(image)
            image.Dispose()
            Dim records As New List(Of Integer())
            Dim brush As Integer? = Nothing
            Dim rectangle = Sub(color As Integer, x0 As Integer, y0 As Integer, x1 As Integer, y1 As Integer)
                                If Not brush.HasValue OrElse brush.Value <> color Then
                                    If brush.HasValue Then records.Add({40, 12, 1})
                                    ' EMR_CREATEBRUSHINDIRECT takes a COLORREF, 0x00BBGGRR.
                                    records.Add({39, 24, 1, 0, ((color And &HFF) << 16) Or (color And &HFF00) Or ((color >> 16) And &HFF), 0})
                                    records.Add({37, 12, 1})
                                    brush = color
                                End If
                                records.Add({86, 44, x0, y0, x1, y1, 4, x0 Or (y0 << 16), x1 Or (y0 << 16), x1 Or (y1 << 16), x0 Or (y1 << 16)})
                            End Sub
            Dim background As Integer = argb(0)
            records.Add({37, 12, &H80000008})   ' select the stock NULL_PEN
            rectangle(background, 0, 0, w, h)
            For y As Integer = 0 To h - 1
                Dim x As Integer = 0
                While x < w
                    Dim color As Integer = argb(y * w + x)
                    Dim x1 As Integer = x + 1
                    While x1 < w AndAlso argb(y * w + x1) = color
                        x1 += 1
                    End While
                    If color <> background Then rectangle(color, x, y, x1, y + 1)
                    x = x1
                End While
            Next
            records.Add({14, 20, 0, 16, 20})

            Dim size As Integer = 88
            For Each record As Integer() In records
                size += record.Length * 4
            Next
            ' The header: bounds in pixels, frame in 0.01 mm, and a reference device of 960 pixels
            ' on 254 mm, which is 96 DPI.
            records.Insert(0, {1, 88, 0, 0, w - 1, h - 1, 0, 0, w * 2540 \ 96, h * 2540 \ 96, &H464D4520, &H10000, size, records.Count + 1, 2, 0, 0, 0, 960, 960, 254, 254})
            Dim bytes As New MemoryStream(size)
            Using writer As New BinaryWriter(bytes)
                For Each record As Integer() In records
                    For Each value As Integer In record
                        writer.Write(value)
                    Next
                Next
            End Using
            Return bytes.ToArray()
        End Function

    End Class

End Namespace
