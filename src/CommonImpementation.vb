' Windows Forms logic behind a barcode image generator. The input handlers copy each setting from
' the screen into the linear barcode control, then reload the preview from that control's
' metafile. The control holds lengths in centimetres, while the screen may show inches (with the X
' dimension in mils), so the handlers and the two unit menu items convert between the two.
' Settings are kept in the current user's registry: GetRegistryValues reads them at load, and
' SetRegistryValues writes them at close or exit. Settings can also be saved to and loaded from an
' XML file. Images are written through a save dialog, in batch from a text file, or straight from
' command-line arguments; in that last case CommonLoad does the work and ends the process without
' showing the form.
Imports IDAutomation.Windows.Forms.LinearBarCode
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Drawing.Printing
Imports System.Xml
Imports Microsoft.Win32


Public Class CommonImpementation
    Inherits Form1

    Protected TempFileNumber As Integer = 1           'helps to create a temp file#
    Protected FileTextSize As Integer = 24
    ''' <summary>
    ''' 1-based filter index of the image format last chosen in the save dialog. It is restored from
    ''' the registry or an XML settings file, written back to the registry, and handed to each new
    ''' SaveFileDialog so the dialog opens on the same format.
    ''' </summary>
    Protected LastSaveExtension As Integer
    Protected TempPath As String = IO.Path.GetTempPath
    ''' <summary>
    ''' Folder of the last saved image. It is empty until a save or a loaded setting fills it, and
    ''' it is used as the dialog's start folder only while the folder still exists.
    ''' </summary>
    Protected LastSaveDirectory As String = ""

    Protected CommandLineArgs As String
    ''' <summary>
    ''' A single print document shared by every print job; its printer name is set again before each
    ''' job.
    ''' </summary>
    Protected prndoc As New Printing.PrintDocument
    ''' <summary>
    ''' Set to 1 only during command-line runs. The batch loader and the XML load and save routines
    ''' then take the file name passed to them instead of showing a dialog, and hide the form.
    ''' </summary>
    Protected CMDAPP As Integer = 0
    ''' <summary>
    ''' Handed by the menu handlers to the load and save routines, which read it only when CMDAPP is
    ''' 1.
    ''' </summary>
    Protected NameFile As String
    Protected SaveFile As String
    Protected FileName As String
    ''' <summary>
    ''' Shared by the image save, the batch loop and SaveXMLFile. The first two replace it with a
    ''' fresh dialog before use, while SaveXMLFile reuses whichever instance is current.
    ''' </summary>
    Protected saveFileDialog1 As New SaveFileDialog()

    ' the const string for the key in the registry
    Const CompleteSubKey As String = "Software\IDAutomation.com\LinearImageGenerator"
    ''' <summary>
    ''' Relative to HKCU\Software. GetRegistryValues and SetRegistryValues create this subkey under
    ''' Software, then reopen the same key through the full CompleteSubKey path.
    ''' </summary>
    Const PartialSubKey As String = "IDAutomation.com\LinearImageGenerator"
    ''' <summary>
    ''' Empty until a print job picks a printer. After that it seeds the printer dialog, so the next
    ''' job offers the same printer.
    ''' </summary>
    Private PrinterToUse As String

    ''' <summary>
    ''' All start-up work happens in CommonLoad, including command-line runs that end the process
    ''' before the form is ever shown.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CommonLoad()
    End Sub

    ''' <summary>
    ''' Registry errors are swallowed so closing is never blocked. mnuExit_Click does the same
    ''' before exiting. A command-line run exits before the stored settings are read, so it leaves
    ''' them as they are.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Not Command() = "" Then Exit Sub
        Try
            SetRegistryValues()
        Catch
        End Try
    End Sub

    'This sub takes care of the "about" menu.
    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        ' Shown modally, so the main form waits until the about box is closed.
        Dim about As New frmAbout
        about.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shared by the save button and the save menu item. It builds a suggested file name, shows the
    ''' save dialog, and writes the barcode in the format matching the chosen filter position.
    ''' </summary>
    Private Sub btnGenerateImagefile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateImageFile.Click, mnuSaveImage.Click
        saveFileDialog1 = New SaveFileDialog()
        Try
            ' Restores the last chosen format, so repeated saves keep the same image type without
            ' the user picking it again.
            saveFileDialog1.FilterIndex = LastSaveExtension
            ' filterData keeps only ASCII letters and digits, the DPI is appended, and the whole
            ' name is cut to 60 characters. For example, data "AB-12" at 300 DPI suggests
            ' "AB12-300DPI".
            saveFileDialog1.FileName = Mid(filterData(txtDataToEncode.Text) + "-" + Format(Convert.ToDouble(Barcode.ResolutionCustomDPI), "###") + "DPI", 1, 60)
            ' Nine entries; their 1-based order is exactly what the Select Case on FilterIndex
            ' below maps to an image format. Adding or reordering an entry means changing both
            ' places. The last entry reuses *.bmp for the one-bit variant.
            saveFileDialog1.Filter = "JPEG Image|*.jpeg| TIFF Image|*.tiff| Bitmap Image|*.bmp| PNG Image|*.png| WMF Image|*.wmf| EMF Image|*.emf| EXIF Image|*.exif| GIF Image|*.gif| 1 Bit per pixel BMP|*.bmp"
            saveFileDialog1.Title = "Save an Image File"
            If System.IO.Directory.Exists(LastSaveDirectory) Then
                saveFileDialog1.InitialDirectory = LastSaveDirectory
            End If
        Catch
            ' Reached when building the suggested name throws. The dialog is then set up again
            ' with a name made only of the DPI suffix, so the user can still type a name.
            MessageBox.Show("An error occured while trying to save.  Please ensure the filename is properly formatted for the operating system.")
            saveFileDialog1.FileName = "-" + Format(Convert.ToDouble(Barcode.ResolutionCustomDPI), "###") + "DPI"
            saveFileDialog1.Filter = " JPEG Image|*.jpeg| TIFF Image|*.tiff| Bitmap Image|*.bmp| PNG Image|*.png| WMF Image|*.wmf| EMF Image|*.emf| EXIF Image|*.exif| GIF Image|*.gif| 1 Bit per pixel BMP|*.bmp"
            saveFileDialog1.Title = "Save an Image File"
            If System.IO.Directory.Exists(LastSaveDirectory) Then
                saveFileDialog1.InitialDirectory = LastSaveDirectory
            End If
        End Try
        Try
            ' Cancelling writes nothing, and so does an empty name; LastSaveExtension is still
            ' copied from the dialog at the end either way.
            If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                If saveFileDialog1.FileName <> "" Then
                    ' The DPI box is applied again right before writing, so the saved file always
                    ' uses the resolution currently shown on screen.
                    Barcode.Resolution = Resolutions.Custom
                    Barcode.ResolutionCustomDPI = Val(txtImageDPI.Text)
                    TempFileNumber += 1
                    ' Remembered so the next save dialog opens in the same folder. It is also
                    ' written to the registry and to XML settings.
                    LastSaveDirectory = IO.Path.GetDirectoryName(saveFileDialog1.FileName)
                    ' Maps the 1-based filter position to an image format. Any index outside 1 to
                    ' 9 falls through every case and saves nothing.
                    Select Case saveFileDialog1.FilterIndex
                        Case 1
                            Barcode.SaveImageAs(saveFileDialog1.FileName, ImageFormat.Jpeg)

                        Case 2
                            Barcode.SaveImageAs(saveFileDialog1.FileName, ImageFormat.Tiff)

                        Case 3
                            Barcode.SaveImageAs(saveFileDialog1.FileName, ImageFormat.Bmp)

                        Case 4
                            Barcode.SaveImageAs(saveFileDialog1.FileName, ImageFormat.Png)

                        Case 5
                            Barcode.SaveImageAs(saveFileDialog1.FileName, ImageFormat.Wmf)

                        Case 6
                            Barcode.SaveImageAs(saveFileDialog1.FileName, ImageFormat.Emf)

                        Case 7
                            Barcode.SaveImageAs(saveFileDialog1.FileName, ImageFormat.Exif)

                        Case 8
                            Barcode.SaveImageAs(saveFileDialog1.FileName, ImageFormat.Gif)

                        Case 9
                            ' One-bit output is switched on only for this single write and off
                            ' again straight after, so later previews and saves go back to the
                            ' control's normal output.
                            Barcode.OneBitPerPixelImage = True
                            Barcode.SaveImageAs(saveFileDialog1.FileName, ImageFormat.Bmp)
                            Barcode.OneBitPerPixelImage = False
                    End Select
                End If
            End If
        Catch ex As Exception
            MsgBox("An error occured while trying to save the file. " & vbCr & "Error: Barcode Data")
        End Try
        ' Kept even after a cancel, so the next dialog opens on the format the user last had
        ' selected.
        LastSaveExtension = saveFileDialog1.FilterIndex
    End Sub

    'This sub copies an image to the clipboard
    Private Sub btnCopy2Clip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy2Clip.Click, mnuCopy.Click
        ' Copies the barcode in the form picked by the two option buttons: the
        ' resolution-independent metafile or the DPI-dependent bitmap. If neither option is
        ' checked, nothing is copied.
        If optIndMF.Checked = True Then

            Dim metafile As Imaging.Metafile
            ' The control's metafile is cloned, and the clipboard helper gets its own copy rather
            ' than the control's instance.
            metafile = CType(Barcode.IndependentEMF.Clone, Imaging.Metafile)
            ClipboardHelperFunctions.PutEnhMetafileOnClipboard(Me.Handle, metafile)
            ' The preview is invalidated and then reloaded from the control after the copy.
            PicBox.Invalidate()
            PicBox.Image = getImage()
        ElseIf optBitmap.Checked = True Then

            Dim dataObj As New DataObject()
            ' BMPPicture is placed on the clipboard under the standard bitmap format, wrapped in a
            ' DataObject.
            dataObj.SetData(DataFormats.Bitmap, Barcode.BMPPicture)
            Clipboard.SetDataObject(dataObj)
            dataObj = Nothing
        End If
    End Sub


    ''' <summary>
    ''' Switches the screen from inches to centimetres: the labels are relabelled first, then each
    ''' positive value is converted in place. Zero, empty and negative fields are left untouched.
    ''' Nothing happens if metric is already checked, so a repeated click cannot convert values
    ''' twice.
    ''' </summary>
    Private Sub mnuSetToMetric_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetToMetric.Click
        If mnuSetToMetric.Checked = False Then
            mnuSetToMetric.Checked = True
            mnuSetToInches.Checked = False
            ConvertScreenToCM()
            Dim Resultstring As String

            ' In inch mode the X box holds mils, so it is divided by 1000 before conversion. For
            ' example, 13 mils becomes 0.013 in, then ".013", and ConvertInchestoCM gives ".033"
            ' cm.
            If (Val(txtXCM.Text) > 0) Then
                Dim Temp As Double = Val(txtXCM.Text)
                Temp = Temp / 1000
                Resultstring = ConvertInchestoCM(Temp.ToString("#.###", CultureInfo.InvariantCulture))
                txtXCM.Text = Resultstring
            End If

            ' Margins and spaces go through ConvertInchestoCM, which keeps at most three decimals;
            ' a top margin of 0.5 in becomes "1.27".
            If (Val(txtTopMargin.Text) > 0) Then
                txtTopMargin.Text = ConvertInchestoCM(txtTopMargin.Text)
            End If

            If (Val(txtLeftMargin.Text) > 0) Then
                txtLeftMargin.Text = ConvertInchestoCM(txtLeftMargin.Text)
            End If

            ' Bar height is rounded to two decimals after conversion: 0.4 in becomes "1.016" and
            ' then 1.02 cm.
            If (Val(txtBarHeight.Text) > 0) Then
                Dim Results As String = ConvertInchestoCM(txtBarHeight.Text)
                txtBarHeight.Text = Math.Round(Val(Results), 2).ToString(CultureInfo.InvariantCulture)
            End If


            If (Val(txtTextMargin.Text) > 0) Then
                txtTextMargin.Text = ConvertInchestoCM(txtTextMargin.Text)
            End If

            If (Val(txtShortBar.Text) > 0) Then
                txtShortBar.Text = ConvertInchestoCM(txtShortBar.Text)
            End If

            If (Val(txtUpperSpace.Text) > 0) Then
                txtUpperSpace.Text = ConvertInchestoCM(txtUpperSpace.Text)
            End If

            If (Val(txtBottomSpace.Text) > 0) Then
                txtBottomSpace.Text = ConvertInchestoCM(txtBottomSpace.Text)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Reverse of the metric switch. The labels are relabelled, positive values are converted from
    ''' centimetres and rounded to three decimals, and the X dimension goes from centimetres to
    ''' mils. Nothing happens if inches is already checked.
    ''' </summary>
    Private Sub mnuSetToInches_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetToInches.Click
        If mnuSetToInches.Checked = False Then
            mnuSetToMetric.Checked = False
            mnuSetToInches.Checked = True
            ConvertScreenToInches()
            Dim Resultstring As String

            ' Centimetres to mils: 0.033 cm gives ".013" in, then 13 mils, so a round trip through
            ' both menu items returns the original 13.
            If (Val(txtXCM.Text) > 0) Then
                Resultstring = ConvertCMtoInches(txtXCM.Text)
                Dim Mils As Double = Val(Resultstring) * 1000
                Mils = Math.Round(Mils, 2)
                txtXCM.Text = Format(Mils, "#.###")
            End If

            If (Val(txtTopMargin.Text) > 0) Then
                ' ConvertCMtoInches writes '.', which Val reads. Rounding to three decimals and
                ' writing with the invariant culture keeps '.' in the box: 1.27 cm becomes ".5"
                ' and then "0.5".
                txtTopMargin.Text = Math.Round(Val(ConvertCMtoInches(txtTopMargin.Text)), 3).ToString(CultureInfo.InvariantCulture)
            End If

            If (Val(txtLeftMargin.Text) > 0) Then
                txtLeftMargin.Text = Math.Round(Val(ConvertCMtoInches(txtLeftMargin.Text)), 3).ToString(CultureInfo.InvariantCulture)
            End If

            If (Val(txtBarHeight.Text) > 0) Then
                txtBarHeight.Text = Math.Round(Val(ConvertCMtoInches(txtBarHeight.Text)), 3).ToString(CultureInfo.InvariantCulture)
            End If


            If (Val(txtTextMargin.Text) > 0) Then
                txtTextMargin.Text = Math.Round(Val(ConvertCMtoInches(txtTextMargin.Text)), 3).ToString(CultureInfo.InvariantCulture)
            End If

            If (Val(txtShortBar.Text) > 0) Then
                txtShortBar.Text = Math.Round(Val(ConvertCMtoInches(txtShortBar.Text)), 3).ToString(CultureInfo.InvariantCulture)
            End If

            If (Val(txtUpperSpace.Text) > 0) Then
                txtUpperSpace.Text = Math.Round(Val(ConvertCMtoInches(txtUpperSpace.Text)), 3).ToString(CultureInfo.InvariantCulture)
            End If

            If (Val(txtBottomSpace.Text) > 0) Then
                txtBottomSpace.Text = Math.Round(Val(ConvertCMtoInches(txtBottomSpace.Text)), 3).ToString(CultureInfo.InvariantCulture)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handlers in this pattern seed the dialog with the current colour and ignore its result. On
    ''' Cancel the dialog's Color stays at the seeded value, so the barcode keeps its colour.
    ''' </summary>
    Private Sub btnSetBackgroundColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetBackgroundColor.Click
        ColorDialog1.Color = Barcode.BackColor
        ColorDialog1.ShowDialog()
        Barcode.BackColor = ColorDialog1.Color
        ' Fore and back colours of the label are both set, so the label shows as a solid swatch of
        ' the chosen colour.
        lblBackgroundColor.ForeColor = Barcode.BackColor
        lblBackgroundColor.BackColor = Barcode.BackColor

        ' Every setting change ends by reloading PicBox from getImage, so the preview always
        ' matches the control.
        PicBox.Image = getImage()
    End Sub

    ''' <summary>
    ''' The dialog is seeded with the current top caption font. On Cancel that font comes back
    ''' unchanged, so only a confirmed choice alters the caption.
    ''' </summary>
    Private Sub cmdCaptionFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCaptionFont.Click
        FontDialog1.Font = Barcode.CaptionFontAbove
        FontDialog1.ShowDialog()
        Barcode.CaptionFontAbove = FontDialog1.Font
        ' The tooltip is rebuilt so hovering shows the font name and size now in use, such as
        ' "Arial, 10".
        ToolTip1.SetToolTip(cmdCaptionFont, "Sets the font of the top caption. Currently font is " & Barcode.CaptionFontAbove.Name & ", " & Barcode.CaptionFontAbove.Size)
        PicBox.Image = getImage()
    End Sub

#Region "Sets the color of the various components"
    ''' <summary>
    ''' Bottom caption colour, following the same seed, pick and apply steps as the background
    ''' colour, with the label acting as a swatch.
    ''' </summary>
    Private Sub cmdLowerColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLowerColor.Click
        ColorDialog1.Color = Barcode.CaptionBottomColor
        ColorDialog1.ShowDialog()
        Barcode.CaptionBottomColor = ColorDialog1.Color
        lblBottomCaptionColor.ForeColor = Barcode.CaptionBottomColor
        lblBottomCaptionColor.BackColor = Barcode.CaptionBottomColor
        PicBox.Image = getImage()
    End Sub

    ''' <summary>
    ''' Top caption colour, handled the same way as the bottom caption colour.
    ''' </summary>
    Private Sub cmdSetUpperColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetUpperColor.Click
        ColorDialog1.Color = Barcode.CaptionTopColor
        ColorDialog1.ShowDialog()
        Barcode.CaptionTopColor = ColorDialog1.Color
        lblUpperCaptionColor.ForeColor = Barcode.CaptionTopColor
        lblUpperCaptionColor.BackColor = Barcode.CaptionTopColor
        PicBox.Image = getImage()
    End Sub

    ''' <summary>
    ''' Colour of the bars themselves, which the control holds as its ForeColor.
    ''' </summary>
    Private Sub btnSetBarColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetBarColor.Click
        ColorDialog1.Color = Barcode.ForeColor
        ColorDialog1.ShowDialog()
        Barcode.ForeColor = ColorDialog1.Color
        lblBarColor.ForeColor = Barcode.ForeColor
        lblBarColor.BackColor = Barcode.ForeColor
        PicBox.Image = getImage()
    End Sub
#End Region

    ''' <summary>
    ''' Font of the bottom caption, chosen through the shared FontDialog and shown afterwards in the
    ''' button's tooltip.
    ''' </summary>
    Private Sub cmdLowerCaptionFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetBottomCaptionFont.Click
        FontDialog1.Font = Barcode.CaptionFontBelow
        FontDialog1.ShowDialog()
        Barcode.CaptionFontBelow = FontDialog1.Font
        ToolTip1.SetToolTip(cmdSetBottomCaptionFont, "Sets the font of the top caption. Currently font is " & Barcode.CaptionFontBelow.Name & ", " & Barcode.CaptionFontBelow.Size)

        PicBox.Image = getImage()
    End Sub

    ''' <summary>
    ''' Shared by the help button and the help menu item. If the help file cannot be opened, a
    ''' message points the user to the program group instead.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click, mnuHelpFile.Click
        Try
            HelpFile.Open()
        Catch
            MsgBox("To access the help file, please choose the icon in the appropriate program group under Start - Programs - BarcodeVendor...", , "Help File Access")
        End Try
    End Sub

