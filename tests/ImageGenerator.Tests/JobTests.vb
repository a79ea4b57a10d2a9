Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection
Imports IDAutomation.Windows.Forms.LinearBarCode

''' <summary>
''' One test for each job of the program, through its own code as the program joins it.
''' </summary>
Public Class JobTests

    ''' <summary>
    ''' The window comes from the My.Forms default instance rather than Start(), so the Finally
    ''' clears that instance, which lets later code that reads it get a new window instead of this
    ''' one.
    ''' </summary>
    <Fact>
    Public Sub StartShowsThePreviewAndTheDemoNotice()
        PrepareStart()
        Dim form As LinearSpecific = ImageGenerator.My.MyProject.Forms.LinearSpecific
        form.Show()
        Try
            Assert.Equal("123456789012", form.txtDataToEncode.Text)
            Using preview As Bitmap = Raster(form.PicBox.Image)
                ' A range rather than an exact count is checked, so the test holds for whatever
                ' the default data draws; it only proves that bars, not a blank picture, reach the
                ' preview.
                Assert.InRange(BarCount(preview), 20, 40)
            End Using
            Assert.True(form.DemoText.Visible)
            Assert.True(form.DemoLinkLabel.Visible)
        Finally
            ImageGenerator.My.MyProject.Forms.LinearSpecific = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub BarcodeSettingsRedrawThePreviewAndReachTheSavedImage()
        Dim folder As String = NewFolder()
        Using form As TestForm = Start()
            form.txtDataToEncode.Text = "HELLO 123"
            ' Setting SelectedItem runs the form's change handlers at once, so the preview is
            ' already redrawn when it is read below.
            form.cboSymbology.SelectedItem = "CODE39"
            ' Code 39: five bars for each of 9 characters, the check character and the two stars.
            Using preview As Bitmap = Raster(form.PicBox.Image)
                ' The sum is 5 × (9 + 1 + 2) = 60. The same count is checked again on the saved
                ' file after the height changes, because bar height must not change the bars.
                Assert.Equal(60, BarCount(preview))
            End Using
            form.Barcode.SaveImageAs(Path.Combine(folder, "a.png"), ImageFormat.Png)
            ' The default unit is centimetres, and the height box holds "1" there (the units test
            ' shows it), so "2" adds exactly one centimetre.
            form.txtBarHeight.Text = "2"
            form.Barcode.SaveImageAs(Path.Combine(folder, "b.png"), ImageFormat.Png)
        End Using
        ' The files are read after the form is disposed, so SaveImageAs must have finished writing
        ' them. At 96 DPI one centimetre is 96 / 2.54 ≈ 37.8 pixels, which gives the 37 to 39
        ' range below.
        Assert.Equal(60, BarCount(Path.Combine(folder, "b.png")))
        ' One more centimetre of bars, at 96 DPI.
        Assert.InRange(SizeOf(Path.Combine(folder, "b.png")).Height - SizeOf(Path.Combine(folder, "a.png")).Height, 37, 39)
    End Sub

    <Fact>
    Public Sub ImageDpiAndRotationShapeTheSavedImage()
        Dim folder As String = NewFolder()
        Using form As TestForm = Start()
            ' The first save uses the default 96 DPI, the same resolution that appears in the
            ' "-96DPI" names of the batch files.
            form.Barcode.SaveImageAs(Path.Combine(folder, "96.png"), ImageFormat.Png)
            form.txtImageDPI.Text = "600"
            form.Barcode.SaveImageAs(Path.Combine(folder, "600.png"), ImageFormat.Png)
            form.cboRotation.SelectedItem = "90 Degrees"
            form.Barcode.SaveImageAs(Path.Combine(folder, "turned.png"), ImageFormat.Png)
        End Using
        Dim small As Size = SizeOf(Path.Combine(folder, "96.png")), large As Size = SizeOf(Path.Combine(folder, "600.png"))
        ' 600 / 96 = 6.25, and the range of 6.0 to 6.5 allows for margins and rounding that do not
        ' scale exactly.
        Assert.InRange(large.Width / small.Width, 6.0, 6.5)
        ' The DPI box still holds 600 here, so the turned image is the 600 DPI image with its
        ' width and height swapped.
        Assert.Equal(New Size(large.Height, large.Width), SizeOf(Path.Combine(folder, "turned.png")))
    End Sub

    <Fact>
    Public Sub TextColourAndCaptionSettingsChangeTheSavedImage()
        Dim folder As String = NewFolder()
        Using form As TestForm = Start()
            ' This baseline is saved with the default text shown and no caption.
            form.Barcode.SaveImageAs(Path.Combine(folder, "plain.png"), ImageFormat.Png)
            form.txtUpperCaption.Text = "UPPER CAPTION"
            form.Barcode.SaveImageAs(Path.Combine(folder, "caption.png"), ImageFormat.Png)
            ' With the text off, the red image must come out shorter than the captioned one.
            form.chkShowText.Checked = False
            ' Colours come from the colour dialog or from a settings file.
            File.WriteAllText(Path.Combine(folder, "red.xml"), "<xmlfile>" & vbLf & "<BarColor>" & Color.Red.ToArgb() & "</BarColor>" & vbLf & "</xmlfile>")
            ' The file holds a single BarColor element, written as the signed integer that ToArgb
            ' gives.
            form.UseFile(Path.Combine(folder, "red.xml"))
            form.mnuLoadXMLValues.PerformClick()
            ' The colours are compared through ToArgb because Color equality also compares names,
            ' and a colour built from an ARGB value is never equal to Color.Red.
            Assert.Equal(Color.Red.ToArgb(), form.lblBarColor.BackColor.ToArgb())
            form.Barcode.SaveImageAs(Path.Combine(folder, "red.png"), ImageFormat.Png)
        End Using
        Dim plain As Integer = SizeOf(Path.Combine(folder, "plain.png")).Height
        ' The upper caption adds height, so the captioned image must be taller than the plain one.
        Assert.True(SizeOf(Path.Combine(folder, "caption.png")).Height > plain)
        Using red As Bitmap = Raster(Path.Combine(folder, "red.png"))
            Assert.True(red.Height < SizeOf(Path.Combine(folder, "caption.png")).Height)
            Assert.True(HasPixel(red, Color.Red))
        End Using
    End Sub

    <Fact>
    Public Sub SaveImageWritesEachFormatOfTheDialog()
        Dim folder As String = NewFolder()
        ' Each entry is the first two bytes, in upper-case hex, of the file that the filter at
        ' that position writes. The position in this array is the filter index minus one.
        Dim expected As String() = {"FFD8", "4949", "424D", "8950", "8950", "0100", "8950", "4749", "424D"}
        Using form As TestForm = Start()
            For index As Integer = 1 To 9
                ' filter is a copy made on each pass, so the lambda reads the value for this pass
                ' rather than the shared loop variable.
                Dim filter As Integer = index
                Dim name As String = Path.Combine(folder, index & ".img")
                WithDialog(AddressOf form.btnGenerateImageFile.PerformClick,
                           Sub(dialog)
                               ' Every file gets the same ".img" extension, so the bytes can
                               ' differ only because of the filter chosen in the file-type box.
                               ' That box is picked as the combo with nine items.
                               Dim boxes As List(Of ComboBox) = dialog.Controls.OfType(Of ComboBox).ToList()
                               boxes.First(Function(box) box.Items.Count = 9).SelectedIndex = filter - 1
                               ' The name box is found as the one that still shows the name the
                               ' program suggested before the test types over it.
                               boxes.First(Function(box) box.Text = form.SaveDialog.FileName).Text = name
                               ClickButton(dialog, "Save")
                           End Sub)
                Dim bytes As Byte() = File.ReadAllBytes(name)
                ' Each byte is formatted with "X2", so a leading zero is kept; for example, a byte
                ' of 1 gives "01".
                Assert.Equal(expected(index - 1), bytes(0).ToString("X2") & bytes(1).ToString("X2"))
            Next
        End Using
        ' An EMF holds its signature at 40; the 1-bit BMP its bits per pixel at 28.
        Assert.Equal(" EMF", Text.Encoding.ASCII.GetString(File.ReadAllBytes(Path.Combine(folder, "6.img")), 40, 4))
        ' Filters 3 and 9 start with the same two bytes, so the bits-per-pixel byte is what tells
        ' them apart.
        Assert.Equal(1, File.ReadAllBytes(Path.Combine(folder, "9.img"))(28))
        ' Filter 3 writes 32 bits per pixel where filter 9 writes 1.
        Assert.Equal(32, File.ReadAllBytes(Path.Combine(folder, "3.img"))(28))
    End Sub

    <Fact>
    Public Sub CopyToClipboardAsBitmapAndAsMetafile()
        Using form As TestForm = Start()
            ' Under Mono the clipboard tells what it holds, but does not hand an image back in-process.
            Clipboard.Clear()
            ' The bitmap option must leave an image on the clipboard, which is cleared first so
            ' that an earlier copy cannot pass the check.
            form.optBitmap.Checked = True
            form.btnCopy2Clip.PerformClick()
            Assert.True(Clipboard.ContainsImage())
            ' The metafile copy runs to its end, where the preview is drawn anew.
            Dim preview As Image = form.PicBox.Image
            form.optIndMF.Checked = True
            form.btnCopy2Clip.PerformClick()
            ' The metafile branch runs without an in-process image to check, so the new preview
            ' reference is the proof that the branch reached its end.
            Assert.NotSame(preview, form.PicBox.Image)
        End Using
    End Sub

    <Fact>
    Public Sub PrintOffersThePrintersAndThePageHoldsTheTitleAndTheBarcode()
        Dim page As New Bitmap(850, 1100)
        ' At 100 DPI the page is 8.5 × 11 inches, and 20 mm ≈ 79 px and 200 mm ≈ 787 px. This is
        ' why the bar clip starts at x 70 and y 780.
        page.SetResolution(100, 100)
        Using form As TestForm = Start(), g As Graphics = Graphics.FromImage(page)
            Dim shown As Form = Nothing
            WithDialog(AddressOf form.btnPrintImage.PerformClick, Sub(dialog)
                                                                      shown = dialog
                                                                      dialog.Close()
                                                                  End Sub)
            ' The dialog's printer list must hold exactly the installed printers, no more and no
            ' fewer.
            Assert.Equal(PrinterSettings.InstalledPrinters.Count, CType(shown, frmPrintersDialog).cboPrinter.Items.Count)
            g.Clear(Color.White)
            Dim bounds As New Rectangle(0, 0, 850, 1100)
            ' The private page handler is called by reflection with the form as sender, so the
            ' page is drawn onto the bitmap and no printer is needed.
            GetType(CommonImpementation).GetMethod("PrintDocumentOnPrintPage", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {form, New PrintPageEventArgs(g, bounds, bounds, New PageSettings())})
            ' The title at the top left corner; the barcode 20 mm in and 200 mm down.
            Using title As Bitmap = page.Clone(New Rectangle(0, 0, 300, 20), page.PixelFormat), bars As Bitmap = page.Clone(New Rectangle(70, 780, 300, 60), page.PixelFormat)
                ' In the title strip a count above 5 serves only to show that text ink is present.
                Assert.True(BarCount(title) > 5)
                Assert.InRange(BarCount(bars), 20, 40)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub UnitsSwitchConvertsTheBoxesAndLabels()
        Using form As TestForm = Start()
            ' In inch mode the X dimension is shown in mils: 0.028 cm / 2.54 × 1000 ≈ 11.02, which
            ' becomes "11". The bar height of 1 cm becomes 0.394 in.
            form.mnuSetToInches.PerformClick()
            Assert.Equal("X Dimension (MILS)", form.lblXDimCM.Text)
            Assert.Equal("Bar Height (in.)", form.lblBarHeight.Text)
            Assert.Equal("11", form.txtXCM.Text)
            Assert.Equal("0.394", form.txtBarHeight.Text)
            form.mnuSetToMetric.PerformClick()
            Assert.Equal("X Dimension (CM)", form.lblXDimCM.Text)
            ' Converting back, 11 mils × 2.54 / 1000 = 0.02794 cm, which is shown as ".028", and
            ' the barcode gets the same value.
            Assert.Equal(".028", form.txtXCM.Text)
            Assert.Equal("1", form.txtBarHeight.Text)
            Assert.Equal(0.028F, form.Barcode.XDimensionCM)
            ' With a decimal comma in the culture the boxes still hold what Val reads.
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
            form.mnuSetToInches.PerformClick()
            Assert.Equal("0.394", form.txtBarHeight.Text)
            Assert.Equal(0.028F, form.Barcode.XDimensionCM)
            form.mnuSetToMetric.PerformClick()
            Assert.Equal(".028", form.txtXCM.Text)
            Assert.Equal(1.0F, form.Barcode.BarHeightCM)
        End Using
        ' A start in inch mode with a decimal comma keeps the stored lengths.
        PrepareStart()
        ' SettingsKey is the registry key that the program reads at start. The stored value makes
        ' the new window open in inch mode.
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey(SettingsKey).SetValue("UnitsOfMeasurement", "Inches")
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Using form As New TestForm()
            form.Show()
            Assert.Equal(0.03F, form.Barcode.XDimensionCM)
            ' 1.001 matches 0.394 × 2.54 = 1.00076 kept to three decimals.
            Assert.Equal(1.001F, form.Barcode.BarHeightCM)
        End Using
    End Sub

    <Fact>
    Public Sub XmlFileSavedThenLoadedRestoresTheSettings()
        ' Two separate windows are used, so the load cannot rely on state left in the window that
        ' saved.
        Dim xml As String = Path.Combine(NewFolder(), "settings.xml")
        Using form As TestForm = Start()
            form.txtDataToEncode.Text = "XML 42"
            form.cboSymbology.SelectedItem = "CODE93"
            form.txtBarHeight.Text = "2.5"
            form.UseFile(xml)
            form.mnuSaveXMLFile.PerformClick()
        End Using
        Using form As TestForm = Start()
            form.UseFile(xml)
            form.mnuLoadXMLValues.PerformClick()
            Assert.Equal("XML 42", form.txtDataToEncode.Text)
            Assert.Equal("CODE93", form.cboSymbology.SelectedItem)
            ' The combo text and the barcode's SymbologyID are both checked, because loading must
            ' update the control and the barcode alike.
            Assert.Equal(Symbologies.Code93, form.Barcode.SymbologyID)
            Assert.Equal(2.5F, form.Barcode.BarHeightCM)
        End Using
    End Sub

    <Fact>
    Public Sub CreateMultipleBarcodesWritesOneImageForEachLineBesideTheList()
        Dim folder As String = NewFolder()
        ' Line numbering counts only data lines, so "SECOND" is number 2 and is written as PNG,
        ' while "FIRST" still uses the default GIF.
        File.WriteAllLines(Path.Combine(folder, "list.txt"), {"FIRST", "IMAGE: PNG", "SECOND"})
        Using form As TestForm = Start()
            form.UseFile(Path.Combine(folder, "list.txt"))
            form.mnuCreateMultipleBarcodes.PerformClick()
        End Using
        Assert.Equal("GIF", Text.Encoding.ASCII.GetString(File.ReadAllBytes(Path.Combine(folder, "1-FIRST-96DPI.gif")), 0, 3))
        Assert.InRange(BarCount(Path.Combine(folder, "2-SECOND-96DPI.png")), 20, 40)
    End Sub

    <Fact>
    Public Sub CommandLineWritesOneImage()
        Dim folder As String = NewFolder()
        ' Each run must exit with 0.
        Assert.Equal(0, RunProgram(folder, "ABC123 out.png"))
        ' With no file argument the image is named after the data with a ".jpeg" extension, as the
        ' next check shows.
        Assert.Equal(0, RunProgram(folder, "DEF456"))
        Assert.Equal(ImageFormat.Jpeg, Image.FromFile(Path.Combine(folder, "DEF456.jpeg")).RawFormat)
        ' A reader decodes what was written.
        For Each pair As String() In {({"out.png", "ABC123"}), ({"DEF456.jpeg", "DEF456"})}
            Using image As Bitmap = Raster(Path.Combine(folder, pair(0)))
                ' The ?. makes a failed decode compare Nothing with the data and fail, instead of
                ' throwing.
                Assert.Equal(pair(1), New ZXing.BarcodeReader().Decode(image)?.Text)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub CommandLineCreatesTheBatch()
        Dim folder As String = NewFolder()
        ' "IMAGE:BMP" without a space is read the same way as "IMAGE: PNG".
        File.WriteAllLines(Path.Combine(folder, "list.txt"), {"IMAGE:BMP", "ONE", "TWO"})
        Assert.Equal(0, RunProgram(folder, "CREATEBARCODES+list.txt"))
        Assert.True(File.Exists(Path.Combine(folder, "1-ONE-96DPI.bmp")))
        Assert.True(File.Exists(Path.Combine(folder, "2-TWO-96DPI.bmp")))
    End Sub

    <Fact>
    Public Sub CommandLineLoadsValuesThenWritesAnImageOrTheBatch()
        Dim folder As String = NewFolder()
        ' The settings file sets only ImageResolution, so every change seen below comes from that
        ' value.
        File.WriteAllText(Path.Combine(folder, "settings.xml"), "<xmlfile>" & vbLf & "<ImageResolution>300</ImageResolution>" & vbLf & "</xmlfile>")
        File.WriteAllLines(Path.Combine(folder, "list.txt"), {"ONE"})
        Assert.Equal(0, RunProgram(folder, "LOADVALUES+settings.xml+ABC123+out.png"))
        Assert.Equal(0, RunProgram(folder, "LOADVALUES+settings.xml+CREATEBARCODES+list.txt"))
        ' The image written after LOADVALUES must still hold a readable barcode at the loaded
        ' resolution.
        Assert.InRange(BarCount(Path.Combine(folder, "out.png")), 20, 40)
        ' At 300 DPI, 101 modules of 4 pixels and the two margins.
        Assert.InRange(SizeOf(Path.Combine(folder, "out.png")).Width, 450, 455)
        ' The loaded resolution also appears in the batch names, which read "-300DPI" instead of
        ' the default "-96DPI".
        Assert.True(File.Exists(Path.Combine(folder, "1-ONE-300DPI.gif")))
    End Sub

    <Fact>
    Public Sub SettingsWrittenOnClosingComeBackInANewWindow()
        Using form As TestForm = Start()
            form.txtDataToEncode.Text = "KEPT"
            form.cboSymbology.SelectedItem = "CODE39"
            form.chkShowCheckDigit.Checked = True
            form.mnuSetToInches.PerformClick()
            ' Val reads the leading number, so "300dpi" gives the 300 that the second window
            ' shows.
            form.txtImageDPI.Text = "300dpi"
            ' The cut key is left to the text boxes.
            Assert.False(CBool(GetType(Form).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {New Message(), Keys.Control Or Keys.X})))
            ' Close, not only the Using's Dispose, runs the closing code that writes the settings.
            ' The second window is started with keepSettings so that they are read back.
            form.Close()
        End Using
        Using form As TestForm = Start(keepSettings:=True)
            Assert.Equal("KEPT", form.txtDataToEncode.Text)
            Assert.Equal(300.0F, form.Barcode.ResolutionCustomDPI)
            Assert.Equal("CODE39", form.cboSymbology.SelectedItem)
            Assert.True(form.Barcode.CheckCharacterInText)
            Assert.True(form.mnuSetToInches.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndClosesWithOK()
        ' The variable is declared outside the Using, so the dialog can still be checked after its
        ' owner is disposed.
        Dim about As frmAbout = Nothing
        Using form As TestForm = Start()
            WithDialog(AddressOf form.mnuAbout.PerformClick,
                       Sub(dialog)
                           about = CType(dialog, frmAbout)
                           about.btnOK.PerformClick()
                       End Sub)
        End Using
        ' The label must match the assembly's informational version, prefixed with "Version ".
        Assert.Equal("Version " & GetType(frmAbout).Assembly.GetCustomAttribute(Of AssemblyInformationalVersionAttribute)().InformationalVersion, about.lblVersion.Text)
        Assert.False(about.Visible)
    End Sub

    <Fact>
    Public Sub HelpOpensThePageAndTheOrderLinkGivesTheAddress()
        ' The form is created before the PATH set-up and is disposed by the later Using.
        Dim form As TestForm = Start()
        ' A handler in front of the PATH that notes what it is asked to open.
        Dim folder As String = NewFolder()
        Dim opened As String = Path.Combine(folder, "opened.txt")
        ' The script writes its first argument into opened.txt, so the test can see which address
        ' the help button opened.
        File.WriteAllText(Path.Combine(folder, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > '" & opened & "'" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(folder, "xdg-open")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", folder & ":" & Environment.GetEnvironmentVariable("PATH"))
        Dim messages As String = ""
        Using form
            ' The two dialogs' titles are joined, and together they must read "How to order".
            WithDialog(AddressOf form.btnHelp.PerformClick, Sub(dialog)
                                                                messages &= dialog.Text
                                                                dialog.Close()
                                                            End Sub)
            ' Mono cannot hand an address to the default handler: the program shows it instead.
            WithDialog(Sub() GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.DemoLinkLabel, {New LinkLabelLinkClickedEventArgs(form.DemoLinkLabel.Links(0))}),
                       Sub(dialog)
                           messages &= dialog.Text
                           dialog.Close()
                       End Sub)
        End Using
        Assert.Equal("How to order", messages)
        ' The script runs in its own process, so the test polls for up to 50 × 100 ms = 5 seconds.
        For wait As Integer = 1 To 50
            If File.Exists(opened) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal(Path.Combine(Application.StartupPath, "Help.htm"), File.ReadAllText(opened).Trim())
        ' The help page must exist beside the program's executable, not only be named in the
        ' opened address.
        Assert.True(File.Exists(Path.Combine(Path.GetDirectoryName(ExePath), "Help.htm")))
    End Sub

End Class
