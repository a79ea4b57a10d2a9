Imports System.IO

''' <summary>
''' The rules that the jobs rest on, related cases grouped.
''' </summary>
Public Class RuleTests

    <Fact>
    Public Sub FilterDataAndTheSuggestedFileName()
        Using form As TestForm = Start()
            ' The hyphen and the space are dropped; input made only of such characters gives an
            ' empty string.
            Assert.Equal("AB123", form.filterData("AB-12 3"))
            Assert.Equal("", form.filterData("#$% "))
            Dim suggested As String = Nothing
            ' Cancel closes the dialog without writing a file, after the suggested name has been
            ' read.
            Dim answer As Action(Of Form) = Sub(dialog)
                                                suggested = form.SaveDialog.FileName
                                                ClickButton(dialog, "Cancel")
                                            End Sub
            form.txtDataToEncode.Text = "AB-12 3"
            form.txtImageDPI.Text = "300"
            WithDialog(AddressOf form.btnGenerateImageFile.PerformClick, answer)
            ' The suggested name is the filtered data, a hyphen, then the DPI followed by "DPI".
            Assert.Equal("AB123-300DPI", suggested)
            ' Cut to 60 characters, so long data loses the DPI.
            form.txtDataToEncode.Text = New String("A"c, 58)
            WithDialog(AddressOf form.btnGenerateImageFile.PerformClick, answer)
            ' 58 letters plus "-3" make 60 characters, so the cut falls inside the DPI suffix.
            Assert.Equal(New String("A"c, 58) & "-3", suggested)
        End Using
    End Sub

    <Fact>
    Public Sub UnitConversionsKeepThreeDecimalsAndGiveNothingForZero()
        Using form As TestForm = Start()
            ' Results keep at most three decimals and drop the leading zero and trailing zeros, so
            ' 2.54 cm gives "1".
            Assert.Equal(".394", form.CMtoInches("1"))
            Assert.Equal("1", form.CMtoInches("2.54"))
            Assert.Equal("", form.CMtoInches("0"))
            ' Zero and text that Val reads as zero both give an empty string.
            Assert.Equal("", form.CMtoInches("abc"))
            Assert.Equal("2.54", form.InchestoCM("1"))
            ' Val stops at the letters, so ".5in" is read as 0.5 and gives 1.27.
            Assert.Equal("1.27", form.InchestoCM(".5in"))
            Assert.Equal("", form.InchestoCM(""))
        End Using
    End Sub

    <Fact>
    Public Sub BatchImageLinesSetTheFormatOfTheLinesAfterThem()
        Dim folder As String = NewFolder()
        ' An unknown format leaves GIF in use, and the lowercase "image:1bmp" still selects a
        ' 1-bit BMP. "x IMAGE:PNG" does not start with IMAGE, so it is treated as data, filtered
        ' to "xIMAGEPNG", and written in the TIFF format still in force.
        File.WriteAllLines(Path.Combine(folder, "list.txt"), {"IMAGE: bogus", "A1", "image:1bmp", "B2", "IMAGE:TIFF", "C3", "x IMAGE:PNG"})
        Using form As TestForm = Start()
            form.UseFile(Path.Combine(folder, "list.txt"))
            form.mnuCreateMultipleBarcodes.PerformClick()
        End Using
        Assert.Equal("GIF", Text.Encoding.ASCII.GetString(File.ReadAllBytes(Path.Combine(folder, "1-A1-96DPI.gif")), 0, 3))
        Assert.Equal(1, File.ReadAllBytes(Path.Combine(folder, "2-B2-96DPI.bmp"))(28))
        Assert.Equal("II*", Text.Encoding.ASCII.GetString(File.ReadAllBytes(Path.Combine(folder, "3-C3-96DPI.tiff")), 0, 3))
        Assert.True(File.Exists(Path.Combine(folder, "4-xIMAGEPNG-96DPI.tiff")))
        ' Five files means the list plus four images, so no line made an extra file.
        Assert.Equal(5, Directory.GetFiles(folder).Length)
    End Sub

    <Fact>
    Public Sub CommandLineSplitsOnPlusIntoFourPartsAndReadsTheExtension()
        Dim folder As String = NewFolder()
        File.WriteAllText(Path.Combine(folder, "settings.xml"), "<xmlfile>" & vbLf & "</xmlfile>")
        ' Only the first three plus signs split the line, so "A+B.png" keeps its plus sign as part
        ' of the file name.
        Assert.Equal(0, RunProgram(folder, "LOADVALUES+settings.xml+DATA+A+B.png"))
        Assert.Equal(0, RunProgram(folder, "ABC noextension"))
        ' The ".1bmp" extension selects a 1-bit BMP, but the file is written as ".bmp".
        Assert.Equal(0, RunProgram(folder, "ABC code.1bmp"))
        Assert.Equal("8950", BitConverter.ToString(File.ReadAllBytes(Path.Combine(folder, "A+B.png")), 0, 2).Replace("-", ""))
        Assert.Equal("FFD8", BitConverter.ToString(File.ReadAllBytes(Path.Combine(folder, "noextension")), 0, 2).Replace("-", ""))
        Assert.Equal(1, File.ReadAllBytes(Path.Combine(folder, "code.bmp"))(28))
        Assert.False(File.Exists(Path.Combine(folder, "code.1bmp")))
    End Sub

    <Fact>
    Public Sub TextBoxesOutOfRangeLeaveTheBarcodeAndZeroClears()
        Using form As TestForm = Start()
            ' A height of 60 is refused, and the barcode keeps 1 cm.
            form.txtBarHeight.Text = "60"
            Assert.Equal(1.0F, form.Barcode.BarHeightCM)
            form.txtLeftMargin.Text = "0"
            Assert.Equal(0.0F, form.Barcode.LeftMarginCM)
            ' Zero clears the margin, but a negative value is refused and leaves that zero in
            ' place.
            form.txtLeftMargin.Text = "-1"
            Assert.Equal(0.0F, form.Barcode.LeftMarginCM)
            Dim preview As Image = form.PicBox.Image
            form.txtW2NRatio.Text = "12"
            Assert.Equal(3.0F, form.Barcode.NarrowToWideRatio)
            ' The refused ratio leaves the preview image untouched, as Assert.Same proves.
            Assert.Same(preview, form.PicBox.Image)
            form.txtShortBar.Text = "0.2"
            form.txtShortBar.Text = "20"
            ' After both entries the short bar is still 0.127.
            Assert.Equal(0.127F, form.Barcode.PostnetHeightShort)
            ' Inch mode applies any X dimension, an empty box too.
            form.mnuSetToInches.PerformClick()
            form.txtXCM.Text = ""
            Assert.Equal(0.0F, form.Barcode.XDimensionCM)
            ' The empty box is read as zero and applied, and that also redraws the preview.
            Assert.NotSame(preview, form.PicBox.Image)
        End Using
    End Sub

    <Fact>
    Public Sub WhiteBarIncreaseDividesByHundredOnlyForATrailingPercent()
        Using form As TestForm = Start()
            form.txtWhiteBarIncrease.Text = "5%"
            Assert.Equal(0.05F, form.Barcode.WhiteBarIncrease)
            form.txtWhiteBarIncrease.Text = "5"
            Assert.Equal(5.0F, form.Barcode.WhiteBarIncrease)
            ' The percent sign here is not trailing, so Val reads only the leading 5.
            form.txtWhiteBarIncrease.Text = "5%x"
            Assert.Equal(5.0F, form.Barcode.WhiteBarIncrease)
        End Using
    End Sub

    <Fact>
    Public Sub SymbologyShowsThePostalOrTheTildeControls()
        Using form As TestForm = Start()
            form.cboSymbology.SelectedItem = "POSTNET"
            Assert.True(form.txtShortBar.Visible)
            Assert.False(form.ApplyTilde.Visible)
            Assert.False(form.chkUseCheckDigit.Visible)
            ' Choosing POSTNET also resets the X dimension box, here to ".045".
            Assert.Equal(".045", form.txtXCM.Text)
            form.cboSymbology.SelectedItem = "CODE128"
            Assert.False(form.txtShortBar.Visible)
            Assert.True(form.ApplyTilde.Visible AndAlso form.ApplyTilde.Enabled)
            form.cboSymbology.SelectedItem = "CODE39"
            ' CODE39 keeps the tilde control visible but disables it.
            Assert.False(form.ApplyTilde.Enabled)
        End Using
    End Sub

End Class