''' <summary>
''' Settings are saved before exiting, and any registry error is swallowed so that the exit always
''' goes ahead.
''' </summary>
Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
    Try
        SetRegistryValues()
    Catch
    End Try

    Application.Exit()
End Sub

'Opens the ordering web page
Private Sub DemoLinkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DemoLinkLabel.LinkClicked
    ' ProcessURL receives the page address plus the text used for its fallback message and title.
    ProcessURL("http://www.barcodevendor.example/generator/#ORDER", "Please visit", "to place your order", "How to order")
End Sub

''' <summary>
''' Shared by the print button and the print menu item. It asks for a printer through
''' frmPrintersDialog, seeded with the last printer used, and prints a single page through
''' PrintDocumentOnPrintPage. Any failure on the way shows one driver message.
''' </summary>
Private Sub btnPrintImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintImage.Click, mnuPrintImage.Click

    Try
        Dim printersDialog As New frmPrintersDialog(PrinterToUse)
        printersDialog.ShowDialog(Me)
        ' Printing needs both OK and a non-empty printer name. The chosen name is kept in
        ' PrinterToUse for the next job.
        If printersDialog.DialogResult = DialogResult.OK And Not printersDialog.cboPrinter.Text = "" Then
            PrinterToUse = printersDialog.cboPrinter.Text
            If Not PrinterToUse = "" Then
                prndoc.PrinterSettings.PrinterName = PrinterToUse
            End If

            prndoc.DocumentName = "barcodevendor.example Image Generator Printout"
            AddHandler prndoc.PrintPage, AddressOf PrintDocumentOnPrintPage
            prndoc.Print()
        End If
        printersDialog = Nothing
    Catch
        MsgBox("An error occurred while trying to print; Check to make sure the print driver is installed and working properly.", , "ERROR:")
    End Try

End Sub

''' <summary>
''' Page units are set to millimetres at scale 1. The form's title is drawn at the page origin in
''' the form's font, and the barcode is painted with the coordinates 20 and 200 passed to
''' PaintOnGraphics.
''' </summary>
Private Sub PrintDocumentOnPrintPage(ByVal sender As Object, ByVal ppea As Printing.PrintPageEventArgs)
    Dim g As Graphics = ppea.Graphics
    g.PageUnit = GraphicsUnit.Millimeter
    g.PageScale = 1.0F
    g.DrawString(Me.Text, Font, Brushes.Black, 0.0F, 0.0F)
    Barcode.PaintOnGraphics(g, 20, 200)
End Sub

''' <summary>
''' The XML routines and the batch loader show their own file dialogs when CMDAPP is not 1, so
''' NameFile only matters in command-line runs.
''' </summary>
Private Sub mnuSaveXMLFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveXMLFile.Click
    SaveXMLFile(NameFile)
End Sub

Private Sub mnuLoadXMLValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadXMLValues.Click
    LoadXMLFile(NameFile)
End Sub

Private Sub mnuCreateMultipleBarcodes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCreateMultipleBarcodes.Click
    LoadExecuteDataToEncode(NameFile)
End Sub

''' <summary>
''' Colour of the human-readable text. The label swatch takes the dialog's colour, which equals the
''' control's new value.
''' </summary>
Private Sub btnSetHRText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetHRText.Click
    ColorDialog1.Color = Barcode.TextFontColor
    ColorDialog1.ShowDialog()
    Barcode.TextFontColor = ColorDialog1.Color
    lblHRTextColor.ForeColor = ColorDialog1.Color
    lblHRTextColor.BackColor = ColorDialog1.Color
    PicBox.Image = getImage()
End Sub

''' <summary>
''' Font of the human-readable text. The label shows the font as name and size, for example "Arial,
''' 10", the same layout GetRegistryValues builds.
''' </summary>
Private Sub btnSetHRTextFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetHRTextFont.Click
    FontDialog1.Font = Barcode.Font
    FontDialog1.ShowDialog()
    Barcode.Font = FontDialog1.Font
    lblHRTextFont.Text = Barcode.Font.Name & ", " & Barcode.Font.Size
    PicBox.Image = getImage()
End Sub

#Region "Text Boxes"
''' <summary>
''' A value strictly between 0 and 7 is applied, converted to centimetres when inch mode is on.
''' Exactly 0, which includes empty or non-numeric text since Val reads those as 0, clears the
''' space. Negatives and values of 7 or more leave the control unchanged, but the preview still
''' refreshes.
''' </summary>
Private Sub txtBottomSpace_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBottomSpace.TextChanged
    ' All change handlers return at once while OnStartUp is True, so filling controls at that time
    ' does not reach the barcode.
    If OnStartUp = True Then Exit Sub
    If (Val(txtBottomSpace.Text) > 0 And Val(txtBottomSpace.Text) < 7) Then
        If mnuSetToMetric.Checked = True Then
            Barcode.CaptionBottomSpace = Val(txtBottomSpace.Text)
        Else
            ' In inch mode the typed value is converted: 0.25 in becomes "0.635" and then 0.635
            ' cm.
            Barcode.CaptionBottomSpace = Val(ConvertInchestoCM(txtBottomSpace.Text))
        End If
    ElseIf Val(txtBottomSpace.Text) = 0 Then
        Barcode.CaptionBottomSpace = "0"
    End If
    PicBox.Image = getImage()
End Sub

''' <summary>
''' Same range and unit rules as the bottom space box, applied to the space above the top caption.
''' </summary>
Private Sub txtUpperSpace_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUpperSpace.TextChanged
    If OnStartUp = True Then Exit Sub
    If (Val(txtUpperSpace.Text) > 0 And Val(txtUpperSpace.Text) < 7) Then
        If mnuSetToMetric.Checked = True Then
            Barcode.CaptionTopSpace = Val(txtUpperSpace.Text)
        Else
            Barcode.CaptionTopSpace = Val(ConvertInchestoCM(txtUpperSpace.Text))
        End If
    ElseIf Val(txtUpperSpace.Text) = 0 Then
        Barcode.CaptionTopSpace = "0"
    End If
    PicBox.Image = getImage()
End Sub


''' <summary>
''' Combo texts map to StringAlignment: Left to Near and Right to Far. Any other text leaves the
''' alignment as it was. SetRegistryValues stores the same three texts.
''' </summary>
Private Sub cboBottomAlignment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBottomAlignment.SelectedIndexChanged
    If OnStartUp = True Then Exit Sub
    If cboBottomAlignment.SelectedItem.ToString = "Center" Then
        Barcode.CaptionBottomAlignment = StringAlignment.Center
    ElseIf cboBottomAlignment.SelectedItem.ToString = "Left" Then
        Barcode.CaptionBottomAlignment = StringAlignment.Near
    ElseIf cboBottomAlignment.SelectedItem.ToString = "Right" Then
        Barcode.CaptionBottomAlignment = StringAlignment.Far
    End If

    PicBox.Image = getImage()

End Sub


''' <summary>
''' Same mapping as the bottom alignment, applied to the top caption.
''' </summary>
Private Sub cboUpperAlignment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUpperAlignment.SelectedIndexChanged

    If OnStartUp = True Then Exit Sub
    If cboUpperAlignment.SelectedItem.ToString = "Center" Then
        Barcode.CaptionTopAlignment = StringAlignment.Center
    ElseIf cboUpperAlignment.SelectedItem.ToString = "Left" Then
        Barcode.CaptionTopAlignment = StringAlignment.Near
    ElseIf cboUpperAlignment.SelectedItem.ToString = "Right" Then
        Barcode.CaptionTopAlignment = StringAlignment.Far
    End If

    PicBox.Image = getImage()
