Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnGenerateImageFile = New System.Windows.Forms.Button
        Me.btnCopy2Clip = New System.Windows.Forms.Button
        Me.btnPrintImage = New System.Windows.Forms.Button
        Me.DemoLinkLabel = New System.Windows.Forms.LinkLabel
        Me.DemoText = New System.Windows.Forms.TextBox
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.btnHelp = New System.Windows.Forms.Button
        Me.Barcode = New IDAutomation.Windows.Forms.LinearBarCode.Barcode
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabBarcodeProps = New System.Windows.Forms.TabPage
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDataToEncode = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtWhiteBarIncrease = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblBearerVert = New System.Windows.Forms.Label
        Me.txtBearerHorizontal = New System.Windows.Forms.TextBox
        Me.txtBearerVertical = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtTextSpacing = New System.Windows.Forms.TextBox
        Me.cboUPCESystem = New System.Windows.Forms.ComboBox
        Me.chkUseCheckDigit = New System.Windows.Forms.CheckBox
        Me.lblTextMargin = New System.Windows.Forms.Label
        Me.txtTextMargin = New System.Windows.Forms.TextBox
        Me.lblLeftMargin = New System.Windows.Forms.Label
        Me.txtLeftMargin = New System.Windows.Forms.TextBox
        Me.lblTopMargin = New System.Windows.Forms.Label
        Me.txtTopMargin = New System.Windows.Forms.TextBox
        Me.lblXDimCM = New System.Windows.Forms.Label
        Me.txtXCM = New System.Windows.Forms.TextBox
        Me.lblBarHeight = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboSymbology = New System.Windows.Forms.ComboBox
        Me.txtBarHeight = New System.Windows.Forms.TextBox
        Me.ApplyTilde = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtW2NRatio = New System.Windows.Forms.TextBox
        Me.UPCESystem = New System.Windows.Forms.Label
        Me.cboCode128Set = New System.Windows.Forms.ComboBox
        Me.NDimension = New System.Windows.Forms.Label
        Me.lblShortBar = New System.Windows.Forms.Label
        Me.txtShortBar = New System.Windows.Forms.TextBox
        Me.tabImageProps = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtImageDPI = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboRotation = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.optBitmap = New System.Windows.Forms.RadioButton
        Me.optIndMF = New System.Windows.Forms.RadioButton
        Me.tabTextProps = New System.Windows.Forms.TabPage
        Me.lblBackgroundColor = New System.Windows.Forms.Label
        Me.btnSetBackgroundColor = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblBarColor = New System.Windows.Forms.Label
        Me.btnSetBarColor = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblHRTextFont = New System.Windows.Forms.Label
        Me.lblHRTextColor = New System.Windows.Forms.Label
        Me.btnSetHRTextFont = New System.Windows.Forms.Button
        Me.btnSetHRText = New System.Windows.Forms.Button
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.chkTextAbove = New System.Windows.Forms.CheckBox
        Me.chkShowCheckDigit = New System.Windows.Forms.CheckBox
        Me.chkShowText = New System.Windows.Forms.CheckBox
        Me.tabCaptionProps = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cmdSetBottomCaptionFont = New System.Windows.Forms.Button
        Me.Label27 = New System.Windows.Forms.Label
        Me.lblBottomCaptionColor = New System.Windows.Forms.Label
        Me.lblUpperCaptionColor = New System.Windows.Forms.Label
        Me.txtUpperCaption = New System.Windows.Forms.TextBox
        Me.txtBottomCaption = New System.Windows.Forms.TextBox
        Me.cmdCaptionFont = New System.Windows.Forms.Button
        Me.txtBottomSpace = New System.Windows.Forms.TextBox
        Me.txtUpperSpace = New System.Windows.Forms.TextBox
        Me.cmdLowerColor = New System.Windows.Forms.Button
        Me.cmdSetUpperColor = New System.Windows.Forms.Button
        Me.cboBottomAlignment = New System.Windows.Forms.ComboBox
        Me.cboUpperAlignment = New System.Windows.Forms.ComboBox
        Me.lblCaptionFont = New System.Windows.Forms.Label
        Me.lblLowerCaptionSpace = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblUpperCaptionSpace = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PicBox = New System.Windows.Forms.PictureBox
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuSaveImage = New System.Windows.Forms.MenuItem
        Me.mnuPrintImage = New System.Windows.Forms.MenuItem
        Me.mnuSaveXMLFile = New System.Windows.Forms.MenuItem
        Me.mnuLoadXMLValues = New System.Windows.Forms.MenuItem
        Me.mnuCreateMultipleBarcodes = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuSetToInches = New System.Windows.Forms.MenuItem
        Me.mnuSetToMetric = New System.Windows.Forms.MenuItem
        Me.mnuCopy = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuHelpFile = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.TabControl1.SuspendLayout()
        Me.tabBarcodeProps.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabImageProps.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tabTextProps.SuspendLayout()
        Me.tabCaptionProps.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PicBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 294)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(312, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Image Preview   (may not reflect actual size and dimensions)"
        '
        'btnGenerateImageFile
        '
        Me.btnGenerateImageFile.BackColor = System.Drawing.Color.Silver
        Me.btnGenerateImageFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGenerateImageFile.Location = New System.Drawing.Point(9, 270)
        Me.btnGenerateImageFile.Name = "btnGenerateImageFile"
        Me.btnGenerateImageFile.Size = New System.Drawing.Size(112, 20)
        Me.btnGenerateImageFile.TabIndex = 1
        Me.btnGenerateImageFile.Text = "Generate Image File"
        Me.ToolTip1.SetToolTip(Me.btnGenerateImageFile, "Generates an image file.")
        Me.btnGenerateImageFile.UseVisualStyleBackColor = False
        '
        'btnCopy2Clip
        '
        Me.btnCopy2Clip.BackColor = System.Drawing.Color.Silver
        Me.btnCopy2Clip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopy2Clip.Location = New System.Drawing.Point(169, 270)
        Me.btnCopy2Clip.Name = "btnCopy2Clip"
        Me.btnCopy2Clip.Size = New System.Drawing.Size(112, 20)
        Me.btnCopy2Clip.TabIndex = 2
        Me.btnCopy2Clip.Text = "Copy to Clipboard"
        Me.btnCopy2Clip.UseVisualStyleBackColor = False
        '
        'btnPrintImage
        '
        Me.btnPrintImage.BackColor = System.Drawing.Color.Silver
        Me.btnPrintImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintImage.Location = New System.Drawing.Point(329, 270)
        Me.btnPrintImage.Name = "btnPrintImage"
        Me.btnPrintImage.Size = New System.Drawing.Size(112, 20)
        Me.btnPrintImage.TabIndex = 3
        Me.btnPrintImage.Text = "Print Image"
        Me.btnPrintImage.UseVisualStyleBackColor = False
        '
        'DemoLinkLabel
        '
        Me.DemoLinkLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.DemoLinkLabel.AutoSize = True
        Me.DemoLinkLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DemoLinkLabel.Location = New System.Drawing.Point(410, 366)
        Me.DemoLinkLabel.Name = "DemoLinkLabel"
        Me.DemoLinkLabel.Size = New System.Drawing.Size(148, 16)
        Me.DemoLinkLabel.TabIndex = 10
        Me.DemoLinkLabel.TabStop = True
        Me.DemoLinkLabel.Text = "ORDER LICENSE NOW"
        Me.DemoLinkLabel.Visible = False
        Me.DemoLinkLabel.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'DemoText
        '
        Me.DemoText.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.DemoText.BackColor = System.Drawing.SystemColors.Info
        Me.DemoText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DemoText.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DemoText.Location = New System.Drawing.Point(369, 302)
        Me.DemoText.Multiline = True
        Me.DemoText.Name = "DemoText"
        Me.DemoText.Size = New System.Drawing.Size(232, 56)
        Me.DemoText.TabIndex = 16
        Me.DemoText.Visible = False
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 513)
        Me.Splitter1.TabIndex = 0
        Me.Splitter1.TabStop = False
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Silver
        Me.btnHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.Location = New System.Drawing.Point(489, 270)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(112, 20)
        Me.btnHelp.TabIndex = 4
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'Barcode
        '
        Me.Barcode.ApplyTilde = False
        Me.Barcode.BarHeightCM = 1.0!
        Me.Barcode.BearerBarHorizontal = 0
        Me.Barcode.BearerBarVertical = 0
        Me.Barcode.CaptionAbove = ""
        Me.Barcode.CaptionBelow = ""
        Me.Barcode.CaptionBottomAlignment = System.Drawing.StringAlignment.Center
        Me.Barcode.CaptionBottomColor = System.Drawing.Color.Black
        Me.Barcode.CaptionBottomSpace = 0.3!
        Me.Barcode.CaptionFontAbove = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Barcode.CaptionFontBelow = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Barcode.CaptionTopAlignment = System.Drawing.StringAlignment.Center
        Me.Barcode.CaptionTopColor = System.Drawing.Color.Black
        Me.Barcode.CaptionTopSpace = 0.3!
        Me.Barcode.CharacterGrouping = CType(0, IDAutomation.Windows.Forms.LinearBarCode.CharGroups)
        Me.Barcode.CheckCharacter = True
        Me.Barcode.CheckCharacterInText = False
        Me.Barcode.CODABARStartChar = "A"
        Me.Barcode.CODABARStopChar = "B"
        Me.Barcode.Code128Set = CType(0, IDAutomation.Windows.Forms.LinearBarCode.Code128CharacterSets)
        Me.Barcode.DataToEncode = "123456789012"
        Me.Barcode.DoPaint = True
        Me.Barcode.FitControlToBarcode = True
        Me.Barcode.LeftMarginCM = 0.2!
        Me.Barcode.Location = New System.Drawing.Point(193, 310)
        Me.Barcode.Name = "Barcode"
        Me.Barcode.NarrowToWideRatio = 3.0!
        Me.Barcode.OneBitPerPixelImage = False
        Me.Barcode.PostnetHeightShort = 0.127!
        Me.Barcode.PostnetHeightTall = 0.3226!
        Me.Barcode.PostnetSpacing = 0.064!
        Me.Barcode.Resolution = CType(0, IDAutomation.Windows.Forms.LinearBarCode.Resolutions)
        Me.Barcode.ResolutionCustomDPI = 96.0!
        Me.Barcode.ResolutionPrinterToUse = ""
        Me.Barcode.RotationAngle = CType(0, IDAutomation.Windows.Forms.LinearBarCode.RotationAngles)
        Me.Barcode.ShowText = True
        Me.Barcode.ShowTextLocation = CType(1, IDAutomation.Windows.Forms.LinearBarCode.HRTextPositions)
        Me.Barcode.Size = New System.Drawing.Size(117, 72)
        Me.Barcode.SuppSeparationCM = 0.5!
        Me.Barcode.SymbologyID = CType(2, IDAutomation.Windows.Forms.LinearBarCode.Symbologies)
        Me.Barcode.TabIndex = 5
        Me.Barcode.TextFontColor = System.Drawing.Color.Black
        Me.Barcode.TextMarginCM = 0.05!
        Me.Barcode.TopMarginCM = 0.2!
        Me.Barcode.UPCESystem = "0"
        Me.Barcode.Visible = False
        Me.Barcode.WhiteBarIncrease = 0.0!
        Me.Barcode.XDimensionCM = 0.0299!
        Me.Barcode.XDimensionMILS = 11.8107!
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabBarcodeProps)
        Me.TabControl1.Controls.Add(Me.tabImageProps)
        Me.TabControl1.Controls.Add(Me.tabTextProps)
        Me.TabControl1.Controls.Add(Me.tabCaptionProps)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.ShowToolTips = True
        Me.TabControl1.Size = New System.Drawing.Size(592, 256)
        Me.TabControl1.TabIndex = 0
        '
        'tabBarcodeProps
        '
        Me.tabBarcodeProps.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.tabBarcodeProps.Controls.Add(Me.Label2)
        Me.tabBarcodeProps.Controls.Add(Me.txtDataToEncode)
        Me.tabBarcodeProps.Controls.Add(Me.GroupBox1)
        Me.tabBarcodeProps.Location = New System.Drawing.Point(4, 24)
        Me.tabBarcodeProps.Name = "tabBarcodeProps"
        Me.tabBarcodeProps.Size = New System.Drawing.Size(584, 228)
        Me.tabBarcodeProps.TabIndex = 0
        Me.tabBarcodeProps.Text = "Barcode Properties"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(184, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Data To Encode in Barcode"
        Me.ToolTip1.SetToolTip(Me.Label2, "This is the data that is to be encoded in the barcode.")
        '
        'txtDataToEncode
        '
        Me.txtDataToEncode.Location = New System.Drawing.Point(8, 21)
        Me.txtDataToEncode.Name = "txtDataToEncode"
        Me.txtDataToEncode.Size = New System.Drawing.Size(384, 21)
        Me.txtDataToEncode.TabIndex = 1
        Me.txtDataToEncode.Text = "123456789012"
        Me.ToolTip1.SetToolTip(Me.txtDataToEncode, "This is the data that is to be encoded in the barcode.")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtWhiteBarIncrease)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.lblBearerVert)
        Me.GroupBox1.Controls.Add(Me.txtBearerHorizontal)
        Me.GroupBox1.Controls.Add(Me.txtBearerVertical)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtTextSpacing)
        Me.GroupBox1.Controls.Add(Me.cboUPCESystem)
        Me.GroupBox1.Controls.Add(Me.chkUseCheckDigit)
        Me.GroupBox1.Controls.Add(Me.lblTextMargin)
        Me.GroupBox1.Controls.Add(Me.txtTextMargin)
        Me.GroupBox1.Controls.Add(Me.lblLeftMargin)
        Me.GroupBox1.Controls.Add(Me.txtLeftMargin)
        Me.GroupBox1.Controls.Add(Me.lblTopMargin)
        Me.GroupBox1.Controls.Add(Me.txtTopMargin)
        Me.GroupBox1.Controls.Add(Me.lblXDimCM)
        Me.GroupBox1.Controls.Add(Me.txtXCM)
        Me.GroupBox1.Controls.Add(Me.lblBarHeight)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cboSymbology)
        Me.GroupBox1.Controls.Add(Me.txtBarHeight)
        Me.GroupBox1.Controls.Add(Me.ApplyTilde)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtW2NRatio)
        Me.GroupBox1.Controls.Add(Me.UPCESystem)
        Me.GroupBox1.Controls.Add(Me.cboCode128Set)
        Me.GroupBox1.Controls.Add(Me.NDimension)
        Me.GroupBox1.Controls.Add(Me.lblShortBar)
        Me.GroupBox1.Controls.Add(Me.txtShortBar)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(8, 44)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(566, 173)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Barcode Properties"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(56, 144)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(111, 15)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "White Bar Increase"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolTip1.SetToolTip(Me.Label7, resources.GetString("Label7.ToolTip"))
        '
        'txtWhiteBarIncrease
        '
        Me.txtWhiteBarIncrease.Location = New System.Drawing.Point(8, 140)
        Me.txtWhiteBarIncrease.Name = "txtWhiteBarIncrease"
        Me.txtWhiteBarIncrease.Size = New System.Drawing.Size(40, 21)
        Me.txtWhiteBarIncrease.TabIndex = 26
        Me.txtWhiteBarIncrease.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtWhiteBarIncrease, resources.GetString("txtWhiteBarIncrease.ToolTip"))
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(423, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 15)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Bearer Bar Horizontal"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolTip1.SetToolTip(Me.Label6, "Determines the horizontal bearer bar width." & Global.Microsoft.VisualBasic.ChrW(13) & "The value i" & _
                "s a multiple of the X Dimension. Default = 0.")
        '
        'lblBearerVert
        '
        Me.lblBearerVert.AutoSize = True
        Me.lblBearerVert.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBearerVert.Location = New System.Drawing.Point(423, 25)
        Me.lblBearerVert.Name = "lblBearerVert"
        Me.lblBearerVert.Size = New System.Drawing.Size(108, 15)
        Me.lblBearerVert.TabIndex = 24
        Me.lblBearerVert.Text = "Bearer Bar Vertical"
        Me.lblBearerVert.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolTip1.SetToolTip(Me.lblBearerVert, "Determines the vertical bearer bar width." & Global.Microsoft.VisualBasic.ChrW(13) & "The value is a" & _
                " multiple of the X Dimension.")
        '
        'txtBearerHorizontal
        '
        Me.txtBearerHorizontal.Location = New System.Drawing.Point(383, 51)
        Me.txtBearerHorizontal.Name = "txtBearerHorizontal"
        Me.txtBearerHorizontal.Size = New System.Drawing.Size(32, 21)
        Me.txtBearerHorizontal.TabIndex = 16
        Me.txtBearerHorizontal.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtBearerHorizontal, "Determines the horizontal bearer bar width." & Global.Microsoft.VisualBasic.ChrW(13) & "The value i" & _
                "s a multiple of the X Dimension. Default = 0.")
        '
        'txtBearerVertical
        '
        Me.txtBearerVertical.Location = New System.Drawing.Point(383, 21)
        Me.txtBearerVertical.Name = "txtBearerVertical"
        Me.txtBearerVertical.Size = New System.Drawing.Size(32, 21)
        Me.txtBearerVertical.TabIndex = 15
        Me.txtBearerVertical.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtBearerVertical, "Determines the vertical bearer bar width." & Global.Microsoft.VisualBasic.ChrW(13) & "The value is a" & _
                " multiple of the X Dimension.")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(255, 113)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(115, 15)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Character Grouping"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolTip1.SetToolTip(Me.Label4, "Determines the number of characters between spaces in the text interpretation of " & _
                "the data encoded in the barcode." & Global.Microsoft.VisualBasic.ChrW(13) & "Default =0 (off); supported value" & _
                "s are 3, 4 and 5.")
        '
        'txtTextSpacing
        '
        Me.txtTextSpacing.Location = New System.Drawing.Point(207, 109)
        Me.txtTextSpacing.Name = "txtTextSpacing"
        Me.txtTextSpacing.Size = New System.Drawing.Size(40, 21)
        Me.txtTextSpacing.TabIndex = 13
        Me.txtTextSpacing.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtTextSpacing, "Determines the number of characters between spaces in the text interpretation of " & _
                "the data encoded in the barcode." & Global.Microsoft.VisualBasic.ChrW(13) & "Default =0 (off); supported value" & _
                "s are 3, 4 and 5.")
        '
        'cboUPCESystem
        '
        Me.cboUPCESystem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUPCESystem.Location = New System.Drawing.Point(383, 109)
        Me.cboUPCESystem.Name = "cboUPCESystem"
        Me.cboUPCESystem.Size = New System.Drawing.Size(56, 23)
        Me.cboUPCESystem.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.cboUPCESystem, "The encoding system to be used for UPC-E, valid values are 0 and 1.")
        '
        'chkUseCheckDigit
        '
        Me.chkUseCheckDigit.Checked = True
        Me.chkUseCheckDigit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseCheckDigit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseCheckDigit.Location = New System.Drawing.Point(383, 141)
        Me.chkUseCheckDigit.Name = "chkUseCheckDigit"
        Me.chkUseCheckDigit.Size = New System.Drawing.Size(112, 24)
        Me.chkUseCheckDigit.TabIndex = 19
        Me.chkUseCheckDigit.Text = "Use Check Digit"
        Me.chkUseCheckDigit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkUseCheckDigit, "Automatically adds the check digit to the barcode." & Global.Microsoft.VisualBasic.ChrW(13) & "The ch" & _
                "eck digit is required for all symbologies except Code 39, Interleaved 2 of 5, In" & _
                "dustrial 2 of 5 and Codabar. ")
        '
        'lblTextMargin
        '
        Me.lblTextMargin.AutoSize = True
        Me.lblTextMargin.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTextMargin.Location = New System.Drawing.Point(255, 55)
        Me.lblTextMargin.Name = "lblTextMargin"
        Me.lblTextMargin.Size = New System.Drawing.Size(92, 15)
        Me.lblTextMargin.TabIndex = 11
        Me.lblTextMargin.Text = "Text Margin (in.)"
        Me.lblTextMargin.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolTip1.SetToolTip(Me.lblTextMargin, "The distance between the barcode and the human readable text.")
        '
        'txtTextMargin
        '
        Me.txtTextMargin.Location = New System.Drawing.Point(207, 51)
        Me.txtTextMargin.MaxLength = 5
        Me.txtTextMargin.Name = "txtTextMargin"
        Me.txtTextMargin.Size = New System.Drawing.Size(40, 21)
        Me.txtTextMargin.TabIndex = 10
        Me.txtTextMargin.Text = "0.050"
        Me.ToolTip1.SetToolTip(Me.txtTextMargin, "The distance between the barcode and the text.")
        '
        'lblLeftMargin
        '
        Me.lblLeftMargin.AutoSize = True
        Me.lblLeftMargin.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLeftMargin.Location = New System.Drawing.Point(255, 25)
        Me.lblLeftMargin.Name = "lblLeftMargin"
        Me.lblLeftMargin.Size = New System.Drawing.Size(91, 15)
        Me.lblLeftMargin.TabIndex = 9
        Me.lblLeftMargin.Text = "Left Margin (in.)"
        Me.lblLeftMargin.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolTip1.SetToolTip(Me.lblLeftMargin, "Adjusts the space to the left and right of the barcode;" & Global.Microsoft.VisualBasic.ChrW(13) & "als" & _
                "o known as the quiet zone.")
        '
        'txtLeftMargin
        '
        Me.txtLeftMargin.Location = New System.Drawing.Point(207, 21)
        Me.txtLeftMargin.MaxLength = 5
        Me.txtLeftMargin.Name = "txtLeftMargin"
        Me.txtLeftMargin.Size = New System.Drawing.Size(40, 21)
        Me.txtLeftMargin.TabIndex = 8
        Me.txtLeftMargin.Text = "0.200"
        Me.ToolTip1.SetToolTip(Me.txtLeftMargin, "Adjusts the space to the left and right of the barcode;" & Global.Microsoft.VisualBasic.ChrW(13) & "als" & _
                "o known as the quiet zone.")
        '
        'lblTopMargin
        '
        Me.lblTopMargin.AutoSize = True
        Me.lblTopMargin.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopMargin.Location = New System.Drawing.Point(255, 84)
        Me.lblTopMargin.Name = "lblTopMargin"
        Me.lblTopMargin.Size = New System.Drawing.Size(91, 15)
        Me.lblTopMargin.TabIndex = 13
        Me.lblTopMargin.Text = "Top Margin (in.)"
        Me.lblTopMargin.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolTip1.SetToolTip(Me.lblTopMargin, "Adjusts the white space above and below the barcode.")
        '
        'txtTopMargin
        '
        Me.txtTopMargin.Location = New System.Drawing.Point(207, 80)
        Me.txtTopMargin.MaxLength = 5
        Me.txtTopMargin.Name = "txtTopMargin"
        Me.txtTopMargin.Size = New System.Drawing.Size(40, 21)
        Me.txtTopMargin.TabIndex = 12
        Me.txtTopMargin.Text = "0.200"
        Me.ToolTip1.SetToolTip(Me.txtTopMargin, "Adjusts the white space above and below the barcode.")
        '
        'lblXDimCM
        '
        Me.lblXDimCM.AutoSize = True
        Me.lblXDimCM.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXDimCM.Location = New System.Drawing.Point(56, 94)
        Me.lblXDimCM.Name = "lblXDimCM"
        Me.lblXDimCM.Size = New System.Drawing.Size(102, 15)
        Me.lblXDimCM.TabIndex = 5
        Me.lblXDimCM.Text = "X Dimension (in.)"
        Me.lblXDimCM.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolTip1.SetToolTip(Me.lblXDimCM, "The width of the narrow bars that make up the bar code." & Global.Microsoft.VisualBasic.ChrW(13) & "The d" & _
                "efault is 0.03 CM or 12 mils.")
        '
        'txtXCM
        '
        Me.txtXCM.Location = New System.Drawing.Point(8, 90)
        Me.txtXCM.MaxLength = 5
        Me.txtXCM.Name = "txtXCM"
        Me.txtXCM.Size = New System.Drawing.Size(40, 21)
        Me.txtXCM.TabIndex = 4
        Me.txtXCM.Text = ".03"
        Me.ToolTip1.SetToolTip(Me.txtXCM, "The width of the narrow bars that make up the bar code." & Global.Microsoft.VisualBasic.ChrW(13) & "The d" & _
                "efault is 0.03 CM or 12 mils.")
        '
        'lblBarHeight
        '
        Me.lblBarHeight.AutoSize = True
        Me.lblBarHeight.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBarHeight.Location = New System.Drawing.Point(56, 70)
        Me.lblBarHeight.Name = "lblBarHeight"
        Me.lblBarHeight.Size = New System.Drawing.Size(89, 15)
        Me.lblBarHeight.TabIndex = 3
        Me.lblBarHeight.Text = "Bar Height (in.)"
        Me.lblBarHeight.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolTip1.SetToolTip(Me.lblBarHeight, "The height of the bars in the barcode.")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Symbology"
        Me.ToolTip1.SetToolTip(Me.Label5, "This is the type of barcode to be used.")
        '
        'cboSymbology
        '
        Me.cboSymbology.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSymbology.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSymbology.Location = New System.Drawing.Point(8, 39)
        Me.cboSymbology.Name = "cboSymbology"
        Me.cboSymbology.Size = New System.Drawing.Size(184, 23)
        Me.cboSymbology.Sorted = True
        Me.cboSymbology.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cboSymbology, "This is the type of barcode to be used.")
        '
        'txtBarHeight
        '
        Me.txtBarHeight.Location = New System.Drawing.Point(8, 66)
        Me.txtBarHeight.MaxLength = 5
        Me.txtBarHeight.Name = "txtBarHeight"
        Me.txtBarHeight.Size = New System.Drawing.Size(40, 21)
        Me.txtBarHeight.TabIndex = 2
        Me.txtBarHeight.Text = "1.00"
        Me.ToolTip1.SetToolTip(Me.txtBarHeight, "The height of the bars in the barcode.")
        '
        'ApplyTilde
        '
        Me.ApplyTilde.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyTilde.Location = New System.Drawing.Point(207, 140)
        Me.ApplyTilde.Name = "ApplyTilde"
        Me.ApplyTilde.Size = New System.Drawing.Size(85, 25)
        Me.ApplyTilde.TabIndex = 14
        Me.ApplyTilde.Text = "Apply Tilde"
        Me.ApplyTilde.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.ApplyTilde, "If enabled, performs special processing routines after the tilde character is enc" & _
                "ountered as described in the help file.")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(447, 84)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 15)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Code 128 Set"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolTip1.SetToolTip(Me.Label10, "The set of characters to be used in code128. The recommended setting and the defa" & _
                "ult is AUTO.")
        '
        'txtW2NRatio
        '
        Me.txtW2NRatio.Location = New System.Drawing.Point(8, 115)
        Me.txtW2NRatio.Name = "txtW2NRatio"
        Me.txtW2NRatio.Size = New System.Drawing.Size(40, 21)
        Me.txtW2NRatio.TabIndex = 6
        Me.txtW2NRatio.Text = "2"
        Me.ToolTip1.SetToolTip(Me.txtW2NRatio, "This is the narrow to wide ratio of symbologies that only contain narrow and wide" & _
                " bars such as Code 39, Interleaved 2 of 5 and MSI. Common values are 2, 2.5, 2.7" & _
                "5 and 3. ")
        '
        'UPCESystem
        '
        Me.UPCESystem.AutoSize = True
        Me.UPCESystem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UPCESystem.Location = New System.Drawing.Point(447, 113)
        Me.UPCESystem.Name = "UPCESystem"
        Me.UPCESystem.Size = New System.Drawing.Size(85, 15)
        Me.UPCESystem.TabIndex = 18
        Me.UPCESystem.Text = "UPCE System"
        Me.UPCESystem.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolTip1.SetToolTip(Me.UPCESystem, "The encoding system to be used for UPC-E, valid values are 0 and 1.")
        '
        'cboCode128Set
        '
        Me.cboCode128Set.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCode128Set.Location = New System.Drawing.Point(383, 78)
        Me.cboCode128Set.Name = "cboCode128Set"
        Me.cboCode128Set.Size = New System.Drawing.Size(56, 23)
        Me.cboCode128Set.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.cboCode128Set, "The set of characters to be used in code128. The recommended setting and the defa" & _
                "ult is AUTO.")
        '
        'NDimension
        '
        Me.NDimension.AutoSize = True
        Me.NDimension.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NDimension.Location = New System.Drawing.Point(56, 119)
        Me.NDimension.Name = "NDimension"
        Me.NDimension.Size = New System.Drawing.Size(123, 15)
        Me.NDimension.TabIndex = 7
        Me.NDimension.Text = "Narrow to Wide Ratio"
        Me.NDimension.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolTip1.SetToolTip(Me.NDimension, "This is the narrow to wide ratio of symbologies that only contain narrow and wide" & _
                " bars such as Code 39, Interleaved 2 of 5 and MSI." & Global.Microsoft.VisualBasic.ChrW(13) & "Common v" & _
                "alues are 2, 2.5, 2.75 and 3. ")
        '
        'lblShortBar
        '
        Me.lblShortBar.Location = New System.Drawing.Point(255, 146)
        Me.lblShortBar.Name = "lblShortBar"
        Me.lblShortBar.Size = New System.Drawing.Size(238, 15)
        Me.lblShortBar.TabIndex = 31
        Me.lblShortBar.Text = "USPS ShortBar (in.) [0.039 - 0.057]"
        '
        'txtShortBar
        '
        Me.txtShortBar.Location = New System.Drawing.Point(207, 143)
        Me.txtShortBar.Name = "txtShortBar"
        Me.txtShortBar.Size = New System.Drawing.Size(40, 21)
        Me.txtShortBar.TabIndex = 29
        '
        'tabImageProps
        '
        Me.tabImageProps.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.tabImageProps.Controls.Add(Me.GroupBox2)
        Me.tabImageProps.Location = New System.Drawing.Point(4, 22)
        Me.tabImageProps.Name = "tabImageProps"
        Me.tabImageProps.Size = New System.Drawing.Size(584, 230)
        Me.tabImageProps.TabIndex = 2
        Me.tabImageProps.Text = "Image Properties"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtImageDPI)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.cboRotation)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.optBitmap)
        Me.GroupBox2.Controls.Add(Me.optIndMF)
        Me.GroupBox2.Location = New System.Drawing.Point(184, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(224, 184)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Image Properties"
        Me.ToolTip1.SetToolTip(Me.GroupBox2, "When creating images that will be pasted into other applications, it is recommend" & _
                "ed the Resolution Independent Metafile be used.")
        '
        'txtImageDPI
        '
        Me.txtImageDPI.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImageDPI.Location = New System.Drawing.Point(8, 32)
        Me.txtImageDPI.Name = "txtImageDPI"
        Me.txtImageDPI.Size = New System.Drawing.Size(56, 21)
        Me.txtImageDPI.TabIndex = 0
        Me.txtImageDPI.Text = "300"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(120, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Image DPI"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Label3, "Determines the DPI of the image file created. This setting is also the source tha" & _
                "t is used to determine the resolution the image is drawn to, which creates a mor" & _
                "e accurate barcode.")
        '
        'cboRotation
        '
        Me.cboRotation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRotation.ItemHeight = 15
        Me.cboRotation.Location = New System.Drawing.Point(8, 64)
        Me.cboRotation.MaxDropDownItems = 4
        Me.cboRotation.Name = "cboRotation"
        Me.cboRotation.Size = New System.Drawing.Size(104, 23)
        Me.cboRotation.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(8, 104)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(156, 16)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Clipboard Image Type"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label13, "This is the image type that is copied to the clipboard.")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(120, 70)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(67, 15)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Orientation"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'optBitmap
        '
        Me.optBitmap.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.optBitmap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBitmap.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optBitmap.Location = New System.Drawing.Point(8, 152)
        Me.optBitmap.Name = "optBitmap"
        Me.optBitmap.Size = New System.Drawing.Size(208, 24)
        Me.optBitmap.TabIndex = 4
        Me.optBitmap.Text = "Bitmap"
        Me.ToolTip1.SetToolTip(Me.optBitmap, "Uses a bitmap image for pasting into other applications. It is recommended the Re" & _
                "solution Independent Metafile be used instead if possible.")
        Me.optBitmap.UseVisualStyleBackColor = False
        '
        'optIndMF
        '
        Me.optIndMF.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.optIndMF.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optIndMF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optIndMF.Location = New System.Drawing.Point(8, 128)
        Me.optIndMF.Name = "optIndMF"
        Me.optIndMF.Size = New System.Drawing.Size(208, 24)
        Me.optIndMF.TabIndex = 2
        Me.optIndMF.Text = "Resolution Independent Metafile"
        Me.ToolTip1.SetToolTip(Me.optIndMF, "When creating images that will be pasted into other applications, it is recommend" & _
                "ed the Resolution Independent Metafile be used.")
        Me.optIndMF.UseVisualStyleBackColor = False
        '
        'tabTextProps
        '
        Me.tabTextProps.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.tabTextProps.Controls.Add(Me.lblBackgroundColor)
        Me.tabTextProps.Controls.Add(Me.btnSetBackgroundColor)
        Me.tabTextProps.Controls.Add(Me.Label23)
        Me.tabTextProps.Controls.Add(Me.lblBarColor)
        Me.tabTextProps.Controls.Add(Me.btnSetBarColor)
        Me.tabTextProps.Controls.Add(Me.Label14)
        Me.tabTextProps.Controls.Add(Me.lblHRTextFont)
        Me.tabTextProps.Controls.Add(Me.lblHRTextColor)
        Me.tabTextProps.Controls.Add(Me.btnSetHRTextFont)
        Me.tabTextProps.Controls.Add(Me.btnSetHRText)
        Me.tabTextProps.Controls.Add(Me.Label24)
        Me.tabTextProps.Controls.Add(Me.Label25)
        Me.tabTextProps.Controls.Add(Me.chkTextAbove)
        Me.tabTextProps.Controls.Add(Me.chkShowCheckDigit)
        Me.tabTextProps.Controls.Add(Me.chkShowText)
        Me.tabTextProps.Location = New System.Drawing.Point(4, 22)
        Me.tabTextProps.Name = "tabTextProps"
        Me.tabTextProps.Size = New System.Drawing.Size(584, 230)
        Me.tabTextProps.TabIndex = 1
        Me.tabTextProps.Text = "Text & Color Properties"
        '
        'lblBackgroundColor
        '
        Me.lblBackgroundColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblBackgroundColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBackgroundColor.Location = New System.Drawing.Point(440, 40)
        Me.lblBackgroundColor.Name = "lblBackgroundColor"
        Me.lblBackgroundColor.Size = New System.Drawing.Size(25, 13)
        Me.lblBackgroundColor.TabIndex = 13
        Me.lblBackgroundColor.Text = "Label24"
        '
        'btnSetBackgroundColor
        '
        Me.btnSetBackgroundColor.Location = New System.Drawing.Point(480, 28)
        Me.btnSetBackgroundColor.Name = "btnSetBackgroundColor"
        Me.btnSetBackgroundColor.Size = New System.Drawing.Size(32, 25)
        Me.btnSetBackgroundColor.TabIndex = 14
        Me.btnSetBackgroundColor.Text = "Set"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Label23.Location = New System.Drawing.Point(328, 36)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(106, 15)
        Me.Label23.TabIndex = 12
        Me.Label23.Text = "Background Color"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblBarColor
        '
        Me.lblBarColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblBarColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBarColor.Location = New System.Drawing.Point(440, 80)
        Me.lblBarColor.Name = "lblBarColor"
        Me.lblBarColor.Size = New System.Drawing.Size(25, 13)
        Me.lblBarColor.TabIndex = 10
        Me.lblBarColor.Text = "Label24"
        '
        'btnSetBarColor
        '
        Me.btnSetBarColor.Location = New System.Drawing.Point(480, 68)
        Me.btnSetBarColor.Name = "btnSetBarColor"
        Me.btnSetBarColor.Size = New System.Drawing.Size(32, 25)
        Me.btnSetBarColor.TabIndex = 11
        Me.btnSetBarColor.Text = "Set"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Label14.Location = New System.Drawing.Point(352, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(79, 15)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Color of Bars"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblHRTextFont
        '
        Me.lblHRTextFont.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.lblHRTextFont.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHRTextFont.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblHRTextFont.Location = New System.Drawing.Point(168, 168)
        Me.lblHRTextFont.Name = "lblHRTextFont"
        Me.lblHRTextFont.Size = New System.Drawing.Size(144, 48)
        Me.lblHRTextFont.TabIndex = 5
        Me.lblHRTextFont.Text = "Arial, 9"
        '
        'lblHRTextColor
        '
        Me.lblHRTextColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblHRTextColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHRTextColor.Location = New System.Drawing.Point(440, 120)
        Me.lblHRTextColor.Name = "lblHRTextColor"
        Me.lblHRTextColor.Size = New System.Drawing.Size(25, 13)
        Me.lblHRTextColor.TabIndex = 7
        Me.lblHRTextColor.Text = "Label24"
        '
        'btnSetHRTextFont
        '
        Me.btnSetHRTextFont.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.btnSetHRTextFont.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetHRTextFont.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSetHRTextFont.Location = New System.Drawing.Point(120, 164)
        Me.btnSetHRTextFont.Name = "btnSetHRTextFont"
        Me.btnSetHRTextFont.Size = New System.Drawing.Size(32, 25)
        Me.btnSetHRTextFont.TabIndex = 4
        Me.btnSetHRTextFont.Text = "Set"
        Me.btnSetHRTextFont.UseVisualStyleBackColor = False
        '
        'btnSetHRText
        '
        Me.btnSetHRText.Location = New System.Drawing.Point(480, 108)
        Me.btnSetHRText.Name = "btnSetHRText"
        Me.btnSetHRText.Size = New System.Drawing.Size(32, 25)
        Me.btnSetHRText.TabIndex = 8
        Me.btnSetHRText.Text = "Set"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(56, 172)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(57, 17)
        Me.Label24.TabIndex = 3
        Me.Label24.Text = "Text Font"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Label25.Location = New System.Drawing.Point(368, 116)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(61, 15)
        Me.Label25.TabIndex = 6
        Me.Label25.Text = "Text Color"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'chkTextAbove
        '
        Me.chkTextAbove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTextAbove.Location = New System.Drawing.Point(56, 72)
        Me.chkTextAbove.Name = "chkTextAbove"
        Me.chkTextAbove.Size = New System.Drawing.Size(170, 24)
        Me.chkTextAbove.TabIndex = 1
        Me.chkTextAbove.Text = "Place Text Above Barcode"
        Me.chkTextAbove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkShowCheckDigit
        '
        Me.chkShowCheckDigit.Checked = True
        Me.chkShowCheckDigit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowCheckDigit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowCheckDigit.Location = New System.Drawing.Point(56, 112)
        Me.chkShowCheckDigit.Name = "chkShowCheckDigit"
        Me.chkShowCheckDigit.Size = New System.Drawing.Size(162, 24)
        Me.chkShowCheckDigit.TabIndex = 2
        Me.chkShowCheckDigit.Text = "Show Check Digit In Text"
        Me.chkShowCheckDigit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkShowCheckDigit, "Automatically adds the check digit that is encoded in the barcode to the human re" & _
                "adable text that is displayed.")
        '
        'chkShowText
        '
        Me.chkShowText.Checked = True
        Me.chkShowText.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowText.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowText.Location = New System.Drawing.Point(56, 32)
        Me.chkShowText.Name = "chkShowText"
        Me.chkShowText.Size = New System.Drawing.Size(181, 24)
        Me.chkShowText.TabIndex = 0
        Me.chkShowText.Text = "Show Human Readable Text"
        Me.chkShowText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabCaptionProps
        '
        Me.tabCaptionProps.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.tabCaptionProps.Controls.Add(Me.GroupBox4)
        Me.tabCaptionProps.Location = New System.Drawing.Point(4, 22)
        Me.tabCaptionProps.Name = "tabCaptionProps"
        Me.tabCaptionProps.Size = New System.Drawing.Size(584, 230)
        Me.tabCaptionProps.TabIndex = 3
        Me.tabCaptionProps.Text = "Caption Properties"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmdSetBottomCaptionFont)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.lblBottomCaptionColor)
        Me.GroupBox4.Controls.Add(Me.lblUpperCaptionColor)
        Me.GroupBox4.Controls.Add(Me.txtUpperCaption)
        Me.GroupBox4.Controls.Add(Me.txtBottomCaption)
        Me.GroupBox4.Controls.Add(Me.cmdCaptionFont)
        Me.GroupBox4.Controls.Add(Me.txtBottomSpace)
        Me.GroupBox4.Controls.Add(Me.txtUpperSpace)
        Me.GroupBox4.Controls.Add(Me.cmdLowerColor)
        Me.GroupBox4.Controls.Add(Me.cmdSetUpperColor)
        Me.GroupBox4.Controls.Add(Me.cboBottomAlignment)
        Me.GroupBox4.Controls.Add(Me.cboUpperAlignment)
        Me.GroupBox4.Controls.Add(Me.lblCaptionFont)
        Me.GroupBox4.Controls.Add(Me.lblLowerCaptionSpace)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.lblUpperCaptionSpace)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(568, 216)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Barcode Captions"
        '
        'cmdSetBottomCaptionFont
        '
        Me.cmdSetBottomCaptionFont.Location = New System.Drawing.Point(488, 184)
        Me.cmdSetBottomCaptionFont.Name = "cmdSetBottomCaptionFont"
        Me.cmdSetBottomCaptionFont.Size = New System.Drawing.Size(32, 24)
        Me.cmdSetBottomCaptionFont.TabIndex = 22
        Me.cmdSetBottomCaptionFont.Text = "Set"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(312, 191)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(114, 15)
        Me.Label27.TabIndex = 21
        Me.Label27.Text = "Lower Caption Font"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblBottomCaptionColor
        '
        Me.lblBottomCaptionColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblBottomCaptionColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBottomCaptionColor.Location = New System.Drawing.Point(488, 127)
        Me.lblBottomCaptionColor.Name = "lblBottomCaptionColor"
        Me.lblBottomCaptionColor.Size = New System.Drawing.Size(25, 16)
        Me.lblBottomCaptionColor.TabIndex = 17
        Me.lblBottomCaptionColor.Text = "Label24"
        '
        'lblUpperCaptionColor
        '
        Me.lblUpperCaptionColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblUpperCaptionColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUpperCaptionColor.Location = New System.Drawing.Point(184, 127)
        Me.lblUpperCaptionColor.Name = "lblUpperCaptionColor"
        Me.lblUpperCaptionColor.Size = New System.Drawing.Size(25, 16)
        Me.lblUpperCaptionColor.TabIndex = 5
        Me.lblUpperCaptionColor.Text = "Label24"
        '
        'txtUpperCaption
        '
        Me.txtUpperCaption.AcceptsReturn = True
        Me.txtUpperCaption.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtUpperCaption.Location = New System.Drawing.Point(8, 40)
        Me.txtUpperCaption.Multiline = True
        Me.txtUpperCaption.Name = "txtUpperCaption"
        Me.txtUpperCaption.Size = New System.Drawing.Size(240, 32)
        Me.txtUpperCaption.TabIndex = 1
        '
        'txtBottomCaption
        '
        Me.txtBottomCaption.Location = New System.Drawing.Point(312, 40)
        Me.txtBottomCaption.Multiline = True
        Me.txtBottomCaption.Name = "txtBottomCaption"
        Me.txtBottomCaption.Size = New System.Drawing.Size(240, 32)
        Me.txtBottomCaption.TabIndex = 13
        '
        'cmdCaptionFont
        '
        Me.cmdCaptionFont.Location = New System.Drawing.Point(184, 184)
        Me.cmdCaptionFont.Name = "cmdCaptionFont"
        Me.cmdCaptionFont.Size = New System.Drawing.Size(32, 24)
        Me.cmdCaptionFont.TabIndex = 10
        Me.cmdCaptionFont.Text = "Set"
        '
        'txtBottomSpace
        '
        Me.txtBottomSpace.Location = New System.Drawing.Point(488, 155)
        Me.txtBottomSpace.Name = "txtBottomSpace"
        Me.txtBottomSpace.Size = New System.Drawing.Size(64, 21)
        Me.txtBottomSpace.TabIndex = 20
        '
        'txtUpperSpace
        '
        Me.txtUpperSpace.Location = New System.Drawing.Point(184, 155)
        Me.txtUpperSpace.Name = "txtUpperSpace"
        Me.txtUpperSpace.Size = New System.Drawing.Size(64, 21)
        Me.txtUpperSpace.TabIndex = 8
        '
        'cmdLowerColor
        '
        Me.cmdLowerColor.Location = New System.Drawing.Point(520, 119)
        Me.cmdLowerColor.Name = "cmdLowerColor"
        Me.cmdLowerColor.Size = New System.Drawing.Size(32, 24)
        Me.cmdLowerColor.TabIndex = 18
        Me.cmdLowerColor.Text = "Set"
        '
        'cmdSetUpperColor
        '
        Me.cmdSetUpperColor.Location = New System.Drawing.Point(216, 119)
        Me.cmdSetUpperColor.Name = "cmdSetUpperColor"
        Me.cmdSetUpperColor.Size = New System.Drawing.Size(32, 24)
        Me.cmdSetUpperColor.TabIndex = 6
        Me.cmdSetUpperColor.Text = "Set"
        '
        'cboBottomAlignment
        '
        Me.cboBottomAlignment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBottomAlignment.Items.AddRange(New Object() {"Left", "Center", "Right"})
        Me.cboBottomAlignment.Location = New System.Drawing.Point(488, 84)
        Me.cboBottomAlignment.Name = "cboBottomAlignment"
        Me.cboBottomAlignment.Size = New System.Drawing.Size(64, 23)
        Me.cboBottomAlignment.TabIndex = 15
        '
        'cboUpperAlignment
        '
        Me.cboUpperAlignment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUpperAlignment.Items.AddRange(New Object() {"Left", "Center", "Right"})
        Me.cboUpperAlignment.Location = New System.Drawing.Point(184, 84)
        Me.cboUpperAlignment.Name = "cboUpperAlignment"
        Me.cboUpperAlignment.Size = New System.Drawing.Size(64, 23)
        Me.cboUpperAlignment.TabIndex = 3
        '
        'lblCaptionFont
        '
        Me.lblCaptionFont.AutoSize = True
        Me.lblCaptionFont.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaptionFont.Location = New System.Drawing.Point(8, 191)
        Me.lblCaptionFont.Name = "lblCaptionFont"
        Me.lblCaptionFont.Size = New System.Drawing.Size(114, 15)
        Me.lblCaptionFont.TabIndex = 9
        Me.lblCaptionFont.Text = "Upper Caption Font"
        Me.lblCaptionFont.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblLowerCaptionSpace
        '
        Me.lblLowerCaptionSpace.AutoSize = True
        Me.lblLowerCaptionSpace.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLowerCaptionSpace.Location = New System.Drawing.Point(312, 159)
        Me.lblLowerCaptionSpace.Name = "lblLowerCaptionSpace"
        Me.lblLowerCaptionSpace.Size = New System.Drawing.Size(149, 15)
        Me.lblLowerCaptionSpace.TabIndex = 19
        Me.lblLowerCaptionSpace.Text = "Lower Caption Space (in.)"
        Me.lblLowerCaptionSpace.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(312, 126)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(120, 15)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "Lower Caption Color"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(312, 90)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(144, 15)
        Me.Label21.TabIndex = 14
        Me.Label21.Text = "Lower Caption Alignment"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(312, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(92, 15)
        Me.Label22.TabIndex = 12
        Me.Label22.Text = "Bottom Caption"
        '
        'lblUpperCaptionSpace
        '
        Me.lblUpperCaptionSpace.AutoSize = True
        Me.lblUpperCaptionSpace.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpperCaptionSpace.Location = New System.Drawing.Point(8, 159)
        Me.lblUpperCaptionSpace.Name = "lblUpperCaptionSpace"
        Me.lblUpperCaptionSpace.Size = New System.Drawing.Size(149, 15)
        Me.lblUpperCaptionSpace.TabIndex = 7
        Me.lblUpperCaptionSpace.Text = "Upper Caption Space (in.)"
        Me.lblUpperCaptionSpace.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(8, 126)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 15)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "Upper Caption Color"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(8, 90)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(144, 15)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Upper Caption Alignment"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(8, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(87, 15)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Upper Caption"
        '
        'PicBox
        '
        Me.PicBox.Location = New System.Drawing.Point(17, 310)
        Me.PicBox.Name = "PicBox"
        Me.PicBox.Size = New System.Drawing.Size(160, 72)
        Me.PicBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicBox.TabIndex = 20
        Me.PicBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicBox, "Image Preview   (may not reflect actual size and dimensions)")
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.MenuItem2, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSaveImage, Me.mnuPrintImage, Me.mnuSaveXMLFile, Me.mnuLoadXMLValues, Me.mnuCreateMultipleBarcodes, Me.MenuItem4, Me.mnuExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuSaveImage
        '
        Me.mnuSaveImage.Index = 0
        Me.mnuSaveImage.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.mnuSaveImage.Text = "&Save Image File"
        '
        'mnuPrintImage
        '
        Me.mnuPrintImage.Index = 1
        Me.mnuPrintImage.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.mnuPrintImage.Text = "&Print Image File"
        '
        'mnuSaveXMLFile
        '
        Me.mnuSaveXMLFile.Index = 2
        Me.mnuSaveXMLFile.Text = "S&ave Generator Values"
        '
        'mnuLoadXMLValues
        '
        Me.mnuLoadXMLValues.Index = 3
        Me.mnuLoadXMLValues.Text = "&Load Generator Values"
        '
        'mnuCreateMultipleBarcodes
        '
        Me.mnuCreateMultipleBarcodes.Index = 4
        Me.mnuCreateMultipleBarcodes.Text = "&Create Multiple Barcodes"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 5
        Me.MenuItem4.Text = "-"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 6
        Me.mnuExit.Shortcut = System.Windows.Forms.Shortcut.CtrlQ
        Me.mnuExit.Text = "E&xit"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSetToInches, Me.mnuSetToMetric, Me.mnuCopy})
        Me.MenuItem2.Text = "&Edit"
        '
        'mnuSetToInches
        '
        Me.mnuSetToInches.Index = 0
        Me.mnuSetToInches.Text = "Set Unit of Measure to Inches"
        '
        'mnuSetToMetric
        '
        Me.mnuSetToMetric.Checked = True
        Me.mnuSetToMetric.Index = 1
        Me.mnuSetToMetric.Text = "Set Unit of Measure to Metric"
        '
        'mnuCopy
        '
        Me.mnuCopy.Index = 2
        Me.mnuCopy.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.mnuCopy.Text = "&Copy Image To Clipboard"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 2
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpFile, Me.MenuItem5, Me.mnuAbout})
        Me.mnuHelp.Text = "Help"
        '
        'mnuHelpFile
        '
        Me.mnuHelpFile.Index = 0
        Me.mnuHelpFile.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.mnuHelpFile.Text = "&Open Help File"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.Text = "-"
        '
        'mnuAbout
        '
        Me.mnuAbout.Index = 2
        Me.mnuAbout.Text = "&About"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(608, 513)
        Me.Controls.Add(Me.PicBox)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.DemoText)
        Me.Controls.Add(Me.Barcode)
        Me.Controls.Add(Me.DemoLinkLabel)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.btnPrintImage)
        Me.Controls.Add(Me.btnCopy2Clip)
        Me.Controls.Add(Me.btnGenerateImageFile)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.Text = "IDAutomation.com Linear Barcode Image Generator 2020"
        Me.TabControl1.ResumeLayout(False)
        Me.tabBarcodeProps.ResumeLayout(False)
        Me.tabBarcodeProps.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tabImageProps.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tabTextProps.ResumeLayout(False)
        Me.tabTextProps.PerformLayout()
        Me.tabCaptionProps.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PicBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnGenerateImageFile As System.Windows.Forms.Button
    Friend WithEvents DemoText As System.Windows.Forms.TextBox
    Friend WithEvents DemoLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabBarcodeProps As System.Windows.Forms.TabPage
    Friend WithEvents tabTextProps As System.Windows.Forms.TabPage
    Friend WithEvents tabImageProps As System.Windows.Forms.TabPage
    Friend WithEvents tabCaptionProps As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboSymbology As System.Windows.Forms.ComboBox
    Friend WithEvents ApplyTilde As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents UPCESystem As System.Windows.Forms.Label
    Friend WithEvents cboCode128Set As System.Windows.Forms.ComboBox
    Friend WithEvents NDimension As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblBottomCaptionColor As System.Windows.Forms.Label
    Friend WithEvents lblUpperCaptionColor As System.Windows.Forms.Label
    Friend WithEvents txtUpperCaption As System.Windows.Forms.TextBox
    Friend WithEvents txtBottomCaption As System.Windows.Forms.TextBox
    Friend WithEvents cmdCaptionFont As System.Windows.Forms.Button
    Friend WithEvents txtBottomSpace As System.Windows.Forms.TextBox
    Friend WithEvents txtUpperSpace As System.Windows.Forms.TextBox
    Friend WithEvents cmdSetUpperColor As System.Windows.Forms.Button
    Friend WithEvents cboBottomAlignment As System.Windows.Forms.ComboBox
    Friend WithEvents cboUpperAlignment As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkTextAbove As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowCheckDigit As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowText As System.Windows.Forms.CheckBox
    Friend WithEvents lblCaptionFont As System.Windows.Forms.Label
    Friend WithEvents chkUseCheckDigit As System.Windows.Forms.CheckBox
    Friend WithEvents lblHRTextColor As System.Windows.Forms.Label
    Friend WithEvents btnSetHRText As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblBarColor As System.Windows.Forms.Label
    Friend WithEvents btnSetBarColor As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblBackgroundColor As System.Windows.Forms.Label
    Friend WithEvents btnSetBackgroundColor As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cboUPCESystem As System.Windows.Forms.ComboBox
    Friend WithEvents optBitmap As System.Windows.Forms.RadioButton
    Friend WithEvents optIndMF As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtImageDPI As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmdSetBottomCaptionFont As System.Windows.Forms.Button
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents lblBarHeight As System.Windows.Forms.Label
    Friend WithEvents lblXDimCM As System.Windows.Forms.Label
    Friend WithEvents lblTextMargin As System.Windows.Forms.Label
    Friend WithEvents lblLeftMargin As System.Windows.Forms.Label
    Friend WithEvents lblTopMargin As System.Windows.Forms.Label
    Friend WithEvents lblLowerCaptionSpace As System.Windows.Forms.Label
    Friend WithEvents lblUpperCaptionSpace As System.Windows.Forms.Label
    Friend WithEvents mnuPrintImage As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblBearerVert As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblShortBar As System.Windows.Forms.Label
    Friend WithEvents lblHRTextFont As System.Windows.Forms.Label
    Friend WithEvents btnSetHRTextFont As System.Windows.Forms.Button
    Friend WithEvents mnuSaveXMLFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCreateMultipleBarcodes As System.Windows.Forms.MenuItem
    Friend WithEvents btnPrintImage As System.Windows.Forms.Button
    Friend WithEvents btnCopy2Clip As System.Windows.Forms.Button
    Friend WithEvents mnuCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveImage As System.Windows.Forms.MenuItem
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents mnuSetToMetric As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSetToInches As System.Windows.Forms.MenuItem
    Friend WithEvents txtTextMargin As System.Windows.Forms.TextBox
    Friend WithEvents txtLeftMargin As System.Windows.Forms.TextBox
    Friend WithEvents txtTopMargin As System.Windows.Forms.TextBox
    Friend WithEvents txtDataToEncode As System.Windows.Forms.TextBox
    Friend WithEvents txtXCM As System.Windows.Forms.TextBox
    Friend WithEvents mnuLoadXMLValues As System.Windows.Forms.MenuItem
    Friend WithEvents txtTextSpacing As System.Windows.Forms.TextBox
    Friend WithEvents txtBarHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtW2NRatio As System.Windows.Forms.TextBox
    Friend WithEvents txtWhiteBarIncrease As System.Windows.Forms.TextBox
    Friend WithEvents txtBearerHorizontal As System.Windows.Forms.TextBox
    Friend WithEvents txtBearerVertical As System.Windows.Forms.TextBox
    Friend WithEvents txtShortBar As System.Windows.Forms.TextBox
    Friend WithEvents cboRotation As System.Windows.Forms.ComboBox
    Friend WithEvents Barcode As IDAutomation.Windows.Forms.LinearBarCode.Barcode
    Friend WithEvents PicBox As System.Windows.Forms.PictureBox
    Friend WithEvents cmdLowerColor As System.Windows.Forms.Button
    Friend WithEvents mnuHelpFile As System.Windows.Forms.MenuItem

End Class