End Sub

''' <summary>
''' Every keystroke re-encodes the data and redraws the preview, so typing shows the barcode at
''' once.
''' </summary>
Private Sub txtDatatoEncode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDataToEncode.TextChanged
    If OnStartUp = True Then Exit Sub
    Barcode.DataToEncode = txtDataToEncode.Text
    PicBox.Image = getImage()
End Sub

''' <summary>
''' The control is switched to custom resolution with the typed DPI. Empty or non-numeric text
''' reaches it as 0.
''' </summary>
Private Sub txtImageDPI_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImageDPI.TextChanged
    If OnStartUp = True Then Exit Sub
    Barcode.Resolution = Resolutions.Custom
    Barcode.ResolutionCustomDPI = Val(txtImageDPI.Text)
    PicBox.Image = getImage()
End Sub

#End Region

''' <summary>
''' Copies the check box to the control's tilde processing and redraws the preview.
''' </summary>
Private Sub ApplyTilde_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplyTilde.CheckedChanged
    If OnStartUp = True Then Exit Sub
    Barcode.ApplyTilde = ApplyTilde.Checked
    PicBox.Image = getImage()
End Sub

''' <summary>
''' Caption text is passed through as typed; an empty box gives an empty caption.
''' </summary>
Private Sub txtUpperCaption_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUpperCaption.TextChanged
    If OnStartUp = True Then Exit Sub
    Barcode.CaptionAbove = txtUpperCaption.Text
    PicBox.Image = getImage()
End Sub

Private Sub txtBottomCaption_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBottomCaption.TextChanged
    If OnStartUp = True Then Exit Sub
    Barcode.CaptionBelow = txtBottomCaption.Text
    PicBox.Image = getImage()
End Sub

''' <summary>
''' The matches are on the exact item texts added in CommonLoad. Any other text leaves the angle
''' unchanged.
''' </summary>
Private Sub cboRotation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRotation.SelectedIndexChanged
    If OnStartUp = True Then Exit Sub
    If cboRotation.SelectedItem.ToString = "0 Degrees" Then
        Barcode.RotationAngle = RotationAngles.Zero_Degrees
    End If
    If cboRotation.SelectedItem.ToString = "90 Degrees" Then
        Barcode.RotationAngle = RotationAngles.Ninety_Degrees
    End If
    If cboRotation.SelectedItem.ToString = "180 Degrees" Then
        Barcode.RotationAngle = RotationAngles.One_Hundred_Eighty_Degrees
    End If
    If cboRotation.SelectedItem.ToString = "270 Degrees" Then
        Barcode.RotationAngle = RotationAngles.Two_Hundred_Seventy_Degrees
    End If
    PicBox.Image = getImage()
End Sub

''' <summary>
''' A value strictly between 0 and 50 is applied, converted to centimetres in inch mode. Exactly 0
''' clears the margin, and any other value leaves the control unchanged.
''' </summary>
Private Sub txtLeftMargin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeftMargin.TextChanged
    If OnStartUp = True Then Exit Sub
    If (Val(txtLeftMargin.Text) > 0 And Val(txtLeftMargin.Text) < 50) Then
        If mnuSetToMetric.Checked = True Then
            Barcode.LeftMarginCM = Val(txtLeftMargin.Text)
        Else
            Barcode.LeftMarginCM = Val(ConvertInchestoCM(txtLeftMargin.Text))
        End If
    ElseIf Val(txtLeftMargin.Text) = 0 Then
        Barcode.LeftMarginCM = "0"
    End If
    PicBox.Image = getImage()
End Sub

''' <summary>
''' Same range and unit rules as the left margin.
''' </summary>
Private Sub txtTopMargin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTopMargin.TextChanged
    If OnStartUp = True Then Exit Sub
    If (Val(txtTopMargin.Text) > 0 And Val(txtTopMargin.Text) < 50) Then
        If mnuSetToMetric.Checked = True Then
            Barcode.TopMarginCM = Val(txtTopMargin.Text)
        Else
            Barcode.TopMarginCM = Val(ConvertInchestoCM(txtTopMargin.Text))
        End If
    ElseIf Val(txtTopMargin.Text) = 0 Then
        Barcode.TopMarginCM = "0"
    End If
    PicBox.Image = getImage()
End Sub

''' <summary>
''' In metric mode only values strictly between 0 and 7 cm are applied. In inch mode the box holds
''' mils and every value is applied.
''' </summary>
Private Sub txtXCM_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtXCM.TextChanged
    If OnStartUp = True Then Exit Sub
    If mnuSetToMetric.Checked = True Then
        If (Val(txtXCM.Text) > 0 And Val(txtXCM.Text) < 7) Then
            Barcode.XDimensionCM = Val(txtXCM.Text)
        End If
    Else
        ' Mils to centimetres: 10 mils becomes 0.01 in, then ".01", and ConvertInchestoCM gives
        ' ".025", so the control gets 0.025 cm. Empty text ends as "" and Val makes it 0.
        Dim Temp As Double = Val(txtXCM.Text)
        Temp = Math.Round(Temp / 1000, 3)
        Dim Result As String = ConvertInchestoCM(Temp.ToString("#.###", CultureInfo.InvariantCulture))
        Barcode.XDimensionCM = Val(Result)
    End If
    PicBox.Image = getImage()
End Sub

''' <summary>
''' The combo's index is used directly, so the items Auto, A, B and C must stay in that order.
''' GetRegistryValues maps the same four names to indexes 0 to 3.
''' </summary>
Private Sub cboCode128Set_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCode128Set.SelectedIndexChanged
    If OnStartUp = True Then Exit Sub
    Barcode.Code128Set = cboCode128Set.SelectedIndex
    PicBox.Image = getImage()
End Sub

''' <summary>
''' The check box maps one-to-one onto the control's ShowText flag.
''' </summary>
Private Sub chkShowText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowText.CheckedChanged
    If OnStartUp = True Then Exit Sub
    If chkShowText.Checked = True Then
        Barcode.ShowText = True
    Else
        Barcode.ShowText = False
    End If
    PicBox.Image = getImage()
End Sub

''' <summary>
''' Unlike the other length boxes, zero or out-of-range heights neither change the control nor
''' refresh the preview. The valid range is strictly between 0 and 50, converted to centimetres in
''' inch mode.
''' </summary>
Private Sub txtBarHeight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBarHeight.TextChanged
    If OnStartUp = True Then Exit Sub
    If (Val(txtBarHeight.Text) > 0 And Val(txtBarHeight.Text) < 50) Then
        If mnuSetToMetric.Checked = True Then
            Barcode.BarHeightCM = Val(txtBarHeight.Text)
        Else
            Barcode.BarHeightCM = Val(ConvertInchestoCM(txtBarHeight.Text))
        End If
        PicBox.Image = getImage()
    End If
End Sub

''' <summary>
''' Checked puts the human-readable text above the bars; unchecked puts it below.
''' </summary>
Private Sub chkTextAbove_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTextAbove.CheckedChanged
    If OnStartUp = True Then Exit Sub
    If chkTextAbove.Checked = True Then
        Barcode.ShowTextLocation = HRTextPositions.Top
    Else
        Barcode.ShowTextLocation = HRTextPositions.Bottom
    End If
    PicBox.Image = getImage()
End Sub

''' <summary>
''' A value strictly between 0 and 10 is applied, converted to centimetres in inch mode. Exactly 0
''' clears the text margin.
''' </summary>
Private Sub txtTextMargin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTextMargin.TextChanged
    If OnStartUp = True Then Exit Sub
    If (Val(txtTextMargin.Text) > 0 And Val(txtTextMargin.Text) < 10) Then
        If mnuSetToMetric.Checked = True Then
            Barcode.TextMarginCM = (Val(txtTextMargin.Text))
        Else
            Barcode.TextMarginCM = Val(ConvertInchestoCM(txtTextMargin.Text))
        End If
    ElseIf (Val(txtTextMargin.Text)) = 0 Then
        Barcode.TextMarginCM = "0"
    End If
    PicBox.Image = getImage()
End Sub

''' <summary>
''' "Auto" is matched in any case and "1" selects system 1. Everything else, including "0", sets
''' system "0".
''' </summary>
Private Sub cboUPCESystem_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUPCESystem.SelectedIndexChanged
    If OnStartUp = True Then Exit Sub
    If cboUPCESystem.Text.ToUpper = "AUTO" Then
        Barcode.UPCESystem = "Auto"
    ElseIf cboUPCESystem.Text = "1" Then
        Barcode.UPCESystem = "1"
    Else
        Barcode.UPCESystem = "0"
    End If
    PicBox.Image = getImage()
End Sub

''' <summary>
''' Tries Process.Start first and then Shell. Only if both throw does it show a message built as
''' description1, the URL and description2, titled with Title or, when Title is empty, the product
''' name.
''' </summary>
Public Shared Sub ProcessURL(ByVal url As String, Optional ByVal description1 As String = "Please open", Optional ByVal description2 As String = "", Optional ByVal Title As String = "")
    Try
        System.Diagnostics.Process.Start(url)
    Catch ex As System.Exception
        Try
            Shell(url, AppWinStyle.MinimizedFocus)
        Catch e As System.Exception
            If Title = "" Then Title = Application.ProductName
            MsgBox(description1 & " " & url & " " & description2, , Title)
        End Try
    End Try
End Sub

''' <summary>
''' Keeps only ASCII digits and letters, in their original order; "Ab-12 é!" becomes "Ab12", and
''' empty input gives an empty string. It cleans data text before that text is used in suggested
''' file names.
''' </summary>
Function filterData(ByVal DataToFilter As String) As String
    Dim myCharArray() As Char
    Dim firstStr As String = ""
    myCharArray = DataToFilter.ToCharArray

    For charIndex As Integer = 0 To DataToFilter.Length - 1
        If ((myCharArray(charIndex) >= "0"c And myCharArray(charIndex) <= "9"c) Or (myCharArray(charIndex) >= "A"c And myCharArray(charIndex) <= "Z"c) Or (myCharArray(charIndex) >= "a"c And myCharArray(charIndex) <= "z"c)) Then
            firstStr &= myCharArray(charIndex)
        End If
    Next charIndex

    filterData = firstStr

End Function

#Region "Unit conversions"
''' <summary>
''' Val reads only a leading number and always treats '.' as the decimal point, so the result is
''' written with '.' too, whatever the culture. The "#.###" format drops leading and trailing zeros
''' and gives an empty string for 0. For example, "1" becomes ".394", "2.54" becomes "1", and "0"
''' becomes "". Val("") is 0, so zero survives a round trip.
''' </summary>
Protected Function ConvertCMtoInches(ByVal inputCM As String) As String
    Try
        Dim tempInches As Double
        tempInches = Val(inputCM)
        tempInches = tempInches / 2.54
        ConvertCMtoInches = tempInches.ToString("#.###", CultureInfo.InvariantCulture)
    Catch ex As System.Exception
        ConvertCMtoInches = inputCM
    End Try
End Function

'Converts the provded text value in Inches to CM and returns the converted CM value as a string
Protected Function ConvertInchestoCM(ByVal inputIN As String) As String
    Try
        Dim tempCM As Double
        tempCM = Val(inputIN)
        ' Inches times 2.54, kept to at most three decimals: "0.25" becomes ".635", "1" becomes
        ' "2.54", and "0" becomes "", which Val reads back as 0.
        tempCM = tempCM * 2.54
        ConvertInchestoCM = tempCM.ToString("#.###", CultureInfo.InvariantCulture)
    Catch ex As System.Exception
        ConvertInchestoCM = inputIN
    End Try
End Function
#End Region

''' <summary>
''' Returns the control's resolution-independent metafile, which every handler assigns to
''' PicBox.Image as the preview.
''' </summary>
Protected Function getImage()
    getImage = Barcode.IndependentEMF
End Function

''' <summary>
''' Batch run from a text file, read line by line. A line starting with "IMAGE:" (any case, leading
''' blanks ignored) selects the output format. Every other line is encoded and saved as a numbered
''' image in the folder of the text file. The format starts as GIF until an IMAGE: line changes it.
''' </summary>
Private Sub LoadExecuteDataToEncode(ByRef NameFile As String)

    Dim Filename As String = ""
    Dim sDirectoryName As String = ""
    Dim FileCounter As Integer = 1
    Dim FileReader As StreamReader = Nothing

    Dim openFileDialog1 As New OpenFileDialog()
    Dim fExtension, fAttribs As String
    Dim BF As ImageFormat
    Dim oknext As Boolean
    Dim images As Boolean

    Try
        ' From the command line the name passed in is used and the form stays hidden. Otherwise
        ' the user picks a file, and cancelling leaves Filename empty, so nothing is read.
        If CMDAPP = 1 Then
            Filename = ""
            Filename = NameFile
            Me.Visible = False
        Else
            openFileDialog1.FileName = Filename
            If openFileDialog1.Filter <> "TXT files (*.txt)|*.txt|All files|*.*" Then
                Filename = ""
            End If
            openFileDialog1.Filter = "TXT files (*.txt)|*.txt|All files|*.*"

            If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Filename = openFileDialog1.FileName
            End If
        End If

    Catch
        MessageBox.Show("An error occured while trying to load the file.  Please ensure the filename is properly formatted for the operating system.")
    End Try

    If Not Filename = "" Then
        Try
            ' The list is read with code page 28591 rather than the default encoding.
            FileReader = New StreamReader(Filename, System.Text.Encoding.GetEncoding(28591))

            oknext = True
            fAttribs = "GIF"
            fExtension = ".gif"
            BF = ImageFormat.Gif
            images = True
            Dim line As String
            Dim adjusted As String
            Dim firstval As Integer
            Dim imagename As String

            ' Peek returns -1 at the end of the stream, so the loop stops after the last line.
            Do While FileReader.Peek() <> -1
                line = FileReader.ReadLine()

                ' The test uses a trimmed, upper-cased copy, so "  image: png" counts. IndexOf
                ' must be exactly 0, meaning the keyword begins the line. An empty line, or a line
                ' with IMAGE: elsewhere, is treated as data and saved as an image.
                adjusted = line.ToUpper.Trim
                firstval = adjusted.IndexOf("IMAGE:")
                If Not firstval = 0 Then
                    ' Setting the text box also runs its change handler, which sets DataToEncode
                    ' again and refreshes the preview before the image is saved.
                    Barcode.DataToEncode = line
                    txtDataToEncode.Text = Barcode.DataToEncode
                    oknext = False
                Else
                    oknext = True
                End If

                If oknext = False Then

                    saveFileDialog1 = New SaveFileDialog()
                    imagename = Mid(txtDataToEncode.Text, 1, 60)
                    ' The fresh SaveFileDialog takes the remembered save format, so the batch
                    ' leaves LastSaveExtension as it was.
                    saveFileDialog1.FilterIndex = LastSaveExtension
                    ' Output goes beside the text file: its full path is resolved first, so a
                    ' relative name given on the command line also works.
                    sDirectoryName = IO.Path.GetDirectoryName(IO.Path.GetFullPath(Filename))

                    saveFileDialog1.InitialDirectory = sDirectoryName
                    ' File names are counter, cleaned data, DPI and extension. For example, the
                    ' third data line "ABC 123" at 300 DPI with PNG selected becomes
                    ' "3-ABC123-300DPI.png" in the folder of the list. The counter counts data
                    ' lines only.
                    Barcode.SaveImageAs(sDirectoryName & "\" & FileCounter & "-" & filterData(imagename) & "-" & Format(Convert.ToDouble(Barcode.ResolutionCustomDPI), "###") & "DPI" & fExtension, BF)
                    FileCounter = FileCounter + 1
                    imagename = ""
                Else
                    ' Everything after the first colon, trimmed and upper-cased, is the format
                    ' name: "Image: jpeg " gives "JPEG".
                    fAttribs = Trim(line.Substring(line.IndexOf(":") + 1).ToUpper)
                    images = True
                    Select Case fAttribs
                        Case "JPEG"
                            BF = ImageFormat.Jpeg
                        Case "GIF"
                            BF = ImageFormat.Gif
                        Case "BMP"
                            BF = ImageFormat.Bmp
                        Case "PNG"
                            BF = ImageFormat.Png
                        Case "WMF"
                            BF = ImageFormat.Wmf
                        Case "EMF"
                            BF = ImageFormat.Emf
                        Case "TIFF"
                            BF = ImageFormat.Tiff
                        ' 1BMP writes a BMP with one-bit output. The setting stays on for every
                        ' following data line until another IMAGE: line turns it off.
                        Case "1BMP"
                            BF = ImageFormat.Bmp
                            Barcode.OneBitPerPixelImage = True
                            fExtension = ".bmp"
                        ' Unknown format names fall back to GIF with the .gif extension and switch
                        ' one-bit output off. Setting images to False skips the extension rewrite
                        ' below.
                        Case Else
                            BF = ImageFormat.Gif
                            Barcode.OneBitPerPixelImage = False
                            fExtension = ".gif"
                            images = False
                    End Select
                    ' For the other known names the extension is the lower-cased name, such as
                    ' ".jpeg" or ".tiff", and one-bit output is switched off.
                    If Not fAttribs = "1BMP" And images = True Then
                        Barcode.OneBitPerPixelImage = False
                        fExtension = "." & fAttribs.ToLower
                    End If
                End If

            Loop
            FileReader.Close()
        Catch ex As Exception
            ' Any error stops the batch quietly after closing the reader. Images already written
            ' stay on disk.
            If FileReader IsNot Nothing Then FileReader.Close()
        End Try
    End If
    FileCounter = 1
End Sub

''' <summary>
''' Runs once at load. It sets the title, rescales fonts, and fills the combo lists. Then it either
''' handles a command-line request and ends the process, or finishes interactive setup by reading
''' the saved settings from the registry.
''' </summary>
Private Sub CommonLoad(Optional ByRef SuppressChange As Boolean = True)
    ' Only the part of the version before its first '.' is shown: "5.2.1" gives "Version 5".
    Text = Application.ProductName & " Version " & Application.ProductVersion.Substring(0, Me.ProductVersion.IndexOf("."))
    fixFonts(Me)
    SetToolTips(ToolTip1)


    Dim s As String
    Dim ResultSp() As String
    Dim CommandName As String
    Dim OutNameParts() As String
    Dim FileName As String

    s = Command()
    ' Any argument string means a command-line run, so the form is hidden before anything else is
    ' set up.
    If Not s = "" Then
        Me.Visible = False
        Me.ShowInTaskbar = False
    End If

    ' OnStartUp is cleared before the lists are filled, so setting SelectedIndex below already
    ' runs the change handlers.
    OnStartUp = False

    ' The order of this list matters: XML settings store the selected index, while the registry
    ' stores the item text. Inserting an item therefore shifts what existing XML files select.
    cboSymbology.Items.Add("CODE11")
    cboSymbology.Items.Add("CODE39")
    cboSymbology.Items.Add("CODE39EXT")
    cboSymbology.Items.Add("INTERLEAVED25")
    cboSymbology.Items.Add("CODABAR")
    cboSymbology.Items.Add("MSI")
    cboSymbology.Items.Add("TELEPEN")
    cboSymbology.Items.Add("UPCA")
    cboSymbology.Items.Add("IND25")
    cboSymbology.Items.Add("MAT25")
    cboSymbology.Items.Add("EAN13")
    cboSymbology.Items.Add("EAN8")
    cboSymbology.Items.Add("UPCE")
    cboSymbology.Items.Add("CODE128")
    cboSymbology.Items.Add("CODE93")
    cboSymbology.Items.Add("CODE93EXT")
    cboSymbology.Items.Add("POSTNET")
    cboSymbology.Items.Add("PLANET")
    cboSymbology.Items.Add("INTELLIGENTMAIL")

    ' CODE128 is the default until the registry or an XML file selects another symbology.
    cboSymbology.SelectedIndex = cboSymbology.Items.IndexOf("CODE128")

    ' These item texts are the ones matched by cboUPCESystem_SelectedIndexChanged and set by index
    ' in GetRegistryValues.
    cboUPCESystem.Items.Add("Auto")
    cboUPCESystem.Items.Add("0")
    cboUPCESystem.Items.Add("1")

    cboCode128Set.Items.Add("Auto")
    cboCode128Set.Items.Add("A")
    cboCode128Set.Items.Add("B")
    cboCode128Set.Items.Add("C")

    ' The rotation handler and GetRegistryValues both match these exact texts.
    cboRotation.Items.Add("0 Degrees")
    cboRotation.Items.Add("90 Degrees")
    cboRotation.Items.Add("180 Degrees")
    cboRotation.Items.Add("270 Degrees")

    Dim SplitCharacter As String

    SplitCharacter = "+"
    ' The arguments are split on '+' into at most four parts, and the last part keeps any further
    ' '+'. "LOADVALUES+set.xml+12345+out.png" gives LOADVALUES, set.xml, 12345 and out.png.
    ResultSp = s.Split(SplitCharacter.ToCharArray(), 4)
    CommandName = ResultSp(0).ToUpper
    If Not s = "" Then
        Try
            Me.Visible = False
            Me.ShowInTaskbar = False

            ' "CREATEBARCODES+list.txt" runs the batch over the list with the settings read so
            ' far.
            If CommandName = "CREATEBARCODES" Then
                CMDAPP = 1
                Me.Visible = False
                FileName = ResultSp(1)
                LoadExecuteDataToEncode(FileName)
            ElseIf CommandName = "LOADVALUES" Then
                Me.Visible = False
                Me.ShowInTaskbar = False
                CMDAPP = 1
                FileName = ResultSp(1)
                LoadXMLFile(FileName)
                If ResultSp(2).ToUpper = "CREATEBARCODES" Then
                    CMDAPP = 1
                    FileName = ResultSp(3)
                    Me.Visible = False

                    LoadExecuteDataToEncode(FileName)
                Else
                    Barcode.DataToEncode = ResultSp(2)
                    Try
                        ' An empty output name falls back to the data itself. A name with no dot
                        ' then has no OutNameParts(1), so it throws and reaches the catch below.
                        If ResultSp(3) = "" Then
                            ResultSp(3) = ResultSp(2)
                        End If

                        SplitCharacter = "."
                        ' The name is split at its first '.', so "out.png" gives PNG. "a.b.png"
                        ' gives "B.PNG", which falls to Case Else and is written as JPEG under the
                        ' name as given.
                        OutNameParts = ResultSp(3).Split(SplitCharacter.ToCharArray(), 2)
                        Dim ImageType As String = OutNameParts(1).ToUpper
                        Try
                            Select Case ImageType
                                Case "JPEG"
                                    Barcode.SaveImageAs(ResultSp(3), ImageFormat.Jpeg)

                                Case "GIF"
                                    Barcode.SaveImageAs(ResultSp(3), ImageFormat.Gif)

                                Case "BMP"
                                    Barcode.SaveImageAs(ResultSp(3), ImageFormat.Bmp)

                                Case "PNG"
                                    Barcode.SaveImageAs(ResultSp(3), ImageFormat.Png)

                                Case "WMF"
                                    Barcode.SaveImageAs(ResultSp(3), ImageFormat.Wmf)

                                Case "EMF"
                                    Barcode.SaveImageAs(ResultSp(3), ImageFormat.Emf)

                                Case "TIFF"
                                    Barcode.SaveImageAs(ResultSp(3), ImageFormat.Tiff)

                                Case "1BMP"
                                    Barcode.OneBitPerPixelImage = True
                                    ' For "code.1bmp" the last '1' is removed, giving "code.bmp",
                                    ' and one-bit output is on for that single write.
                                    Barcode.SaveImageAs(ResultSp(3).Remove(ResultSp(3).LastIndexOf("1"), 1), ImageFormat.Bmp)
                                    Barcode.OneBitPerPixelImage = False

                                Case Else
                                    Barcode.SaveImageAs(ResultSp(3), ImageFormat.Jpeg)

                            End Select
                        Catch
                            ' If writing under the given name throws, the image is saved again as
                            ' JPEG with ".jpeg" appended.
                            Barcode.SaveImageAs(ResultSp(3) & ".jpeg", ImageFormat.Jpeg)

                        End Try
                    Catch
                        MessageBox.Show("A Data To Encode value must be entered.")
                    End Try
                End If

            ElseIf Not CommandName = "LOADVALUES" Or Not CommandName = "CREATEBARCODES" Then
                SplitCharacter = " "
                Dim FileitemList() As String = s.Split(SplitCharacter.ToCharArray(), 2)
                Barcode.DataToEncode = FileitemList(0)
                Dim intcount As Integer
                Dim nameParts() As String
                Dim ImageType As String
                Dim aname As String
                SplitCharacter = "."
                If FileitemList.Length > 1 Then
                    intcount = 1
                    ' A name not starting with '.' is split at its first '.'; a name starting with
                    ' '.' is split at every dot. Either way the last piece is the format: "12345
                    ' out.png" writes PNG to out.png. A name without a dot ends in Case Else and
                    ' is saved as JPEG.
                    If FileitemList(intcount).Substring(0, 1) <> "." Then
                        nameParts = FileitemList(intcount).Split(SplitCharacter.ToCharArray(), 2)
                    Else
                        nameParts = FileitemList(intcount).Split(SplitCharacter.ToCharArray())
                    End If
                    ImageType = nameParts((nameParts.Length - 1)).ToUpper
                    aname = FileitemList(intcount)
                Else
                    ' With data alone, the image goes to the current directory as JPEG: "12345" is
                    ' saved as 12345.jpeg there.
                    intcount = 0
                    ImageType = "JPEG"
                    aname = Environment.CurrentDirectory & "\" & FileitemList(intcount) & ".jpeg"
                End If
                Try
                    Select Case ImageType
                        Case "JPEG"
                            Barcode.SaveImageAs(aname, ImageFormat.Jpeg)
                        Case "GIF"
                            Barcode.SaveImageAs(aname, ImageFormat.Gif)
                        Case "BMP"
                            Barcode.SaveImageAs(aname, ImageFormat.Bmp)
                        Case "PNG"
                            Barcode.SaveImageAs(aname, ImageFormat.Png)
                        Case "WMF"
                            Barcode.SaveImageAs(aname, ImageFormat.Wmf)
                        Case "EMF"
                            Barcode.SaveImageAs(aname, ImageFormat.Emf)
                        Case "TIFF"
                            Barcode.SaveImageAs(aname, ImageFormat.Tiff)
                        Case "1BMP"
                            Barcode.OneBitPerPixelImage = True
                            ' Same last-'1' removal as above, so "x.1bmp" is written as the
                            ' one-bit "x.bmp".
                            Barcode.SaveImageAs(aname.Remove(aname.LastIndexOf("1"), 1), ImageFormat.Bmp)
                            Barcode.OneBitPerPixelImage = False
                        Case Else
                            Barcode.SaveImageAs(aname, ImageFormat.Jpeg)
                    End Select
                Catch
                    ' If saving under the derived name throws, the image is saved again as JPEG
                    ' with ".jpeg" appended to that name.
                    Barcode.SaveImageAs(aname & ".jpeg", ImageFormat.Jpeg)

                End Try
            End If
        Catch s2 As System.Exception
            MsgBox(s2.Message)
        End Try
        Application.Exit()
        ' Ends here: the rest of the load, and Application.Run, would touch the disposed form.
        Environment.Exit(0)
    End If

    ' Tooltips appear after 1500 ms, and the related show and hide delays follow from that value.
    ToolTip1.AutomaticDelay = 1500


    ' Demo builds of the barcode control get a read-only notice and the ordering link on the form.
    If Barcode.IsDemo = True Then
        DemoText.Visible = True
        DemoText.AutoSize = True
        DemoText.Text = "NOTICE: This is a demo version of the " & Application.ProductName & " and may be used for evaluation purposes only. Please click the link below to order."
        DemoText.ReadOnly = True
        DemoLinkLabel.Visible = True
        DemoText.Anchor = AnchorStyles.Top Or AnchorStyles.Left
        DemoLinkLabel.Anchor = AnchorStyles.Top Or AnchorStyles.Left
    End If

    ' Stored settings are applied last, after the lists are filled, because they select items by
    ' text and index in those lists.
    GetRegistryValues()

    OnStartUp = False
End Sub

#Region "Functions to save and load XML Files"

'Loads XML file into DataToEncode and all of the other Variables
Private Sub LoadXMLFile(ByVal NameFile As String, Optional ByRef SuppressChange As Boolean = False)
    Dim FileName As String = ""
    Dim Reader As XmlTextReader = Nothing
    Dim openFileDialog1 As New OpenFileDialog()

    ' When CMDAPP is 1 the file comes from NameFile; otherwise it comes from an open dialog.
    ' Cancelling leaves FileName empty, so reading is skipped, but the refresh after the loop
    ' still runs.
    Try
        If CMDAPP = 1 Then
            FileName = ""
            FileName = NameFile
        Else

            openFileDialog1.FileName = FileName
            If openFileDialog1.Filter <> "XML files (*.xml)|*.xml|All files|*.*" Then
                FileName = ""
            End If
            openFileDialog1.Filter = "XML files (*.xml)|*.xml|All files|*.*"

            If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                FileName = openFileDialog1.FileName
            End If
        End If
    Catch
        MessageBox.Show("An error occured while trying to load the file.  Please ensure the filename is properly formatted for the operating system.")
    End Try
    If Not FileName = "" Then
        Try
            ' With XmlResolver set to Nothing, the reader does not fetch external resources that
            ' the file refers to.
            Reader = New XmlTextReader(FileName)
            Reader.XmlResolver = Nothing
            Do While (Reader.Read())
                ' Each node is matched by its element name, and ReadElementString returns the
                ' element's text and moves past it. Names not listed, such as the "xmlfile" root,
                ' are passed over.
                Select Case Reader.Name
                    Case "ApplyTilde"
                        ' Most values are put into controls rather than straight into the barcode,
                        ' so the controls' change handlers apply them, with unit conversion for
                        ' the length boxes.
                        Me.ApplyTilde.Checked = CBool(Reader.ReadElementString("ApplyTilde"))
                    Case "BarColor"
                        ' Colours are stored as ARGB integers and rebuilt with Color.FromArgb.
                        Barcode.ForeColor = Color.FromArgb(CInt(Reader.ReadElementString("BarColor")))
                    Case "BackColor"
                        Barcode.BackColor = Color.FromArgb(CInt(Reader.ReadElementString("BackColor")))
                    Case "CaptionAbove"
                        txtUpperCaption.Text = Reader.ReadElementString("CaptionAbove")
                    Case "CaptionBelow"
                        txtBottomCaption.Text = Reader.ReadElementString("CaptionBelow")
                    Case "CaptionBottomAlignment"
                        cboBottomAlignment.SelectedItem = Reader.ReadElementString("CaptionBottomAlignment")
                    Case "CaptionBottomColor"
                        Barcode.CaptionBottomColor = Color.FromArgb(CInt(Reader.ReadElementString("CaptionBottomColor")))
                    Case "CaptionBottomSpace"
                        ' Space and margin texts are put back exactly as saved, and their change
                        ' handlers read them in the units shown at that moment.
                        txtBottomSpace.Text = Reader.ReadElementString("CaptionBottomSpace")
                    Case "CaptionTopAlignment"
                        cboUpperAlignment.SelectedItem = Reader.ReadElementString("CaptionTopAlignment")
                    Case "CaptionTopColor"
                        Barcode.CaptionTopColor = Color.FromArgb(CInt(Reader.ReadElementString("CaptionTopColor")))
                    Case "CaptionTopSpace"
                        txtUpperSpace.Text = Reader.ReadElementString("CaptionTopSpace")
                    Case "DataToEncode"
                        txtDataToEncode.Text = Reader.ReadElementString("DataToEncode")
                    Case "ImageResolution"
                        txtImageDPI.Text = Reader.ReadElementString("ImageResolution")
                        Barcode.Resolution = Resolutions.Custom
                        ' A conversion failure such as CSng on non-numeric text is caught below,
                        ' as a malformed file is.
                        Barcode.ResolutionCustomDPI = CSng(txtImageDPI.Text)
                    Case "LastSaveDirectory"
                        LastSaveDirectory = Reader.ReadElementString("LastSaveDirectory")
                    Case "LastSaveExtension"
                        ' The saved filter index is converted implicitly from the element text.
                        LastSaveExtension = Reader.ReadElementString("LastSaveExtension")
                    Case "Orientation"
                        cboRotation.SelectedItem = Reader.ReadElementString("Orientation")
                    Case "SetUnitInches"
                        ' Checking the menu items here only sets the flags and converts nothing.
                        ' The unit blocks after the loop then interpret the loaded boxes.
                        Me.mnuSetToInches.Checked = CBool(Reader.ReadElementString("SetUnitInches"))
                    Case "SetUnitMetric"
                        Me.mnuSetToMetric.Checked = CBool(Reader.ReadElementString("SetUnitMetric"))
                    Case "Width"
                        Barcode.Width = CInt(Reader.ReadElementString("Width"))
                    Case "Top"
                        Barcode.Top = CInt(Reader.ReadElementString("Top"))
                    Case "Left"
                        Barcode.Left = CInt(Reader.ReadElementString("Left"))
                    Case "Height"
                        Barcode.Height = CInt(Reader.ReadElementString("Height"))
                    Case "LeftMargin"
                        txtLeftMargin.Text = Reader.ReadElementString("LeftMargin")
                    Case "TopMargin"
                        txtTopMargin.Text = Reader.ReadElementString("TopMargin")
                    Case "X"
                        txtXCM.Text = Reader.ReadElementString("X")
                    Case "Bitmap"
                        If CBool(Reader.ReadElementString("Bitmap")) Then
                            optBitmap.Checked = True
                            optIndMF.Checked = False
                        Else
                            optBitmap.Checked = False
                            optIndMF.Checked = True
                        End If
                    Case "BarHeight"
                        txtBarHeight.Text = Reader.ReadElementString("BarHeight")
                    Case "Code128Set"
                        ' The saved index selects the Code 128 set, and the combo handler passes
                        ' it on to the control.
                        cboCode128Set.SelectedIndex = CInt(Reader.ReadElementString("Code128Set"))
                    Case "HRTextColor"
                        Barcode.TextFontColor = Color.FromArgb(CInt(Reader.ReadElementString("HRTextColor")))
                    Case "ShowHRText"
                        chkShowText.Checked = CBool(Reader.ReadElementString("ShowHRText"))
                    Case "Symbology"
                        ' Symbology is restored by index, so it depends on the item order filled
                        ' in CommonLoad.
                        cboSymbology.SelectedIndex = CInt(Reader.ReadElementString("Symbology"))
                    Case "TextAbove"
                        chkTextAbove.Checked = CBool(Reader.ReadElementString("TextAbove"))
                    Case "TextMargin"
                        txtTextMargin.Text = Reader.ReadElementString("TextMargin")
                    Case "UPCESystem"
                        Barcode.UPCESystem = Reader.ReadElementString("UPCESystem")
                    Case "BearerBarHorizontal"
                        txtBearerHorizontal.Text = Reader.ReadElementString("BearerBarHorizontal")
                    Case "BearerBarVertical"
                        txtBearerVertical.Text = Reader.ReadElementString("BearerBarVertical")
                    Case "CharacterGrouping"
                        txtTextSpacing.Text = Reader.ReadElementString("CharacterGrouping")
                    Case "ShowCheckDigit"
                        chkShowCheckDigit.Checked = CBool(Reader.ReadElementString("ShowCheckDigit"))
                        ' The check box is loaded and its value also pushed to the control here.
                        Barcode.CheckCharacterInText = chkShowCheckDigit.Checked
                    Case "UseCheckDigit"
                        chkUseCheckDigit.Checked = CBool(Reader.ReadElementString("UseCheckDigit"))
                    Case "USPSShortBar"
                        txtShortBar.Text = Reader.ReadElementString("USPSShortBar")
                    Case "WhiteBarIncrease"
                        txtWhiteBarIncrease.Text = Reader.ReadElementString("WhiteBarIncrease")
                    Case "Wide2Narrow"
                        txtW2NRatio.Text = Reader.ReadElementString("Wide2Narrow")
                End Select

            Loop
            Reader.Close()
        Catch ex As Exception
            If Reader IsNot Nothing Then Reader.Close()
            ' On a read error the reader is closed and the file name reported. Values read before
            ' the error stay applied.
            MessageBox.Show("Problem loading file:" + FileName)
        End Try
    End If

    'Configures all of the settings to the new value
    lblBackgroundColor.BackColor = Barcode.BackColor
    ' Each colour label is resynced from the control, and the control is then set from the label,
    ' which holds the same value.
    lblBackgroundColor.ForeColor = Barcode.BackColor
    Barcode.BackColor = lblBackgroundColor.BackColor

    lblBarColor.ForeColor = Barcode.ForeColor
    lblBarColor.BackColor = Barcode.ForeColor
    Barcode.ForeColor = lblBarColor.ForeColor

    lblUpperCaptionColor.ForeColor = Barcode.CaptionTopColor
    lblUpperCaptionColor.BackColor = Barcode.CaptionTopColor
    Barcode.CaptionTopColor = lblUpperCaptionColor.BackColor

    lblBottomCaptionColor.ForeColor = Barcode.CaptionBottomColor
    lblBottomCaptionColor.BackColor = Barcode.CaptionBottomColor
    Barcode.CaptionBottomColor = lblBottomCaptionColor.ForeColor

    lblHRTextColor.ForeColor = Barcode.TextFontColor
    lblHRTextColor.BackColor = Barcode.TextFontColor


    ' With metric checked, the boxes are read as centimetres; with inches checked, they are
    ' multiplied by 2.54. With neither checked, both Else branches run and the second overwrites
    ' the first. With both checked, the change handlers' values stay.
    If mnuSetToInches.Checked = False Then
        If mnuSetToMetric.Checked = True Then
            ConvertScreenToCM()
            Barcode.LeftMarginCM = Val(txtLeftMargin.Text)
            Barcode.TopMarginCM = Val(txtTopMargin.Text)
            Barcode.CaptionTopSpace = Val(txtUpperSpace.Text)
            Barcode.CaptionBottomSpace = Val(txtBottomSpace.Text)
        Else
            Barcode.LeftMarginCM = Val(ConvertInchestoCM(txtLeftMargin.Text))
            Barcode.TopMarginCM = Val(ConvertInchestoCM(txtTopMargin.Text))

            Barcode.CaptionTopSpace = Val(ConvertInchestoCM(txtUpperSpace.Text))
            Barcode.CaptionBottomSpace = Val(ConvertInchestoCM(txtBottomSpace.Text))
        End If
    End If

    If mnuSetToMetric.Checked = False Then
        If mnuSetToInches.Checked = True Then
            ' Inch boxes are converted directly: a left margin of 0.5 becomes 1.27 cm.
            Barcode.LeftMarginCM = Val(txtLeftMargin.Text) * 2.54
            Barcode.TopMarginCM = Val(txtTopMargin.Text) * 2.54
            ConvertScreenToInches()
            Barcode.CaptionTopSpace = Val(txtUpperSpace.Text) * 2.54
            Barcode.CaptionBottomSpace = Val(txtBottomSpace.Text) * 2.54
        Else
            Barcode.LeftMarginCM = Val(ConvertCMtoInches(txtLeftMargin.Text))
            Barcode.TopMarginCM = Val(ConvertCMtoInches(txtTopMargin.Text))

            Barcode.CaptionTopSpace = Val(ConvertCMtoInches(txtUpperSpace.Text))
            Barcode.CaptionBottomSpace = Val(ConvertCMtoInches(txtBottomSpace.Text))
        End If
    End If
    PicBox.Image = getImage()

End Sub


''' <summary>
''' Writes the current settings as an indented UTF-8 XML file under an "xmlfile" root, one element
''' per setting. The element names are the ones LoadXMLFile matches. When CMDAPP is 1 the file name
''' comes from NameFile; otherwise a save dialog asks for it.
''' </summary>
Private Sub SaveXMLFile(ByVal NameFile As String, Optional ByRef VCARD As Boolean = False, Optional ByRef DTE As Boolean = False, Optional ByRef Common As Boolean = False)
    Dim FileName As String = ""
    Dim Writer As XmlTextWriter = Nothing

    Try


        Dim saveFileDialog2 As SaveFileDialog
        ' Both names refer to the same dialog object, so the XML filter set here stays on the
        ' shared dialog. The next image save replaces that dialog anyway.
        saveFileDialog2 = saveFileDialog1

        If CMDAPP = 1 Then
            FileName = NameFile
            Me.Visible = False
        Else
            saveFileDialog2.FileName = ""
            If saveFileDialog2.Filter <> "XML files (*.xml)|*.xml|All files|*.*" Then
                FileName = ""
            End If
            saveFileDialog2.Filter = "XML files (*.xml)|*.xml|All files|*.*"

            ' Cancelling leaves FileName empty, so no file is created.
            If saveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                FileName = saveFileDialog2.FileName
            End If
        End If
    Catch
        MessageBox.Show("An error occured while trying to save the file.  Please ensure the filename is properly formatted for the operating system.")
    End Try

    If Not FileName = "" Then


        Try
            Writer = New XmlTextWriter(FileName, System.Text.Encoding.UTF8)
            Writer.Formatting = Formatting.Indented

            ' The XML declaration is written with standalone="no" before the root element opens.
            Writer.WriteStartDocument(False)
            Writer.WriteStartElement("xmlfile")

            'Writes all of the variables into the XML file
            Writer.WriteElementString("ApplyTilde", CStr(ApplyTilde.Checked))
            ' Colours are written as ARGB integers; opaque black is -16777216, which LoadXMLFile
            ' turns back into a colour with Color.FromArgb.
            Writer.WriteElementString("BarColor", CStr(Barcode.ForeColor.ToArgb))
            Writer.WriteElementString("BackColor", CStr(Barcode.BackColor.ToArgb))
            Writer.WriteElementString("CaptionAbove", txtUpperCaption.Text)
            Writer.WriteElementString("CaptionBelow", txtBottomCaption.Text)
            Writer.WriteElementString("CaptionBottomAlignment", cboBottomAlignment.SelectedItem.ToString)
            Writer.WriteElementString("CaptionBottomColor", CStr(Barcode.CaptionBottomColor.ToArgb))
            Writer.WriteElementString("CaptionBottomSpace", txtBottomSpace.Text)
            Writer.WriteElementString("CaptionTopAlignment", cboUpperAlignment.SelectedItem.ToString)
            Writer.WriteElementString("CaptionTopColor", CStr(Barcode.CaptionTopColor.ToArgb))
            Writer.WriteElementString("CaptionTopSpace", txtUpperSpace.Text)
            Writer.WriteElementString("DataToEncode", txtDataToEncode.Text)
            ' The DPI is written with CStr, in the current culture's number format.
            Writer.WriteElementString("ImageResolution", CStr(Barcode.ResolutionCustomDPI))
            Writer.WriteElementString("LastSaveDirectory", LastSaveDirectory)
            Writer.WriteElementString("LastSaveExtension", CStr(LastSaveExtension))
            Writer.WriteElementString("Orientation", CStr(cboRotation.SelectedItem))
            Writer.WriteElementString("SetUnitInches", CStr(mnuSetToInches.Checked))
            Writer.WriteElementString("SetUnitMetric", CStr(mnuSetToMetric.Checked))
            Writer.WriteElementString("Width", CStr(Barcode.Width))
            Writer.WriteElementString("Top", CStr(Barcode.Top))
            Writer.WriteElementString("Left", CStr(Barcode.Left))
            Writer.WriteElementString("Height", CStr(Barcode.Height))
            ' "Bitmap" is True whenever the metafile option is not checked.
            If optIndMF.Checked = True Then
                Writer.WriteElementString("Bitmap", CStr(False))
            Else
                Writer.WriteElementString("Bitmap", CStr(True))
            End If
            ' X is written as typed, so it is in mils or centimetres depending on the units saved
            ' beside it.
            Writer.WriteElementString("X", txtXCM.Text)
            ' These lengths go through Val, so only the leading number is kept and an empty box is
            ' written as "0".
            Writer.WriteElementString("LeftMargin", CStr(Val(txtLeftMargin.Text)))
            Writer.WriteElementString("TopMargin", CStr(Val(txtTopMargin.Text)))
            Writer.WriteElementString("BarHeight", CStr(Val(txtBarHeight.Text)))
            Writer.WriteElementString("Code128Set", CStr(cboCode128Set.SelectedIndex))
            Writer.WriteElementString("HRTextColor", CStr(Barcode.TextFontColor.ToArgb))
            Writer.WriteElementString("ShowHRText", CStr(chkShowText.Checked))
            Writer.WriteElementString("Symbology", CStr(cboSymbology.SelectedIndex))
            Writer.WriteElementString("TextAbove", CStr(chkTextAbove.Checked))
            Writer.WriteElementString("TextMargin", CStr(Val(txtTextMargin.Text)))
            Writer.WriteElementString("UPCESystem", Barcode.UPCESystem)
            Writer.WriteElementString("BearerBarHorizontal", txtBearerHorizontal.Text)
            Writer.WriteElementString("BearerBarVertical", txtBearerVertical.Text)
            Writer.WriteElementString("CharacterGrouping", txtTextSpacing.Text)
            Writer.WriteElementString("ShowCheckDigit", CStr(chkShowCheckDigit.Checked))
            Writer.WriteElementString("UseCheckDigit", CStr(chkUseCheckDigit.Checked))
            Writer.WriteElementString("USPSShortBar", txtShortBar.Text)
            Writer.WriteElementString("WhiteBarIncrease", txtWhiteBarIncrease.Text)
            Writer.WriteElementString("Wide2Narrow", CStr(Val(txtW2NRatio.Text)))
            ' Closing the root element and then the writer completes the document and releases the
            ' file.
            Writer.WriteEndElement()
            Writer.Flush()
            Writer.Close()
        Catch
            ' On any write error the writer is closed, which can leave a partly written file, and
            ' the message is shown.
            If Writer IsNot Nothing Then Writer.Close()
            MessageBox.Show("An error occured while trying to save the file.  Please ensure the filename is properly formatted for the operating system.")

        End Try


    End If
End Sub
#End Region

#Region "Registry Settings"
' Reads the stored settings from the registry and applies them to the screen and the barcode
Private Sub GetRegistryValues()
    ' Open the key, creating it if it does not exist, for writing.

    Dim SelectedIndex As Integer
    Dim FontName As String
    Dim NewFontSize As Double
    Dim bRetVal As Boolean

    ' The key is opened under HKCU\Software with write access, and the subkey is created if it is
    ' missing. It is then reopened by its full path. Every GetValue below passes the current value
    ' as the default, so on a first run the control's own defaults stay.
    Dim newKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software", True)
    newKey.CreateSubKey(PartialSubKey).Close()
    newKey.Close()
    newKey = Registry.CurrentUser.OpenSubKey(CompleteSubKey, True)
    Dim tempstring As String

    tempstring = CStr(newKey.GetValue("DataToEncode", Barcode.DataToEncode))
    Me.txtDataToEncode.Text = tempstring

    ' FirstTime reads "True" until SetRegistryValues has stored "False".
    tempstring = CStr(newKey.GetValue("FirstTime", "True"))
    bRetVal = False
    ' Only on the first run does an en-US culture force inches. Otherwise the stored unit is used,
    ' with CM as the default.
    If tempstring.Equals("True") Then
        'If this is the first time that the application is running then use the default culture to set the initial units
        bRetVal = IsWesternLangSetting()
    End If

    If bRetVal = False Then
        tempstring = CStr(newKey.GetValue("UnitsOfMeasurement", "CM"))
    Else
        tempstring = CStr(newKey.GetValue("UnitsOfMeasurement", "Inches"))
        tempstring = "Inches"
    End If
    Dim RotationAngleVal As String
    If tempstring = "CM" Then
        Me.mnuSetToMetric.Checked = True
        Me.mnuSetToInches.Checked = False
        Me.ConvertScreenToCM()

        ' Metric values are applied to the control as stored. setRegValXDim and the other setters
        ' fill the boxes, cutting the text to 5 characters for X and 4 for the rest.
        tempstring = CStr(newKey.GetValue("XDimension", Barcode.XDimensionCM))
        Barcode.XDimensionCM = tempstring
        setRegValXDim(tempstring)

        tempstring = CStr(newKey.GetValue("TopMargin", Barcode.TopMarginCM))
        Barcode.TopMarginCM = tempstring
        setRegValTopMargin(tempstring)

        tempstring = CStr(newKey.GetValue("LeftMargin", Barcode.LeftMarginCM))
        Barcode.LeftMarginCM = tempstring
        setRegValLeftMargin(tempstring)

        tempstring = CStr(newKey.GetValue("USPSShortBar", Barcode.PostnetHeightShort))
        Barcode.PostnetHeightShort = tempstring
        setRegValShortBar(tempstring)

        tempstring = CStr(newKey.GetValue("BarHeight", Barcode.BarHeightCM))
        Barcode.BarHeightCM = tempstring
        setRegValBarHeight(tempstring)

        tempstring = CStr(newKey.GetValue("TextMargin", Barcode.TextMarginCM))
        Barcode.TextMarginCM = tempstring
        setRegValTextMargin(tempstring)

    Else
        Me.mnuSetToMetric.Checked = False
        Me.mnuSetToInches.Checked = True
        Me.ConvertScreenToInches()

        'handles xdim
        ' Lengths are stored with CStr in the culture's format. CSng reads them back as the metric
        ' branch does, and Str hands them on with '.', which Val reads.
        tempstring = ConvertCMtoInches(Str(CSng(newKey.GetValue("XDimension", Barcode.XDimensionCM))))
        ' Centimetres to mils: a stored 0.033 gives ".013" in and then "13". The control gets the
        ' centimetre value rebuilt from the rounded inches, 0.013 in giving .033 cm, so box and
        ' control agree.
        tempstring = (Val(tempstring) * 1000).ToString
        Dim tempVal As Double = Val(tempstring)
        tempVal = Math.Round(tempVal / 1000, 3)
        Barcode.XDimensionCM = Val(ConvertInchestoCM(Format(tempVal, "#.###")))
        setRegValXDim(tempstring)

        'topmargin
        tempstring = ConvertCMtoInches(Str(CSng(newKey.GetValue("TopMargin", Barcode.TopMarginCM))))
        ' A stored top margin of 1.27 cm gives ".5" in the box. The control gets 0.5 in converted
        ' back, which is 1.27 cm.
        tempVal = Val(tempstring)
        Barcode.TopMarginCM = Val(ConvertInchestoCM(Format(tempVal, "#.###")))
        setRegValTopMargin(tempstring)

        'leftmargin
        tempstring = ConvertCMtoInches(Str(CSng(newKey.GetValue("LeftMargin", Barcode.LeftMarginCM))))
        tempVal = Val(tempstring)
        Barcode.LeftMarginCM = Val(ConvertInchestoCM(Format(tempVal, "#.###")))
        setRegValLeftMargin(tempstring)

        'shortbar
        tempstring = ConvertCMtoInches(Str(CSng(newKey.GetValue("USPSShortBar", Barcode.PostnetHeightShort))))
        tempVal = Val(tempstring)
        Barcode.PostnetHeightShort = Val(ConvertInchestoCM(Format(tempVal, "#.###")))
        setRegValShortBar(tempstring)

        'barheight
        tempstring = ConvertCMtoInches(Str(CSng(newKey.GetValue("BarHeight", Barcode.BarHeightCM))))
        tempVal = Val(tempstring)
        Barcode.BarHeightCM = Val(ConvertInchestoCM(Format(tempVal, "#.###")))
        setRegValBarHeight(tempstring)

        'textmargin
        tempstring = ConvertCMtoInches(Str(CSng(newKey.GetValue("TextMargin", Barcode.TextMarginCM))))
        tempVal = Val(tempstring)
        Barcode.TextMarginCM = Val(ConvertInchestoCM(Format(tempVal, "#.###")))
        setRegValTextMargin(tempstring)

    End If

    tempstring = CStr(newKey.GetValue("Symbology", cboSymbology.SelectedItem))
    ' FindString takes the first item starting with the text, ignoring case. "CODE39" therefore
    ' picks CODE39 rather than CODE39EXT because CODE39 is listed first. No match gives -1, which
    ' clears the selection.
    SelectedIndex = cboSymbology.FindString(tempstring)
    cboSymbology.SelectedIndex = SelectedIndex

    tempstring = CStr(newKey.GetValue("Code128Set", Barcode.Code128Set.ToString))
    ' The stored character-set name selects both the combo index and the control value. An unknown
    ' name leaves both as they were.
    If tempstring.Equals("Auto") Then
        Me.cboCode128Set.SelectedIndex = 0
        Barcode.Code128Set = Code128CharacterSets.Auto
    ElseIf tempstring.Equals("A") Then
        Me.cboCode128Set.SelectedIndex = 1
        Barcode.Code128Set = Code128CharacterSets.A
    ElseIf tempstring.Equals("B") Then
        Me.cboCode128Set.SelectedIndex = 2
        Barcode.Code128Set = Code128CharacterSets.B
    ElseIf tempstring.Equals("C") Then
        Me.cboCode128Set.SelectedIndex = 3
        Barcode.Code128Set = Code128CharacterSets.C
    End If

    ' Only the check box is set; its change handler passes the value to the control.
    tempstring = CStr(newKey.GetValue("ShowHRText", Barcode.ShowText.ToString))
    If tempstring.Equals("True") Then
        Me.chkShowText.Checked = True
    Else
        Me.chkShowText.Checked = False
    End If
    ' The stored enum name "Top" checks the box; every other name, including "Bottom", leaves it
    ' unchecked.
    tempstring = CStr(newKey.GetValue("TextAbove", Barcode.ShowTextLocation.ToString))
    If tempstring.Equals("Top") Then
        Me.chkTextAbove.Checked = True
    Else
        Me.chkTextAbove.Checked = False
    End If

    ' The font name and its size are stored as two values.
    FontName = CStr(newKey.GetValue("HRTextFontName", Barcode.Font.Name))
    Me.lblHRTextFont.Text = FontName
    tempstring = CStr(newKey.GetValue("HRTextFontSize", Barcode.Font.Size))
    NewFontSize = Convert.ToDouble(tempstring)
    Me.lblHRTextFont.Text = lblHRTextFont.Text & ", " & tempstring
    ' The human-readable font is rebuilt from the stored name and size, with the default style.
    Barcode.Font = New Font(FontName, CSng(NewFontSize))

    tempstring = CStr(newKey.GetValue("HRTextColor", Barcode.TextFontColor.ToArgb))
    Me.lblHRTextColor.ForeColor = Color.FromArgb(Convert.ToInt32(tempstring))
    Me.lblHRTextColor.BackColor = Color.FromArgb(Convert.ToInt32(tempstring))
    Barcode.TextFontColor = Color.FromArgb(Convert.ToInt32(tempstring))

    ' These boxes receive their stored text only; the control is not set from them here.
    tempstring = CStr(newKey.GetValue("Wide2Narrow", Barcode.NarrowToWideRatio))
    Me.txtW2NRatio.Text = tempstring

    tempstring = CStr(newKey.GetValue("UseCheckDigit", Barcode.CheckCharacter.ToString))
    If tempstring.Equals("True") Then
        Me.chkUseCheckDigit.Checked = True
    Else
        Me.chkUseCheckDigit.Checked = False
    End If

    tempstring = CStr(newKey.GetValue("ShowCheckDigit", Barcode.CheckCharacterInText.ToString))
    If tempstring.Equals("True") Then
        Me.chkShowCheckDigit.Checked = True
    Else
        Me.chkShowCheckDigit.Checked = False
    End If
    Barcode.CheckCharacterInText = chkShowCheckDigit.Checked

    tempstring = CStr(newKey.GetValue("CharacterGrouping", Barcode.CharacterGrouping))
    Me.txtTextSpacing.Text = tempstring

    tempstring = CStr(newKey.GetValue("BearerBarVertical", Barcode.BearerBarVertical))
    Me.txtBearerVertical.Text = tempstring

    tempstring = CStr(newKey.GetValue("BearerBarHorizontal", Barcode.BearerBarHorizontal))
    Me.txtBearerHorizontal.Text = tempstring

    tempstring = CStr(newKey.GetValue("WhiteBarIncrease", Barcode.WhiteBarIncrease))
    Me.txtWhiteBarIncrease.Text = tempstring

    ' The key is "UPCSystem", the name SetRegistryValues writes. "0" and "Auto" are matched, and
    ' anything else selects system "1".
    tempstring = CStr(newKey.GetValue("UPCSystem", Barcode.UPCESystem.ToString))
    If tempstring.Equals("0") Then
        Me.cboUPCESystem.SelectedIndex = 1
        Barcode.UPCESystem = "0"
    ElseIf tempstring.ToUpper.Equals("AUTO") Then
        Me.cboUPCESystem.SelectedIndex = 0
        Barcode.UPCESystem = "Auto"

    Else
        Me.cboUPCESystem.SelectedIndex = 2
        Barcode.UPCESystem = "1"
    End If

    tempstring = CStr(newKey.GetValue("ApplyTilde", Barcode.ApplyTilde.ToString))
    If tempstring.Equals("True") Then
        ApplyTilde.Checked = True
    Else
        ApplyTilde.Checked = False
    End If
    Barcode.ApplyTilde = ApplyTilde.Checked

    ' The DPI is restored to the box and to the control, in custom resolution mode.
    tempstring = CStr(newKey.GetValue("ImageResolution", Barcode.ResolutionCustomDPI.ToString))
    Me.txtImageDPI.Text = tempstring
    Barcode.Resolution = Resolutions.Custom
    Barcode.ResolutionCustomDPI = Val(tempstring)

    ' Orientation is stored as the enum name and translated here to the combo's item text.
    tempstring = CStr(newKey.GetValue("Orientation", Barcode.RotationAngle.ToString))
    Select Case tempstring
        Case "Zero_Degrees"
            RotationAngleVal = "0 Degrees"
        Case "Ninety_Degrees"
            RotationAngleVal = "90 Degrees"
        Case "One_Hundred_Eighty_Degrees"
            RotationAngleVal = "180 Degrees"
        Case "Two_Hundred_Seventy_Degrees"
            RotationAngleVal = "270 Degrees"
    End Select

    SelectedIndex = cboRotation.FindString(RotationAngleVal)
    cboRotation.SelectedIndex = SelectedIndex

    ' Selects the clipboard option; the default is the independent metafile.
    tempstring = CStr(newKey.GetValue("ImageToUse", "Independent"))
    If tempstring = "Independent" Then
        Me.optIndMF.Checked = True
        Me.optBitmap.Checked = False
    ElseIf tempstring = "Bitmap" Then
        Me.optBitmap.Checked = True
        Me.optIndMF.Checked = False
    End If

    tempstring = CStr(newKey.GetValue("CaptionAbove", Barcode.CaptionAbove))
    Me.txtUpperCaption.Text = tempstring

    tempstring = CStr(newKey.GetValue("CaptionBelow", Barcode.CaptionBelow))
    Me.txtBottomCaption.Text = tempstring

    ' Caption spaces follow the unit in force. In inch mode a stored 0.635 cm becomes ".25" in the
    ' box, and the control gets 0.25 in converted back to 0.635 cm.
    If mnuSetToInches.Checked = False Then
        tempstring = CStr(newKey.GetValue("CaptionTopSpace", Barcode.CaptionTopSpace))
        Barcode.CaptionTopSpace = Val(tempstring)
    Else
        tempstring = ConvertCMtoInches(Str(CSng(newKey.GetValue("CaptionTopSpace", Barcode.CaptionTopSpace))))
        Dim tempval As Double = Val(tempstring)
        Barcode.CaptionTopSpace = Val(ConvertInchestoCM(tempval.ToString("#.###", CultureInfo.InvariantCulture)))
    End If
    ' The box is set after the control, and its change handler applies the same value again from
    ' the box text.
    Me.txtUpperSpace.Text = tempstring
    If mnuSetToInches.Checked = False Then
        tempstring = CStr(newKey.GetValue("CaptionBottomSpace", Barcode.CaptionBottomSpace))
        Barcode.CaptionBottomSpace = Val(tempstring)
    Else
        tempstring = ConvertCMtoInches(Str(CSng(newKey.GetValue("CaptionBottomSpace", Barcode.CaptionBottomSpace))))
        Dim tempval As Double = Val(tempstring)
        Barcode.CaptionBottomSpace = Val(ConvertInchestoCM(tempval.ToString("#.###", CultureInfo.InvariantCulture)))
    End If
    Me.txtBottomSpace.Text = tempstring

    ' SetRegistryValues stores "Left", "Center" or "Right", the texts FindString matches in the
    ' alignment combos.
    tempstring = CStr(newKey.GetValue("CaptionTopAlignment", Barcode.CaptionTopAlignment.ToString))
    SelectedIndex = cboUpperAlignment.FindString(tempstring)
    cboUpperAlignment.SelectedIndex = SelectedIndex

    tempstring = CStr(newKey.GetValue("CaptionBottomAlignment", Barcode.CaptionBottomAlignment.ToString))
    SelectedIndex = cboBottomAlignment.FindString(tempstring)
    cboBottomAlignment.SelectedIndex = SelectedIndex

    ' Each colour is applied three times: to the label's fore colour, to its back colour, and to
    ' the control.
    tempstring = CStr(newKey.GetValue("CaptionBottomColor", Barcode.CaptionBottomColor.ToArgb))
    Me.lblBottomCaptionColor.ForeColor = Color.FromArgb(Convert.ToInt32(tempstring))
    Me.lblBottomCaptionColor.BackColor = Color.FromArgb(Convert.ToInt32(tempstring))
    Barcode.CaptionBottomColor = Color.FromArgb(Convert.ToInt32(tempstring))
    tempstring = CStr(newKey.GetValue("CaptionTopColor", Barcode.CaptionTopColor.ToArgb))
    Me.lblUpperCaptionColor.ForeColor = Color.FromArgb(Convert.ToInt32(tempstring))
    Me.lblUpperCaptionColor.BackColor = Color.FromArgb(Convert.ToInt32(tempstring))
    Barcode.CaptionTopColor = Color.FromArgb(Convert.ToInt32(tempstring))

    tempstring = CStr(newKey.GetValue("BarColor", Barcode.ForeColor.ToArgb))
    Me.lblBarColor.ForeColor = Color.FromArgb(Convert.ToInt32(tempstring))
    Me.lblBarColor.BackColor = Color.FromArgb(Convert.ToInt32(tempstring))
    Barcode.ForeColor = Color.FromArgb(Convert.ToInt32(tempstring))

    tempstring = CStr(newKey.GetValue("BackColor", Barcode.BackColor.ToArgb))
    Me.lblBackgroundColor.ForeColor = Color.FromArgb(Convert.ToInt32(tempstring))
    Me.lblBackgroundColor.BackColor = Color.FromArgb(Convert.ToInt32(tempstring))
    Barcode.BackColor = Color.FromArgb(Convert.ToInt32(tempstring))


    ' Caption fonts are rebuilt from separate name and size values, and the tooltips show the
    ' result.
    FontName = CStr(newKey.GetValue("CaptionFontNameAbove", Barcode.CaptionFontAbove.Name))
    tempstring = CStr(newKey.GetValue("CaptionFontSizeAbove", Barcode.CaptionFontAbove.Size))
    NewFontSize = Convert.ToDouble(tempstring)
    Barcode.CaptionFontAbove = New Font(FontName, CSng(NewFontSize))
    ToolTip1.SetToolTip(cmdCaptionFont, "Sets the font of the top caption. Currently font is " & Barcode.CaptionFontAbove.Name & ", " & Barcode.CaptionFontAbove.Size)

    FontName = CStr(newKey.GetValue("CaptionFontNameBelow", Barcode.CaptionFontBelow.Name))
    tempstring = CStr(newKey.GetValue("CaptionFontSizeBelow", Barcode.CaptionFontBelow.Size))
    NewFontSize = Convert.ToDouble(tempstring)
    Barcode.CaptionFontBelow = New Font(FontName, CSng(NewFontSize))
    ToolTip1.SetToolTip(cmdSetBottomCaptionFont, "Sets the font of the bottom caption. Currently font is " & Barcode.CaptionFontBelow.Name & ", " & Barcode.CaptionFontBelow.Size)

    ' Form size and position come back from the values saved at the last close.
    Me.Height = Convert.ToInt32(newKey.GetValue("Height", Me.Height))
    Me.Width = Convert.ToInt32(newKey.GetValue("Width", Me.Width))
    Me.Top = Convert.ToInt32(newKey.GetValue("Top", Me.Top))
    Me.Left = Convert.ToInt32(newKey.GetValue("Left", Me.Left))

    ' The saved filter index is restored for the next image save dialog.
    tempstring = CStr(newKey.GetValue("LastSaveExtension", LastSaveExtension))
    LastSaveExtension = CInt(tempstring)

    tempstring = CStr(newKey.GetValue("SelectedTab", TabControl1.SelectedIndex))
    ' Reopens the tab that was selected when the settings were last saved.
    TabControl1.SelectedIndex = CInt(tempstring)
    PicBox.Image = getImage()

    newKey.Close()
End Sub

''' <summary>
''' Truncates the text rather than rounding it: "0.635" shows as "0.63", and "1.2345" as "1.23".
''' </summary>
Private Sub setRegValLeftMargin(ByVal RegValue As String)
    If RegValue.Length > 4 Then
        Me.txtLeftMargin.Text = RegValue.Substring(0, 4)
    Else
        Me.txtLeftMargin.Text = RegValue
    End If
End Sub

Private Sub setRegValTopMargin(ByVal RegValue As String)
    If RegValue.Length > 4 Then
        Me.txtTopMargin.Text = RegValue.Substring(0, 4)
    Else
        Me.txtTopMargin.Text = RegValue
    End If
End Sub

''' <summary>
''' X keeps up to five characters, so "0.0254" shows as "0.025".
''' </summary>
Private Sub setRegValXDim(ByVal RegValue As String)
    If RegValue.Length > 5 Then
        Me.txtXCM.Text = RegValue.Substring(0, 5)
    Else
        Me.txtXCM.Text = RegValue
    End If
End Sub


''' <summary>
''' Changes the labels only; the values are converted by the caller.
''' </summary>
Protected Sub ConvertScreenToCM()
    Me.lblUpperCaptionSpace.Text = "Upper Caption Space (CM)"
    Me.lblLowerCaptionSpace.Text = "Lower Caption Space (CM)"
    Me.lblBarHeight.Text = "Bar Height (CM)"
    Me.lblXDimCM.Text = "X Dimension (CM)"
    Me.lblTopMargin.Text = "Top Margin (CM)"
    Me.lblLeftMargin.Text = "Left Margin (CM)"
    Me.lblTextMargin.Text = "Text Margin (CM)"
    Me.lblShortBar.Text = "USPS ShortBar (CM) [0.100 - 0.144 CM]"
End Sub

''' <summary>
''' In inch mode the X label switches to mils, which is the unit the X handlers expect.
''' </summary>
Protected Sub ConvertScreenToInches()
    Me.lblUpperCaptionSpace.Text = "Upper Caption Space (in.)"
    Me.lblLowerCaptionSpace.Text = "Lower Caption Space (in.)"
    Me.lblBarHeight.Text = "Bar Height (in.)"
    Me.lblXDimCM.Text = "X Dimension (MILS)"
    Me.lblTopMargin.Text = "Top Margin (in.)"
    Me.lblLeftMargin.Text = "Left Margin (in.)"
    Me.lblTextMargin.Text = "Text Margin (in.)"
    Me.lblShortBar.Text = "USPS ShortBar (in.) [0.039 - 0.057]"
End Sub

''' <summary>
''' Same four-character cut as the margin setters, applied to the short-bar box.
''' </summary>
Private Sub setRegValShortBar(ByVal RegValue As String)
    If RegValue.Length > 4 Then
        Me.txtShortBar.Text = RegValue.Substring(0, 4)
    Else
        Me.txtShortBar.Text = RegValue
    End If
End Sub

Private Sub setRegValBarHeight(ByVal RegValue As String)
    If RegValue.Length > 4 Then
        Me.txtBarHeight.Text = RegValue.Substring(0, 4)
    Else
        Me.txtBarHeight.Text = RegValue
    End If
End Sub

Private Sub setRegValTextMargin(ByVal RegValue As String)
    If RegValue.Length > 4 Then
        Me.txtTextMargin.Text = RegValue.Substring(0, 4)
    Else
        Me.txtTextMargin.Text = RegValue
    End If
End Sub


''' <summary>
''' Writes every setting to the key that GetRegistryValues reads. With On Error Resume Next, a
''' failing write is skipped and the rest still run.
''' </summary>
Public Sub SetRegistryValues()
    On Error Resume Next
    ' Open the key, creating it if it does not exist, for writing.
    Dim softwareKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software", True)
    Dim newPartialKey As RegistryKey
    ' The subkey is created under Software, then reopened by its full path for writing.
    newPartialKey = softwareKey.CreateSubKey(PartialSubKey)
    Dim newKey As RegistryKey
    newKey = Registry.CurrentUser.OpenSubKey(CompleteSubKey, True)

    newKey.SetValue("DataToEncode", Barcode.DataToEncode)
    newKey.SetValue("ApplyTilde", Barcode.ApplyTilde.ToString)
    newKey.SetValue("ImageResolution", Me.txtImageDPI.Text)
    newKey.SetValue("Orientation", Barcode.RotationAngle.ToString)
    ' Lengths are always stored in centimetres from the control, whatever the screen units.
    ' GetRegistryValues converts them back for inch mode.
    newKey.SetValue("XDimension", CStr(Barcode.XDimensionCM))
    newKey.SetValue("XDimensionMils", CStr(Barcode.XDimensionMILS))
    newKey.SetValue("TopMargin", CStr(Barcode.TopMarginCM))
    newKey.SetValue("LeftMargin", CStr(Barcode.LeftMarginCM))
    newKey.SetValue("USPSShortBar", CStr(Barcode.PostnetHeightShort))
    newKey.SetValue("Wide2Narrow", CStr(Barcode.NarrowToWideRatio))
    newKey.SetValue("UseCheckDigit", Barcode.CheckCharacter.ToString)
    newKey.SetValue("ShowCheckDigit", Barcode.CheckCharacterInText.ToString)
    newKey.SetValue("CharacterGrouping", Barcode.CharacterGrouping.ToString)
    newKey.SetValue("BearerBarVertical", Barcode.BearerBarVertical.ToString)
    newKey.SetValue("BearerBarHorizontal", Barcode.BearerBarHorizontal.ToString)
    newKey.SetValue("WhiteBarIncrease", Barcode.WhiteBarIncrease.ToString)
    newKey.SetValue("BarHeight", CStr(Barcode.BarHeightCM))
    newKey.SetValue("TextMargin", CStr(Barcode.TextMarginCM))
    ' Symbology is stored as item text, unlike XML files, which store its index.
    newKey.SetValue("Symbology", CStr(cboSymbology.SelectedItem))
    newKey.SetValue("Code128Set", Barcode.Code128Set.ToString)
    newKey.SetValue("UPCSystem", Barcode.UPCESystem.ToString)
    newKey.SetValue("ShowHRText", Barcode.ShowText.ToString)
    newKey.SetValue("TextAbove", Barcode.ShowTextLocation.ToString)
    newKey.SetValue("HRTextColor", CStr(Barcode.TextFontColor.ToArgb))
    newKey.SetValue("HRTextFontName", Barcode.Font.Name)
    ' The size is passed as a Single, which SetValue stores in its string form.
    newKey.SetValue("HRTextFontSize", Barcode.Font.Size)

    ' The unit saved here decides, on the next load, whether lengths are shown in inches or
    ' centimetres.
    If mnuSetToInches.Checked = True Then
        newKey.SetValue("UnitsOfMeasurement", "Inches")
    Else
        newKey.SetValue("UnitsOfMeasurement", "CM")
    End If

    If optIndMF.Checked = True Then
        newKey.SetValue("ImageToUse", "Independent")
    ElseIf optBitmap.Checked = True Then
        newKey.SetValue("ImageToUse", "Bitmap")
    End If

    newKey.SetValue("CaptionAbove", Barcode.CaptionAbove)
    newKey.SetValue("CaptionBelow", Barcode.CaptionBelow)
    newKey.SetValue("CaptionTopSpace", CStr(Barcode.CaptionTopSpace))
    newKey.SetValue("CaptionBottomSpace", CStr(Barcode.CaptionBottomSpace))

    ' Alignment enum names are stored as the combo texts: Near as "Left", Far as "Right".
    If Barcode.CaptionTopAlignment.ToString = "Near" Then
        newKey.SetValue("CaptionTopAlignment", "Left")
    ElseIf Barcode.CaptionTopAlignment.ToString = "Center" Then
        newKey.SetValue("CaptionTopAlignment", "Center")
    ElseIf Barcode.CaptionTopAlignment.ToString = "Far" Then
        newKey.SetValue("CaptionTopAlignment", "Right")
    End If

    If Barcode.CaptionBottomAlignment.ToString = "Near" Then
        newKey.SetValue("CaptionBottomAlignment", "Left")
    ElseIf Barcode.CaptionBottomAlignment.ToString = "Center" Then
        newKey.SetValue("CaptionBottomAlignment", "Center")
    ElseIf Barcode.CaptionBottomAlignment.ToString = "Far" Then
        newKey.SetValue("CaptionBottomAlignment", "Right")
    End If

    newKey.SetValue("CaptionBottomColor", CStr(Barcode.CaptionBottomColor.ToArgb))
    newKey.SetValue("CaptionTopColor", CStr(Barcode.CaptionTopColor.ToArgb))
    newKey.SetValue("BarColor", CStr(Barcode.ForeColor.ToArgb))
    newKey.SetValue("BackColor", CStr(Barcode.BackColor.ToArgb))

    newKey.SetValue("CaptionFontNameBelow", Barcode.CaptionFontBelow.Name)
    newKey.SetValue("CaptionFontSizeBelow", CStr(Barcode.CaptionFontBelow.Size))
    newKey.SetValue("CaptionFontNameAbove", Barcode.CaptionFontAbove.Name)
    newKey.SetValue("CaptionFontSizeAbove", CStr(Barcode.CaptionFontAbove.Size))

    ' Form geometry is saved so the next start reopens the form at the same size and place.
    newKey.SetValue("Height", Me.Height.ToString)
    newKey.SetValue("Width", Me.Width.ToString)
    newKey.SetValue("Top", Me.Top.ToString)
    newKey.SetValue("Left", Me.Left.ToString)
    ' Marks that settings exist, so the culture-based unit choice is not made again on the next
    ' start.
    newKey.SetValue("FirstTime", "False")

    newKey.SetValue("LastSaveExtension", CStr(LastSaveExtension))
    newKey.SetValue("SelectedTab", CStr(Me.TabControl1.SelectedIndex))

    newKey.Close()
    newPartialKey.Close()
    softwareKey.Close()
End Sub

''' <summary>
''' True only when the current culture's English name is exactly "English (United States)". Every
''' other culture, including other English ones, gives False.
''' </summary>
Public Function IsWesternLangSetting() As Boolean
    Dim tCulture As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
    Dim bRetVal As Boolean = False

    If tCulture.EnglishName.Equals("English (United States)") Then
        bRetVal = True
    End If
    Return bRetVal
End Function
#End Region

''' <summary>
''' Recurses into panels, group boxes, tab controls and tab pages, then gives each control a font of
''' the same family and style sized in pixels at 96/72 of its point size; 9 pt becomes 12 px. A
''' container's own font is replaced after its children's.
''' </summary>
Sub fixFonts(ByVal cA As Control)
    Dim crtCtrl As Control
    For Each crtCtrl In cA.Controls
        If TypeOf (crtCtrl) Is Panel Or _
            TypeOf (crtCtrl) Is GroupBox Or _
            TypeOf (crtCtrl) Is TabControl Or TypeOf (crtCtrl) Is TabPage Then
            fixFonts(crtCtrl)
        End If
        crtCtrl.Font = New Font(crtCtrl.Font.FontFamily, crtCtrl.Font.Size * 96 / 72, _
            crtCtrl.Font.Style, GraphicsUnit.Pixel)
    Next
End Sub

Public Sub txtBoxSelectAll(ByRef txtBox As TextBox)
    txtBox.SelectAll()
End Sub

''' <summary>
''' Fixed help text for each input. The caption font buttons get their tooltips elsewhere because
''' those tooltips show the current font.
''' </summary>
Private Sub SetToolTips(ByRef ToolTip1 As ToolTip)
    ToolTip1.SetToolTip(txtDataToEncode, "The data that will be encoded in the barcode.")
    ToolTip1.SetToolTip(txtImageDPI, "The resolution, in dots per inch, of the image that will be created.")
    ToolTip1.SetToolTip(cboRotation, "The rotation of the image, in degrees.")
    ToolTip1.SetToolTip(txtUpperCaption, "Caption that will appear above the barcode.")
    ToolTip1.SetToolTip(txtBottomCaption, "Caption that will appear below the barcode.")
    ToolTip1.SetToolTip(txtUpperSpace, "Sets the distance between the top of the image and the top of the upper caption.")
    ToolTip1.SetToolTip(txtBottomSpace, "Sets the distance between the caption on the bottom and the bottom of the text below the barcode.")
    ToolTip1.SetToolTip(optIndMF, "If selected the image that is copied to the clipboard will be a metafile, independent of the resolution specified in the Image DPI text box.")
    ToolTip1.SetToolTip(optBitmap, "If selected the image that is copied to the clipboard will be a bitmap, dependent on the resolution specified in the Image DPI text box.")
    ToolTip1.SetToolTip(txtXCM, "Specify the width of the narrowest bars/squares in the barcode.")
    ToolTip1.SetToolTip(txtTopMargin, "Specify the distance between the top of the image and the top of the barcode.")
    ToolTip1.SetToolTip(txtLeftMargin, "Specify the distance between the left side of the image and the first bar in the barcode.")
    ToolTip1.SetToolTip(txtTextSpacing, "Determines the number of characters between spaces in the text underneath the barcode. Valid values are 0, 3, 4 and 5.")
    ToolTip1.SetToolTip(txtWhiteBarIncrease, "A decimal percentage value that increases the white space between bars to improve readability.")
    ToolTip1.SetToolTip(txtW2NRatio, "The wide to narrow ratio of symbologies that only contain narrow and wide bars such as Code 39. Common values are 2, 2.5, 2.75 and 3.")
    ToolTip1.SetToolTip(chkUseCheckDigit, "Automatically adds the check digit to the barcode. The check digit is required for all symbologies except Code 39, Industrial 2 of 5 and Codabar.")
    ToolTip1.SetToolTip(txtShortBar, "Specifies the height of the short bars in the Postnet and Planet barcodes.")
    ToolTip1.SetToolTip(txtBearerVertical, "The width of the vertical bearer bars as a multiple of the XDimension; valid options are 0-10.")
    ToolTip1.SetToolTip(txtBearerHorizontal, "The width of the horizontal bearer bars as a multiple of the XDimension; valid options are 0-10.")
    ToolTip1.SetToolTip(ApplyTilde, "Specify whether a tilde in a Code 128 barcode prefaces ASCII character values.")
    ToolTip1.SetToolTip(txtTextMargin, "Specify the distance between the bottom of the barcode and the text under the barcode.")
    ToolTip1.SetToolTip(txtBarHeight, "Specify the height of the bars in the barcode.")
    ToolTip1.SetToolTip(cboSymbology, "Select the type of barcode.")
    ToolTip1.SetToolTip(chkShowText, "Determines if the text in the bacode should be visible.")
    ToolTip1.SetToolTip(chkTextAbove, "Determines if the text in the bacode should appear above the barcode.")
    ToolTip1.SetToolTip(cboCode128Set, "Character set to use for Code 128 barcodes.")
    ToolTip1.SetToolTip(cboUPCESystem, "UPCE system to use for creating UPC/EAN barcodes.")
End Sub

End Class
