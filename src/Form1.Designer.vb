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

	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Friend WithEvents btnGenerateImagefile As System.Windows.Forms.Button
	Friend WithEvents btnCopy2Clip As System.Windows.Forms.Button
	Friend WithEvents btnPrintImage As System.Windows.Forms.Button
	Friend WithEvents btnHelp As System.Windows.Forms.Button
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents tabBarcodeProps As System.Windows.Forms.TabPage
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents ApplyTilde As System.Windows.Forms.CheckBox
	Friend WithEvents tabCaptionProps As System.Windows.Forms.TabPage
	Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
	Friend WithEvents lblBottomCaptionColor As System.Windows.Forms.Label
	Friend WithEvents lblUpperCaptionColor As System.Windows.Forms.Label
	Friend WithEvents txtUpperCaption As System.Windows.Forms.TextBox
	Friend WithEvents txtBottomCaption As System.Windows.Forms.TextBox
	Friend WithEvents cmdCaptionFont As System.Windows.Forms.Button
	Friend WithEvents txtBottomSpace As System.Windows.Forms.TextBox
	Friend WithEvents txtUpperSpace As System.Windows.Forms.TextBox
	Friend WithEvents cmdLowerColor As System.Windows.Forms.Button
	Friend WithEvents cmdSetUpperColor As System.Windows.Forms.Button
	Friend WithEvents cboBottomAlignment As System.Windows.Forms.ComboBox
	Friend WithEvents cboUpperAlignment As System.Windows.Forms.ComboBox
	Friend WithEvents lblCaptionFont As System.Windows.Forms.Label
	Friend WithEvents Label20 As System.Windows.Forms.Label
	Friend WithEvents Label21 As System.Windows.Forms.Label
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents cboEncodingMode As System.Windows.Forms.ComboBox
	Friend WithEvents lblEncodingMode As System.Windows.Forms.Label
	Friend WithEvents txtDataToEncode As System.Windows.Forms.TextBox
	Friend WithEvents DemoText As System.Windows.Forms.TextBox
	Friend WithEvents DemoLinkLabel As System.Windows.Forms.LinkLabel
	Friend WithEvents tabImageProps As System.Windows.Forms.TabPage
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents optBitmap As System.Windows.Forms.RadioButton
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents optIndMF As System.Windows.Forms.RadioButton
	Friend WithEvents cboRotation As System.Windows.Forms.ComboBox
	Friend WithEvents txtImageDPI As System.Windows.Forms.TextBox
	Friend WithEvents txtLeftMargin As System.Windows.Forms.TextBox
	Friend WithEvents txtTopMargin As System.Windows.Forms.TextBox
	Friend WithEvents txtXCM As System.Windows.Forms.TextBox
	Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
	Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents lblBackgroundColor As System.Windows.Forms.Label
	Friend WithEvents btnSetBackgroundColor As System.Windows.Forms.Button
	Friend WithEvents lblBarColor As System.Windows.Forms.Label
	Friend WithEvents btnSetBarColor As System.Windows.Forms.Button
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
	Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSaveImage As System.Windows.Forms.MenuItem
	Friend WithEvents mnuPrintImage As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
	Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSetToInches As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSetToMetric As System.Windows.Forms.MenuItem
	Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCopy As System.Windows.Forms.MenuItem
	Friend WithEvents lblXDim As System.Windows.Forms.Label
	Friend WithEvents lblVersion As System.Windows.Forms.Label
	Friend WithEvents cboVersions As System.Windows.Forms.ComboBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents cboErrorCorrectionLevel As System.Windows.Forms.ComboBox
	Friend WithEvents Timer1 As System.Timers.Timer
	Friend WithEvents mnuSaveXMLFile As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCreateMultipleBarcodes As System.Windows.Forms.MenuItem
	Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
	Friend WithEvents tabVCARDProps As System.Windows.Forms.TabPage
	Friend WithEvents tabCommonEncProps As System.Windows.Forms.TabPage
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents tbWebsite As System.Windows.Forms.TextBox
	Friend WithEvents tbEmail As System.Windows.Forms.TextBox
	Friend WithEvents tbWorkNumber As System.Windows.Forms.TextBox
	Friend WithEvents tbAddress As System.Windows.Forms.TextBox
	Friend WithEvents tbState As System.Windows.Forms.TextBox
	Friend WithEvents tbCity As System.Windows.Forms.TextBox
	Friend WithEvents tbZip As System.Windows.Forms.TextBox
	Friend WithEvents tbPosition As System.Windows.Forms.TextBox
	Friend WithEvents tbLastName As System.Windows.Forms.TextBox
	Friend WithEvents tbCompany As System.Windows.Forms.TextBox
	Friend WithEvents tbFirstName As System.Windows.Forms.TextBox
	Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
	Friend WithEvents tbTextCm As System.Windows.Forms.TextBox
	Friend WithEvents tbEmailCm As System.Windows.Forms.TextBox
	Friend WithEvents tbWorkNumberCm As System.Windows.Forms.TextBox
	Friend WithEvents tbWebsiteCm As System.Windows.Forms.TextBox
	Friend WithEvents Label39 As System.Windows.Forms.Label
	Friend WithEvents lblTextCm As System.Windows.Forms.Label
	Friend WithEvents lblEmailCm As System.Windows.Forms.Label
	Friend WithEvents lblWorkNumberCm As System.Windows.Forms.Label
	Friend WithEvents lblURLCm As System.Windows.Forms.Label
	Friend WithEvents lblPosition As System.Windows.Forms.Label
	Friend WithEvents lblLastName As System.Windows.Forms.Label
	Friend WithEvents lblFirstName As System.Windows.Forms.Label
	Friend WithEvents lblCompany As System.Windows.Forms.Label
	Friend WithEvents lblWorkNumber As System.Windows.Forms.Label
	Friend WithEvents lblWebsite As System.Windows.Forms.Label
	Friend WithEvents lblEmail As System.Windows.Forms.Label
	Friend WithEvents lblZip As System.Windows.Forms.Label
	Friend WithEvents lblAddress As System.Windows.Forms.Label
	Friend WithEvents lblState As System.Windows.Forms.Label
	Friend WithEvents lblCity As System.Windows.Forms.Label
	Friend WithEvents mnuOnlineTutorial As System.Windows.Forms.MenuItem
	Friend WithEvents PicBox As System.Windows.Forms.PictureBox
	Friend WithEvents Barcode As IDAutomation.Windows.Forms.QRCodeBarcode.QRCodeBarcode
	Friend WithEvents mnuHelpFile As System.Windows.Forms.MenuItem
	Friend WithEvents mnuLoadXMLValues As System.Windows.Forms.MenuItem
	Friend WithEvents cmdSetBottomCaptionFont As System.Windows.Forms.Button
	Friend WithEvents lblLowerCaptionSpace As System.Windows.Forms.Label
	Friend WithEvents lblUpperCaptionSpace As System.Windows.Forms.Label

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
		Me.btnPrintImage = New System.Windows.Forms.Button()
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
		Me.btnGenerateImagefile = New System.Windows.Forms.Button()
		Me.btnCopy2Clip = New System.Windows.Forms.Button()
		Me.btnHelp = New System.Windows.Forms.Button()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.TabControl1 = New System.Windows.Forms.TabControl()
		Me.tabBarcodeProps = New System.Windows.Forms.TabPage()
		Me.txtDataToEncode = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.cboErrorCorrectionLevel = New System.Windows.Forms.ComboBox()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.cboEncodingMode = New System.Windows.Forms.ComboBox()
		Me.lblEncodingMode = New System.Windows.Forms.Label()
		Me.lblVersion = New System.Windows.Forms.Label()
		Me.cboVersions = New System.Windows.Forms.ComboBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.txtLeftMargin = New System.Windows.Forms.TextBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.txtTopMargin = New System.Windows.Forms.TextBox()
		Me.lblXDim = New System.Windows.Forms.Label()
		Me.txtXCM = New System.Windows.Forms.TextBox()
		Me.ApplyTilde = New System.Windows.Forms.CheckBox()
		Me.tabVCARDProps = New System.Windows.Forms.TabPage()
		Me.GroupBox7 = New System.Windows.Forms.GroupBox()
		Me.lblWebsite = New System.Windows.Forms.Label()
		Me.tbWebsite = New System.Windows.Forms.TextBox()
		Me.lblEmail = New System.Windows.Forms.Label()
		Me.tbEmail = New System.Windows.Forms.TextBox()
		Me.tbWorkNumber = New System.Windows.Forms.TextBox()
		Me.lblWorkNumber = New System.Windows.Forms.Label()
		Me.GroupBox6 = New System.Windows.Forms.GroupBox()
		Me.lblZip = New System.Windows.Forms.Label()
		Me.lblAddress = New System.Windows.Forms.Label()
		Me.tbAddress = New System.Windows.Forms.TextBox()
		Me.lblState = New System.Windows.Forms.Label()
		Me.tbState = New System.Windows.Forms.TextBox()
		Me.lblCity = New System.Windows.Forms.Label()
		Me.tbCity = New System.Windows.Forms.TextBox()
		Me.tbZip = New System.Windows.Forms.TextBox()
		Me.GroupBox5 = New System.Windows.Forms.GroupBox()
		Me.tbPosition = New System.Windows.Forms.TextBox()
		Me.lblPosition = New System.Windows.Forms.Label()
		Me.lblLastName = New System.Windows.Forms.Label()
		Me.tbLastName = New System.Windows.Forms.TextBox()
		Me.tbCompany = New System.Windows.Forms.TextBox()
		Me.lblFirstName = New System.Windows.Forms.Label()
		Me.tbFirstName = New System.Windows.Forms.TextBox()
		Me.lblCompany = New System.Windows.Forms.Label()
		Me.tabCommonEncProps = New System.Windows.Forms.TabPage()
		Me.Label39 = New System.Windows.Forms.Label()
		Me.GroupBox8 = New System.Windows.Forms.GroupBox()
		Me.lblTextCm = New System.Windows.Forms.Label()
		Me.tbTextCm = New System.Windows.Forms.TextBox()
		Me.lblEmailCm = New System.Windows.Forms.Label()
		Me.tbEmailCm = New System.Windows.Forms.TextBox()
		Me.tbWorkNumberCm = New System.Windows.Forms.TextBox()
		Me.lblWorkNumberCm = New System.Windows.Forms.Label()
		Me.lblURLCm = New System.Windows.Forms.Label()
		Me.tbWebsiteCm = New System.Windows.Forms.TextBox()
		Me.tabImageProps = New System.Windows.Forms.TabPage()
		Me.GroupBox3 = New System.Windows.Forms.GroupBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.lblBackgroundColor = New System.Windows.Forms.Label()
		Me.btnSetBackgroundColor = New System.Windows.Forms.Button()
		Me.lblBarColor = New System.Windows.Forms.Label()
		Me.btnSetBarColor = New System.Windows.Forms.Button()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.txtImageDPI = New System.Windows.Forms.TextBox()
		Me.optBitmap = New System.Windows.Forms.RadioButton()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.cboRotation = New System.Windows.Forms.ComboBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.optIndMF = New System.Windows.Forms.RadioButton()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.tabCaptionProps = New System.Windows.Forms.TabPage()
		Me.GroupBox4 = New System.Windows.Forms.GroupBox()
		Me.cmdSetBottomCaptionFont = New System.Windows.Forms.Button()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.lblBottomCaptionColor = New System.Windows.Forms.Label()
		Me.lblUpperCaptionColor = New System.Windows.Forms.Label()
		Me.txtUpperCaption = New System.Windows.Forms.TextBox()
		Me.txtBottomCaption = New System.Windows.Forms.TextBox()
		Me.cmdCaptionFont = New System.Windows.Forms.Button()
		Me.txtBottomSpace = New System.Windows.Forms.TextBox()
		Me.txtUpperSpace = New System.Windows.Forms.TextBox()
		Me.cmdLowerColor = New System.Windows.Forms.Button()
		Me.cmdSetUpperColor = New System.Windows.Forms.Button()
		Me.cboBottomAlignment = New System.Windows.Forms.ComboBox()
		Me.cboUpperAlignment = New System.Windows.Forms.ComboBox()
		Me.lblCaptionFont = New System.Windows.Forms.Label()
		Me.lblLowerCaptionSpace = New System.Windows.Forms.Label()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.lblUpperCaptionSpace = New System.Windows.Forms.Label()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.DemoText = New System.Windows.Forms.TextBox()
		Me.DemoLinkLabel = New System.Windows.Forms.LinkLabel()
		Me.FontDialog1 = New System.Windows.Forms.FontDialog()
		Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.PicBox = New System.Windows.Forms.PictureBox()
		Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
		Me.mnuFile = New System.Windows.Forms.MenuItem()
		Me.mnuSaveImage = New System.Windows.Forms.MenuItem()
		Me.mnuPrintImage = New System.Windows.Forms.MenuItem()
		Me.mnuSaveXMLFile = New System.Windows.Forms.MenuItem()
		Me.mnuLoadXMLValues = New System.Windows.Forms.MenuItem()
		Me.mnuCreateMultipleBarcodes = New System.Windows.Forms.MenuItem()
		Me.MenuItem4 = New System.Windows.Forms.MenuItem()
		Me.mnuExit = New System.Windows.Forms.MenuItem()
		Me.mnuEdit = New System.Windows.Forms.MenuItem()
		Me.mnuSetToInches = New System.Windows.Forms.MenuItem()
		Me.mnuSetToMetric = New System.Windows.Forms.MenuItem()
		Me.mnuCopy = New System.Windows.Forms.MenuItem()
		Me.mnuHelp = New System.Windows.Forms.MenuItem()
		Me.mnuHelpFile = New System.Windows.Forms.MenuItem()
		Me.mnuOnlineTutorial = New System.Windows.Forms.MenuItem()
		Me.MenuItem13 = New System.Windows.Forms.MenuItem()
		Me.mnuAbout = New System.Windows.Forms.MenuItem()
		Me.Timer1 = New System.Timers.Timer()
		Me.Barcode = New IDAutomation.Windows.Forms.QRCodeBarcode.QRCodeBarcode()
		Me.TabControl1.SuspendLayout()
		Me.tabBarcodeProps.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.tabVCARDProps.SuspendLayout()
		Me.GroupBox7.SuspendLayout()
		Me.GroupBox6.SuspendLayout()
		Me.GroupBox5.SuspendLayout()
		Me.tabCommonEncProps.SuspendLayout()
		Me.GroupBox8.SuspendLayout()
		Me.tabImageProps.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.tabCaptionProps.SuspendLayout()
		Me.GroupBox4.SuspendLayout()
		CType(Me.PicBox, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Timer1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'btnPrintImage
		'
		Me.btnPrintImage.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnPrintImage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.btnPrintImage.Location = New System.Drawing.Point(316, 326)
		Me.btnPrintImage.Name = "btnPrintImage"
		Me.btnPrintImage.Size = New System.Drawing.Size(128, 23)
		Me.btnPrintImage.TabIndex = 53
		Me.btnPrintImage.Text = "Print Image"
		'
		'btnGenerateImagefile
		'
		Me.btnGenerateImagefile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnGenerateImagefile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.btnGenerateImagefile.Location = New System.Drawing.Point(8, 326)
		Me.btnGenerateImagefile.Name = "btnGenerateImagefile"
		Me.btnGenerateImagefile.Size = New System.Drawing.Size(128, 23)
		Me.btnGenerateImagefile.TabIndex = 50
		Me.btnGenerateImagefile.Text = "Generate Image File"
		'
		'btnCopy2Clip
		'
		Me.btnCopy2Clip.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnCopy2Clip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.btnCopy2Clip.Location = New System.Drawing.Point(162, 326)
		Me.btnCopy2Clip.Name = "btnCopy2Clip"
		Me.btnCopy2Clip.Size = New System.Drawing.Size(128, 23)
		Me.btnCopy2Clip.TabIndex = 51
		Me.btnCopy2Clip.Text = "Copy to Clipboard"
		'
		'btnHelp
		'
		Me.btnHelp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnHelp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.btnHelp.Location = New System.Drawing.Point(470, 326)
		Me.btnHelp.Name = "btnHelp"
		Me.btnHelp.Size = New System.Drawing.Size(128, 23)
		Me.btnHelp.TabIndex = 54
		Me.btnHelp.Text = "Help"
		'
		'Label2
		'
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!)
		Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label2.Location = New System.Drawing.Point(8, 358)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(336, 16)
		Me.Label2.TabIndex = 64
		Me.Label2.Text = "Image Preview   (may not reflect actual size and dimensions)"
		'
		'TabControl1
		'
		Me.TabControl1.Controls.Add(Me.tabBarcodeProps)
		Me.TabControl1.Controls.Add(Me.tabVCARDProps)
		Me.TabControl1.Controls.Add(Me.tabCommonEncProps)
		Me.TabControl1.Controls.Add(Me.tabImageProps)
		Me.TabControl1.Controls.Add(Me.tabCaptionProps)
		Me.TabControl1.Location = New System.Drawing.Point(8, 8)
		Me.TabControl1.Multiline = True
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.ShowToolTips = True
		Me.TabControl1.Size = New System.Drawing.Size(592, 312)
		Me.TabControl1.TabIndex = 0
		'
		'tabBarcodeProps
		'
		Me.tabBarcodeProps.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
		Me.tabBarcodeProps.Controls.Add(Me.txtDataToEncode)
		Me.tabBarcodeProps.Controls.Add(Me.Label1)
		Me.tabBarcodeProps.Controls.Add(Me.GroupBox1)
		Me.tabBarcodeProps.Location = New System.Drawing.Point(4, 24)
		Me.tabBarcodeProps.Name = "tabBarcodeProps"
		Me.tabBarcodeProps.Size = New System.Drawing.Size(584, 284)
		Me.tabBarcodeProps.TabIndex = 0
		Me.tabBarcodeProps.Text = "Barcode Properties"
		'
		'txtDataToEncode
		'
		Me.txtDataToEncode.AcceptsReturn = True
		Me.txtDataToEncode.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDataToEncode.Location = New System.Drawing.Point(8, 24)
		Me.txtDataToEncode.Multiline = True
		Me.txtDataToEncode.Name = "txtDataToEncode"
		Me.txtDataToEncode.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtDataToEncode.Size = New System.Drawing.Size(328, 232)
		Me.txtDataToEncode.TabIndex = 1
		'
		'Label1
		'
		Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label1.Location = New System.Drawing.Point(8, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(184, 16)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Data To Encode in Barcode"
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.Label4)
		Me.GroupBox1.Controls.Add(Me.cboErrorCorrectionLevel)
		Me.GroupBox1.Controls.Add(Me.Label14)
		Me.GroupBox1.Controls.Add(Me.cboEncodingMode)
		Me.GroupBox1.Controls.Add(Me.lblEncodingMode)
		Me.GroupBox1.Controls.Add(Me.lblVersion)
		Me.GroupBox1.Controls.Add(Me.cboVersions)
		Me.GroupBox1.Controls.Add(Me.Label9)
		Me.GroupBox1.Controls.Add(Me.txtLeftMargin)
		Me.GroupBox1.Controls.Add(Me.Label8)
		Me.GroupBox1.Controls.Add(Me.txtTopMargin)
		Me.GroupBox1.Controls.Add(Me.lblXDim)
		Me.GroupBox1.Controls.Add(Me.txtXCM)
		Me.GroupBox1.Controls.Add(Me.ApplyTilde)
		Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.GroupBox1.Location = New System.Drawing.Point(344, 8)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(232, 248)
		Me.GroupBox1.TabIndex = 2
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Measurements are in CM"
		'
		'Label4
		'
		Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label4.Location = New System.Drawing.Point(8, 187)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(80, 20)
		Me.Label4.TabIndex = 21
		Me.Label4.Text = "EC Level"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomRight
		'
		'cboErrorCorrectionLevel
		'
		Me.cboErrorCorrectionLevel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboErrorCorrectionLevel.Items.AddRange(New Object() {"M", "H", "L", "Q"})
		Me.cboErrorCorrectionLevel.Location = New System.Drawing.Point(96, 184)
		Me.cboErrorCorrectionLevel.MaxDropDownItems = 4
		Me.cboErrorCorrectionLevel.Name = "cboErrorCorrectionLevel"
		Me.cboErrorCorrectionLevel.Size = New System.Drawing.Size(80, 23)
		Me.cboErrorCorrectionLevel.TabIndex = 20
		'
		'Label14
		'
		Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label14.Location = New System.Drawing.Point(8, 218)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(80, 20)
		Me.Label14.TabIndex = 19
		Me.Label14.Text = "Apply Tilde"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'cboEncodingMode
		'
		Me.cboEncodingMode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboEncodingMode.Items.AddRange(New Object() {"BYTE", "ALPHANUMERIC", "NUMERIC"})
		Me.cboEncodingMode.Location = New System.Drawing.Point(96, 118)
		Me.cboEncodingMode.Name = "cboEncodingMode"
		Me.cboEncodingMode.Size = New System.Drawing.Size(128, 23)
		Me.cboEncodingMode.TabIndex = 4
		'
		'lblEncodingMode
		'
		Me.lblEncodingMode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEncodingMode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblEncodingMode.Location = New System.Drawing.Point(8, 121)
		Me.lblEncodingMode.Name = "lblEncodingMode"
		Me.lblEncodingMode.Size = New System.Drawing.Size(80, 20)
		Me.lblEncodingMode.TabIndex = 15
		Me.lblEncodingMode.Text = "Enc Mode"
		Me.lblEncodingMode.TextAlign = System.Drawing.ContentAlignment.BottomRight
		'
		'lblVersion
		'
		Me.lblVersion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblVersion.Location = New System.Drawing.Point(8, 154)
		Me.lblVersion.Name = "lblVersion"
		Me.lblVersion.Size = New System.Drawing.Size(80, 20)
		Me.lblVersion.TabIndex = 17
		Me.lblVersion.Text = "Version"
		Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.BottomRight
		'
		'cboVersions
		'
		Me.cboVersions.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboVersions.Items.AddRange(New Object() {"Auto", "V01", "V02", "V03", "V04", "V05", "V06", "V07", "V08", "V09", "V10", "V11", "V12", "V13", "V14", "V15", "V16", "V17", "V18", "V19", "V20", "V21", "V22", "V23", "V24", "V25", "V26", "V27", "V28", "V29", "V30", "V31", "V32", "V33", "V34", "V35", "V36", "V37", "V38", "V39", "V40"})
		Me.cboVersions.Location = New System.Drawing.Point(96, 151)
		Me.cboVersions.Name = "cboVersions"
		Me.cboVersions.Size = New System.Drawing.Size(80, 23)
		Me.cboVersions.TabIndex = 5
		'
		'Label9
		'
		Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label9.Location = New System.Drawing.Point(8, 57)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(80, 20)
		Me.Label9.TabIndex = 10
		Me.Label9.Text = "Left Margin"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomRight
		'
		'txtLeftMargin
		'
		Me.txtLeftMargin.Location = New System.Drawing.Point(96, 56)
		Me.txtLeftMargin.MaxLength = 5
		Me.txtLeftMargin.Name = "txtLeftMargin"
		Me.txtLeftMargin.Size = New System.Drawing.Size(48, 21)
		Me.txtLeftMargin.TabIndex = 1
		Me.txtLeftMargin.Text = "0.039"
		'
		'Label8
		'
		Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label8.Location = New System.Drawing.Point(8, 26)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(80, 20)
		Me.Label8.TabIndex = 8
		Me.Label8.Text = "Top Margin"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomRight
		'
		'txtTopMargin
		'
		Me.txtTopMargin.Location = New System.Drawing.Point(96, 25)
		Me.txtTopMargin.MaxLength = 5
		Me.txtTopMargin.Name = "txtTopMargin"
		Me.txtTopMargin.Size = New System.Drawing.Size(48, 21)
		Me.txtTopMargin.TabIndex = 0
		Me.txtTopMargin.Text = "0.039"
		'
		'lblXDim
		'
		Me.lblXDim.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblXDim.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblXDim.Location = New System.Drawing.Point(8, 88)
		Me.lblXDim.Name = "lblXDim"
		Me.lblXDim.Size = New System.Drawing.Size(80, 20)
		Me.lblXDim.TabIndex = 4
		Me.lblXDim.Text = "X in CM"
		Me.lblXDim.TextAlign = System.Drawing.ContentAlignment.BottomRight
		'
		'txtXCM
		'
		Me.txtXCM.Location = New System.Drawing.Point(96, 87)
		Me.txtXCM.MaxLength = 5
		Me.txtXCM.Name = "txtXCM"
		Me.txtXCM.Size = New System.Drawing.Size(48, 21)
		Me.txtXCM.TabIndex = 2
		Me.txtXCM.Text = "0.06"
		'
		'ApplyTilde
		'
		Me.ApplyTilde.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ApplyTilde.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.ApplyTilde.Location = New System.Drawing.Point(96, 220)
		Me.ApplyTilde.Name = "ApplyTilde"
		Me.ApplyTilde.Size = New System.Drawing.Size(16, 16)
		Me.ApplyTilde.TabIndex = 6
		'
		'tabVCARDProps
		'
		Me.tabVCARDProps.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
		Me.tabVCARDProps.Controls.Add(Me.GroupBox7)
		Me.tabVCARDProps.Controls.Add(Me.GroupBox6)
		Me.tabVCARDProps.Controls.Add(Me.GroupBox5)
		Me.tabVCARDProps.Location = New System.Drawing.Point(4, 24)
		Me.tabVCARDProps.Name = "tabVCARDProps"
		Me.tabVCARDProps.Size = New System.Drawing.Size(584, 284)
		Me.tabVCARDProps.TabIndex = 4
		Me.tabVCARDProps.Text = "Contact"
		'
		'GroupBox7
		'
		Me.GroupBox7.Controls.Add(Me.lblWebsite)
		Me.GroupBox7.Controls.Add(Me.tbWebsite)
		Me.GroupBox7.Controls.Add(Me.lblEmail)
		Me.GroupBox7.Controls.Add(Me.tbEmail)
		Me.GroupBox7.Controls.Add(Me.tbWorkNumber)
		Me.GroupBox7.Controls.Add(Me.lblWorkNumber)
		Me.GroupBox7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.GroupBox7.Location = New System.Drawing.Point(8, 96)
		Me.GroupBox7.Name = "GroupBox7"
		Me.GroupBox7.Size = New System.Drawing.Size(568, 88)
		Me.GroupBox7.TabIndex = 29
		Me.GroupBox7.TabStop = False
		Me.GroupBox7.Text = "Contact Infomation"
		'
		'lblWebsite
		'
		Me.lblWebsite.AutoSize = True
		Me.lblWebsite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblWebsite.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblWebsite.Location = New System.Drawing.Point(47, 61)
		Me.lblWebsite.Name = "lblWebsite"
		Me.lblWebsite.Size = New System.Drawing.Size(52, 15)
		Me.lblWebsite.TabIndex = 29
		Me.lblWebsite.Text = "Website"
		Me.lblWebsite.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'tbWebsite
		'
		Me.tbWebsite.AcceptsReturn = True
		Me.tbWebsite.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tbWebsite.Location = New System.Drawing.Point(104, 56)
		Me.tbWebsite.Name = "tbWebsite"
		Me.tbWebsite.Size = New System.Drawing.Size(432, 22)
		Me.tbWebsite.TabIndex = 8
		'
		'lblEmail
		'
		Me.lblEmail.AutoSize = True
		Me.lblEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblEmail.Location = New System.Drawing.Point(237, 24)
		Me.lblEmail.Name = "lblEmail"
		Me.lblEmail.Size = New System.Drawing.Size(39, 15)
		Me.lblEmail.TabIndex = 15
		Me.lblEmail.Text = "Email"
		Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'tbEmail
		'
		Me.tbEmail.AcceptsReturn = True
		Me.tbEmail.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tbEmail.Location = New System.Drawing.Point(280, 19)
		Me.tbEmail.Name = "tbEmail"
		Me.tbEmail.Size = New System.Drawing.Size(256, 22)
		Me.tbEmail.TabIndex = 7
		'
		'tbWorkNumber
		'
		Me.tbWorkNumber.AcceptsReturn = True
		Me.tbWorkNumber.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tbWorkNumber.Location = New System.Drawing.Point(104, 19)
		Me.tbWorkNumber.Name = "tbWorkNumber"
		Me.tbWorkNumber.Size = New System.Drawing.Size(112, 22)
		Me.tbWorkNumber.TabIndex = 5
		'
		'lblWorkNumber
		'
		Me.lblWorkNumber.AutoSize = True
		Me.lblWorkNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblWorkNumber.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblWorkNumber.Location = New System.Drawing.Point(56, 24)
		Me.lblWorkNumber.Name = "lblWorkNumber"
		Me.lblWorkNumber.Size = New System.Drawing.Size(43, 15)
		Me.lblWorkNumber.TabIndex = 11
		Me.lblWorkNumber.Text = "Phone"
		Me.lblWorkNumber.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'GroupBox6
		'
		Me.GroupBox6.Controls.Add(Me.lblZip)
		Me.GroupBox6.Controls.Add(Me.lblAddress)
		Me.GroupBox6.Controls.Add(Me.tbAddress)
		Me.GroupBox6.Controls.Add(Me.lblState)
		Me.GroupBox6.Controls.Add(Me.tbState)
		Me.GroupBox6.Controls.Add(Me.lblCity)
		Me.GroupBox6.Controls.Add(Me.tbCity)
		Me.GroupBox6.Controls.Add(Me.tbZip)
		Me.GroupBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.GroupBox6.Location = New System.Drawing.Point(8, 192)
		Me.GroupBox6.Name = "GroupBox6"
		Me.GroupBox6.Size = New System.Drawing.Size(568, 88)
		Me.GroupBox6.TabIndex = 30
		Me.GroupBox6.TabStop = False
		Me.GroupBox6.Text = "Mailing Address"
		'
		'lblZip
		'
		Me.lblZip.AutoSize = True
		Me.lblZip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblZip.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblZip.Location = New System.Drawing.Point(394, 56)
		Me.lblZip.Name = "lblZip"
		Me.lblZip.Size = New System.Drawing.Size(24, 15)
		Me.lblZip.TabIndex = 23
		Me.lblZip.Text = "Zip"
		Me.lblZip.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'lblAddress
		'
		Me.lblAddress.AutoSize = True
		Me.lblAddress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblAddress.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblAddress.Location = New System.Drawing.Point(10, 24)
		Me.lblAddress.Name = "lblAddress"
		Me.lblAddress.Size = New System.Drawing.Size(87, 15)
		Me.lblAddress.TabIndex = 5
		Me.lblAddress.Text = "Street Address"
		Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'tbAddress
		'
		Me.tbAddress.AcceptsReturn = True
		Me.tbAddress.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tbAddress.Location = New System.Drawing.Point(104, 19)
		Me.tbAddress.Name = "tbAddress"
		Me.tbAddress.Size = New System.Drawing.Size(432, 22)
		Me.tbAddress.TabIndex = 9
		'
		'lblState
		'
		Me.lblState.AutoSize = True
		Me.lblState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblState.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblState.Location = New System.Drawing.Point(287, 56)
		Me.lblState.Name = "lblState"
		Me.lblState.Size = New System.Drawing.Size(35, 15)
		Me.lblState.TabIndex = 21
		Me.lblState.Text = "State"
		Me.lblState.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'tbState
		'
		Me.tbState.AcceptsReturn = True
		Me.tbState.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tbState.Location = New System.Drawing.Point(328, 51)
		Me.tbState.Name = "tbState"
		Me.tbState.Size = New System.Drawing.Size(40, 22)
		Me.tbState.TabIndex = 11
		'
		'lblCity
		'
		Me.lblCity.AutoSize = True
		Me.lblCity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblCity.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblCity.Location = New System.Drawing.Point(70, 56)
		Me.lblCity.Name = "lblCity"
		Me.lblCity.Size = New System.Drawing.Size(27, 15)
		Me.lblCity.TabIndex = 19
		Me.lblCity.Text = "City"
		Me.lblCity.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'tbCity
		'
		Me.tbCity.AcceptsReturn = True
		Me.tbCity.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tbCity.Location = New System.Drawing.Point(104, 51)
		Me.tbCity.Name = "tbCity"
		Me.tbCity.Size = New System.Drawing.Size(168, 22)
		Me.tbCity.TabIndex = 10
		'
		'tbZip
		'
		Me.tbZip.AcceptsReturn = True
		Me.tbZip.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tbZip.Location = New System.Drawing.Point(424, 51)
		Me.tbZip.Name = "tbZip"
		Me.tbZip.Size = New System.Drawing.Size(112, 22)
		Me.tbZip.TabIndex = 12
		'
		'GroupBox5
		'
		Me.GroupBox5.Controls.Add(Me.tbPosition)
		Me.GroupBox5.Controls.Add(Me.lblPosition)
		Me.GroupBox5.Controls.Add(Me.lblLastName)
		Me.GroupBox5.Controls.Add(Me.tbLastName)
		Me.GroupBox5.Controls.Add(Me.tbCompany)
		Me.GroupBox5.Controls.Add(Me.lblFirstName)
		Me.GroupBox5.Controls.Add(Me.tbFirstName)
		Me.GroupBox5.Controls.Add(Me.lblCompany)
		Me.GroupBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.GroupBox5.Location = New System.Drawing.Point(8, 8)
		Me.GroupBox5.Name = "GroupBox5"
		Me.GroupBox5.Size = New System.Drawing.Size(568, 80)
		Me.GroupBox5.TabIndex = 28
		Me.GroupBox5.TabStop = False
		Me.GroupBox5.Text = "Personal Infomation"
		'
		'tbPosition
		'
		Me.tbPosition.AcceptsReturn = True
		Me.tbPosition.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tbPosition.Location = New System.Drawing.Point(368, 51)
		Me.tbPosition.Name = "tbPosition"
		Me.tbPosition.Size = New System.Drawing.Size(168, 22)
		Me.tbPosition.TabIndex = 4
		'
		'lblPosition
		'
		Me.lblPosition.AutoSize = True
		Me.lblPosition.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblPosition.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblPosition.Location = New System.Drawing.Point(321, 56)
		Me.lblPosition.Name = "lblPosition"
		Me.lblPosition.Size = New System.Drawing.Size(41, 15)
		Me.lblPosition.TabIndex = 27
		Me.lblPosition.Text = "Memo"
		Me.lblPosition.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'lblLastName
		'
		Me.lblLastName.AutoSize = True
		Me.lblLastName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblLastName.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblLastName.Location = New System.Drawing.Point(295, 29)
		Me.lblLastName.Name = "lblLastName"
		Me.lblLastName.Size = New System.Drawing.Size(68, 15)
		Me.lblLastName.TabIndex = 7
		Me.lblLastName.Text = "Last Name"
		Me.lblLastName.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'tbLastName
		'
		Me.tbLastName.AcceptsReturn = True
		Me.tbLastName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tbLastName.Location = New System.Drawing.Point(368, 24)
		Me.tbLastName.Name = "tbLastName"
		Me.tbLastName.Size = New System.Drawing.Size(168, 22)
		Me.tbLastName.TabIndex = 1
		'
		'tbCompany
		'
		Me.tbCompany.AcceptsReturn = True
		Me.tbCompany.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tbCompany.Location = New System.Drawing.Point(104, 51)
		Me.tbCompany.Name = "tbCompany"
		Me.tbCompany.Size = New System.Drawing.Size(168, 22)
		Me.tbCompany.TabIndex = 3
		'
		'lblFirstName
		'
		Me.lblFirstName.AutoSize = True
		Me.lblFirstName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblFirstName.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblFirstName.Location = New System.Drawing.Point(31, 29)
		Me.lblFirstName.Name = "lblFirstName"
		Me.lblFirstName.Size = New System.Drawing.Size(68, 15)
		Me.lblFirstName.TabIndex = 3
		Me.lblFirstName.Text = "First Name"
		Me.lblFirstName.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'tbFirstName
		'
		Me.tbFirstName.AcceptsReturn = True
		Me.tbFirstName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tbFirstName.Location = New System.Drawing.Point(104, 24)
		Me.tbFirstName.Name = "tbFirstName"
		Me.tbFirstName.Size = New System.Drawing.Size(168, 22)
		Me.tbFirstName.TabIndex = 0
		'
		'lblCompany
		'
		Me.lblCompany.AutoSize = True
		Me.lblCompany.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblCompany.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblCompany.Location = New System.Drawing.Point(39, 56)
		Me.lblCompany.Name = "lblCompany"
		Me.lblCompany.Size = New System.Drawing.Size(60, 15)
		Me.lblCompany.TabIndex = 25
		Me.lblCompany.Text = "Company"
		Me.lblCompany.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'tabCommonEncProps
		'
		Me.tabCommonEncProps.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
		Me.tabCommonEncProps.Controls.Add(Me.Label39)
		Me.tabCommonEncProps.Controls.Add(Me.GroupBox8)
		Me.tabCommonEncProps.Location = New System.Drawing.Point(4, 24)
		Me.tabCommonEncProps.Name = "tabCommonEncProps"
		Me.tabCommonEncProps.Size = New System.Drawing.Size(584, 284)
		Me.tabCommonEncProps.TabIndex = 5
		Me.tabCommonEncProps.Text = "Common Encoding"
		'
		'Label39
		'
		Me.Label39.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label39.ForeColor = System.Drawing.Color.Black
		Me.Label39.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label39.Location = New System.Drawing.Point(16, 16)
		Me.Label39.Name = "Label39"
		Me.Label39.Size = New System.Drawing.Size(432, 32)
		Me.Label39.TabIndex = 34
		Me.Label39.Text = "Only one of the fields below may be used in the Common Encoding tab. To encode mu" & _
	"ltiple fields, use the Contact tab."
		'
		'GroupBox8
		'
		Me.GroupBox8.Controls.Add(Me.lblTextCm)
		Me.GroupBox8.Controls.Add(Me.tbTextCm)
		Me.GroupBox8.Controls.Add(Me.lblEmailCm)
		Me.GroupBox8.Controls.Add(Me.tbEmailCm)
		Me.GroupBox8.Controls.Add(Me.tbWorkNumberCm)
		Me.GroupBox8.Controls.Add(Me.lblWorkNumberCm)
		Me.GroupBox8.Controls.Add(Me.lblURLCm)
		Me.GroupBox8.Controls.Add(Me.tbWebsiteCm)
		Me.GroupBox8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.GroupBox8.Location = New System.Drawing.Point(8, 56)
		Me.GroupBox8.Name = "GroupBox8"
		Me.GroupBox8.Size = New System.Drawing.Size(568, 208)
		Me.GroupBox8.TabIndex = 31
		Me.GroupBox8.TabStop = False
		Me.GroupBox8.Text = "Contact Infomation"
		'
		'lblTextCm
		'
		Me.lblTextCm.AutoSize = True
		Me.lblTextCm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblTextCm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblTextCm.Location = New System.Drawing.Point(304, 45)
		Me.lblTextCm.Name = "lblTextCm"
		Me.lblTextCm.Size = New System.Drawing.Size(61, 15)
		Me.lblTextCm.TabIndex = 29
		Me.lblTextCm.Text = "SMS(Text)"
		Me.lblTextCm.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'tbTextCm
		'
		Me.tbTextCm.AcceptsReturn = True
		Me.tbTextCm.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tbTextCm.Location = New System.Drawing.Point(376, 40)
		Me.tbTextCm.Name = "tbTextCm"
		Me.tbTextCm.Size = New System.Drawing.Size(168, 22)
		Me.tbTextCm.TabIndex = 4
		'
		'lblEmailCm
		'
		Me.lblEmailCm.AutoSize = True
		Me.lblEmailCm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblEmailCm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblEmailCm.Location = New System.Drawing.Point(69, 104)
		Me.lblEmailCm.Name = "lblEmailCm"
		Me.lblEmailCm.Size = New System.Drawing.Size(39, 15)
		Me.lblEmailCm.TabIndex = 15
		Me.lblEmailCm.Text = "Email"
		Me.lblEmailCm.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'tbEmailCm
		'
		Me.tbEmailCm.AcceptsReturn = True
		Me.tbEmailCm.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tbEmailCm.Location = New System.Drawing.Point(112, 99)
		Me.tbEmailCm.Name = "tbEmailCm"
		Me.tbEmailCm.Size = New System.Drawing.Size(432, 22)
		Me.tbEmailCm.TabIndex = 3
		'
		'tbWorkNumberCm
		'
		Me.tbWorkNumberCm.AcceptsReturn = True
		Me.tbWorkNumberCm.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tbWorkNumberCm.Location = New System.Drawing.Point(112, 40)
		Me.tbWorkNumberCm.Name = "tbWorkNumberCm"
		Me.tbWorkNumberCm.Size = New System.Drawing.Size(168, 22)
		Me.tbWorkNumberCm.TabIndex = 0
		'
		'lblWorkNumberCm
		'
		Me.lblWorkNumberCm.AutoSize = True
		Me.lblWorkNumberCm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblWorkNumberCm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblWorkNumberCm.Location = New System.Drawing.Point(16, 45)
		Me.lblWorkNumberCm.Name = "lblWorkNumberCm"
		Me.lblWorkNumberCm.Size = New System.Drawing.Size(91, 15)
		Me.lblWorkNumberCm.TabIndex = 11
		Me.lblWorkNumberCm.Text = "Phone Number"
		Me.lblWorkNumberCm.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'lblURLCm
		'
		Me.lblURLCm.AutoSize = True
		Me.lblURLCm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblURLCm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblURLCm.Location = New System.Drawing.Point(27, 168)
		Me.lblURLCm.Name = "lblURLCm"
		Me.lblURLCm.Size = New System.Drawing.Size(80, 15)
		Me.lblURLCm.TabIndex = 3
		Me.lblURLCm.Text = "Website URL"
		Me.lblURLCm.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'tbWebsiteCm
		'
		Me.tbWebsiteCm.AcceptsReturn = True
		Me.tbWebsiteCm.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tbWebsiteCm.Location = New System.Drawing.Point(112, 163)
		Me.tbWebsiteCm.Name = "tbWebsiteCm"
		Me.tbWebsiteCm.Size = New System.Drawing.Size(432, 22)
		Me.tbWebsiteCm.TabIndex = 5
		'
		'tabImageProps
		'
		Me.tabImageProps.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
		Me.tabImageProps.Controls.Add(Me.GroupBox3)
		Me.tabImageProps.Controls.Add(Me.GroupBox2)
		Me.tabImageProps.Controls.Add(Me.Label12)
		Me.tabImageProps.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tabImageProps.ForeColor = System.Drawing.Color.Black
		Me.tabImageProps.Location = New System.Drawing.Point(4, 24)
		Me.tabImageProps.Name = "tabImageProps"
		Me.tabImageProps.Size = New System.Drawing.Size(584, 284)
		Me.tabImageProps.TabIndex = 2
		Me.tabImageProps.Text = "Image && Color Properties"
		Me.tabImageProps.Visible = False
		'
		'GroupBox3
		'
		Me.GroupBox3.Controls.Add(Me.Label6)
		Me.GroupBox3.Controls.Add(Me.Label5)
		Me.GroupBox3.Controls.Add(Me.lblBackgroundColor)
		Me.GroupBox3.Controls.Add(Me.btnSetBackgroundColor)
		Me.GroupBox3.Controls.Add(Me.lblBarColor)
		Me.GroupBox3.Controls.Add(Me.btnSetBarColor)
		Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.GroupBox3.Location = New System.Drawing.Point(304, 24)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Size = New System.Drawing.Size(256, 184)
		Me.GroupBox3.TabIndex = 32
		Me.GroupBox3.TabStop = False
		Me.GroupBox3.Text = "Colors"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label6.Location = New System.Drawing.Point(20, 117)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(106, 15)
		Me.Label6.TabIndex = 37
		Me.Label6.Text = "Background Color"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label5.Location = New System.Drawing.Point(66, 52)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(59, 15)
		Me.Label5.TabIndex = 36
		Me.Label5.Text = "Bar Color"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'lblBackgroundColor
		'
		Me.lblBackgroundColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblBackgroundColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblBackgroundColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBackgroundColor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBackgroundColor.Location = New System.Drawing.Point(149, 121)
		Me.lblBackgroundColor.Name = "lblBackgroundColor"
		Me.lblBackgroundColor.Size = New System.Drawing.Size(25, 13)
		Me.lblBackgroundColor.TabIndex = 34
		'
		'btnSetBackgroundColor
		'
		Me.btnSetBackgroundColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
		Me.btnSetBackgroundColor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnSetBackgroundColor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.btnSetBackgroundColor.Location = New System.Drawing.Point(200, 109)
		Me.btnSetBackgroundColor.Name = "btnSetBackgroundColor"
		Me.btnSetBackgroundColor.Size = New System.Drawing.Size(32, 25)
		Me.btnSetBackgroundColor.TabIndex = 1
		Me.btnSetBackgroundColor.Text = "Set"
		Me.btnSetBackgroundColor.UseVisualStyleBackColor = False
		'
		'lblBarColor
		'
		Me.lblBarColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblBarColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblBarColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBarColor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBarColor.Location = New System.Drawing.Point(149, 56)
		Me.lblBarColor.Name = "lblBarColor"
		Me.lblBarColor.Size = New System.Drawing.Size(25, 13)
		Me.lblBarColor.TabIndex = 32
		'
		'btnSetBarColor
		'
		Me.btnSetBarColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
		Me.btnSetBarColor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnSetBarColor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.btnSetBarColor.Location = New System.Drawing.Point(200, 44)
		Me.btnSetBarColor.Name = "btnSetBarColor"
		Me.btnSetBarColor.Size = New System.Drawing.Size(32, 25)
		Me.btnSetBarColor.TabIndex = 0
		Me.btnSetBarColor.Text = "Set"
		Me.btnSetBarColor.UseVisualStyleBackColor = False
		'
		'GroupBox2
		'
		Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
		Me.GroupBox2.Controls.Add(Me.txtImageDPI)
		Me.GroupBox2.Controls.Add(Me.optBitmap)
		Me.GroupBox2.Controls.Add(Me.Label13)
		Me.GroupBox2.Controls.Add(Me.cboRotation)
		Me.GroupBox2.Controls.Add(Me.Label3)
		Me.GroupBox2.Controls.Add(Me.Label11)
		Me.GroupBox2.Controls.Add(Me.optIndMF)
		Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.GroupBox2.Location = New System.Drawing.Point(24, 24)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(240, 184)
		Me.GroupBox2.TabIndex = 21
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Image"
		'
		'txtImageDPI
		'
		Me.txtImageDPI.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtImageDPI.Location = New System.Drawing.Point(24, 24)
		Me.txtImageDPI.Name = "txtImageDPI"
		Me.txtImageDPI.Size = New System.Drawing.Size(56, 21)
		Me.txtImageDPI.TabIndex = 0
		Me.txtImageDPI.Text = "300"
		'
		'optBitmap
		'
		Me.optBitmap.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
		Me.optBitmap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBitmap.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.optBitmap.Location = New System.Drawing.Point(24, 144)
		Me.optBitmap.Name = "optBitmap"
		Me.optBitmap.Size = New System.Drawing.Size(208, 24)
		Me.optBitmap.TabIndex = 3
		Me.optBitmap.Text = "Bitmap"
		Me.optBitmap.UseVisualStyleBackColor = False
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
		Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.Color.Black
		Me.Label13.Location = New System.Drawing.Point(24, 96)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(156, 16)
		Me.Label13.TabIndex = 12
		Me.Label13.Text = "Clipboard Image Type"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cboRotation
		'
		Me.cboRotation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboRotation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboRotation.ItemHeight = 15
		Me.cboRotation.Location = New System.Drawing.Point(24, 56)
		Me.cboRotation.MaxDropDownItems = 4
		Me.cboRotation.Name = "cboRotation"
		Me.cboRotation.Size = New System.Drawing.Size(96, 23)
		Me.cboRotation.TabIndex = 1
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
		Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label3.Location = New System.Drawing.Point(128, 28)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(65, 15)
		Me.Label3.TabIndex = 8
		Me.Label3.Text = "Image DPI"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
		Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label11.Location = New System.Drawing.Point(128, 62)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(67, 15)
		Me.Label11.TabIndex = 10
		Me.Label11.Text = "Orientation"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'optIndMF
		'
		Me.optIndMF.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
		Me.optIndMF.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optIndMF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.optIndMF.Location = New System.Drawing.Point(24, 120)
		Me.optIndMF.Name = "optIndMF"
		Me.optIndMF.Size = New System.Drawing.Size(208, 24)
		Me.optIndMF.TabIndex = 2
		Me.optIndMF.Text = "Resolution Independent Metafile"
		Me.optIndMF.UseVisualStyleBackColor = False
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
		Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.Color.Black
		Me.Label12.ImageAlign = System.Drawing.ContentAlignment.BottomRight
		Me.Label12.Location = New System.Drawing.Point(360, 16)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(0, 15)
		Me.Label12.TabIndex = 15
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'tabCaptionProps
		'
		Me.tabCaptionProps.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
		Me.tabCaptionProps.Controls.Add(Me.GroupBox4)
		Me.tabCaptionProps.Location = New System.Drawing.Point(4, 24)
		Me.tabCaptionProps.Name = "tabCaptionProps"
		Me.tabCaptionProps.Size = New System.Drawing.Size(584, 284)
		Me.tabCaptionProps.TabIndex = 3
		Me.tabCaptionProps.Text = "Caption Properties"
		Me.tabCaptionProps.Visible = False
		'
		'GroupBox4
		'
		Me.GroupBox4.Controls.Add(Me.cmdSetBottomCaptionFont)
		Me.GroupBox4.Controls.Add(Me.Label10)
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
		Me.GroupBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.GroupBox4.Location = New System.Drawing.Point(8, 8)
		Me.GroupBox4.Name = "GroupBox4"
		Me.GroupBox4.Size = New System.Drawing.Size(568, 272)
		Me.GroupBox4.TabIndex = 0
		Me.GroupBox4.TabStop = False
		Me.GroupBox4.Text = "Barcode Captions"
		'
		'cmdSetBottomCaptionFont
		'
		Me.cmdSetBottomCaptionFont.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.cmdSetBottomCaptionFont.Location = New System.Drawing.Point(488, 201)
		Me.cmdSetBottomCaptionFont.Name = "cmdSetBottomCaptionFont"
		Me.cmdSetBottomCaptionFont.Size = New System.Drawing.Size(32, 24)
		Me.cmdSetBottomCaptionFont.TabIndex = 10
		Me.cmdSetBottomCaptionFont.Text = "Set"
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label10.Location = New System.Drawing.Point(312, 208)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(114, 15)
		Me.Label10.TabIndex = 21
		Me.Label10.Text = "Lower Caption Font"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'lblBottomCaptionColor
		'
		Me.lblBottomCaptionColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblBottomCaptionColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblBottomCaptionColor.Location = New System.Drawing.Point(488, 127)
		Me.lblBottomCaptionColor.Name = "lblBottomCaptionColor"
		Me.lblBottomCaptionColor.Size = New System.Drawing.Size(25, 16)
		Me.lblBottomCaptionColor.TabIndex = 7
		'
		'lblUpperCaptionColor
		'
		Me.lblUpperCaptionColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblUpperCaptionColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblUpperCaptionColor.Location = New System.Drawing.Point(184, 127)
		Me.lblUpperCaptionColor.Name = "lblUpperCaptionColor"
		Me.lblUpperCaptionColor.Size = New System.Drawing.Size(25, 16)
		Me.lblUpperCaptionColor.TabIndex = 5
		'
		'txtUpperCaption
		'
		Me.txtUpperCaption.Location = New System.Drawing.Point(8, 40)
		Me.txtUpperCaption.Multiline = True
		Me.txtUpperCaption.Name = "txtUpperCaption"
		Me.txtUpperCaption.Size = New System.Drawing.Size(240, 32)
		Me.txtUpperCaption.TabIndex = 0
		'
		'txtBottomCaption
		'
		Me.txtBottomCaption.Location = New System.Drawing.Point(312, 40)
		Me.txtBottomCaption.Multiline = True
		Me.txtBottomCaption.Name = "txtBottomCaption"
		Me.txtBottomCaption.Size = New System.Drawing.Size(240, 32)
		Me.txtBottomCaption.TabIndex = 5
		'
		'cmdCaptionFont
		'
		Me.cmdCaptionFont.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.cmdCaptionFont.Location = New System.Drawing.Point(184, 201)
		Me.cmdCaptionFont.Name = "cmdCaptionFont"
		Me.cmdCaptionFont.Size = New System.Drawing.Size(32, 24)
		Me.cmdCaptionFont.TabIndex = 4
		Me.cmdCaptionFont.Text = "Set"
		'
		'txtBottomSpace
		'
		Me.txtBottomSpace.Location = New System.Drawing.Point(488, 164)
		Me.txtBottomSpace.Name = "txtBottomSpace"
		Me.txtBottomSpace.Size = New System.Drawing.Size(64, 21)
		Me.txtBottomSpace.TabIndex = 9
		'
		'txtUpperSpace
		'
		Me.txtUpperSpace.Location = New System.Drawing.Point(184, 164)
		Me.txtUpperSpace.Name = "txtUpperSpace"
		Me.txtUpperSpace.Size = New System.Drawing.Size(64, 21)
		Me.txtUpperSpace.TabIndex = 3
		'
		'cmdLowerColor
		'
		Me.cmdLowerColor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.cmdLowerColor.Location = New System.Drawing.Point(520, 119)
		Me.cmdLowerColor.Name = "cmdLowerColor"
		Me.cmdLowerColor.Size = New System.Drawing.Size(32, 24)
		Me.cmdLowerColor.TabIndex = 8
		Me.cmdLowerColor.Text = "Set"
		'
		'cmdSetUpperColor
		'
		Me.cmdSetUpperColor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.cmdSetUpperColor.Location = New System.Drawing.Point(216, 119)
		Me.cmdSetUpperColor.Name = "cmdSetUpperColor"
		Me.cmdSetUpperColor.Size = New System.Drawing.Size(32, 24)
		Me.cmdSetUpperColor.TabIndex = 2
		Me.cmdSetUpperColor.Text = "Set"
		'
		'cboBottomAlignment
		'
		Me.cboBottomAlignment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBottomAlignment.Items.AddRange(New Object() {"Left", "Center", "Right"})
		Me.cboBottomAlignment.Location = New System.Drawing.Point(488, 84)
		Me.cboBottomAlignment.Name = "cboBottomAlignment"
		Me.cboBottomAlignment.Size = New System.Drawing.Size(64, 23)
		Me.cboBottomAlignment.TabIndex = 6
		'
		'cboUpperAlignment
		'
		Me.cboUpperAlignment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUpperAlignment.Items.AddRange(New Object() {"Left", "Center", "Right"})
		Me.cboUpperAlignment.Location = New System.Drawing.Point(184, 84)
		Me.cboUpperAlignment.Name = "cboUpperAlignment"
		Me.cboUpperAlignment.Size = New System.Drawing.Size(64, 23)
		Me.cboUpperAlignment.TabIndex = 1
		'
		'lblCaptionFont
		'
		Me.lblCaptionFont.AutoSize = True
		Me.lblCaptionFont.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCaptionFont.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblCaptionFont.Location = New System.Drawing.Point(8, 208)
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
		Me.lblLowerCaptionSpace.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblLowerCaptionSpace.Location = New System.Drawing.Point(312, 168)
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
		Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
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
		Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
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
		Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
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
		Me.lblUpperCaptionSpace.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblUpperCaptionSpace.Location = New System.Drawing.Point(8, 168)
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
		Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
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
		Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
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
		Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label15.Location = New System.Drawing.Point(8, 24)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(87, 15)
		Me.Label15.TabIndex = 0
		Me.Label15.Text = "Upper Caption"
		'
		'DemoText
		'
		Me.DemoText.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.DemoText.BackColor = System.Drawing.SystemColors.Info
		Me.DemoText.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.DemoText.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DemoText.Location = New System.Drawing.Point(368, 381)
		Me.DemoText.Multiline = True
		Me.DemoText.Name = "DemoText"
		Me.DemoText.Size = New System.Drawing.Size(232, 56)
		Me.DemoText.TabIndex = 60
		Me.DemoText.Visible = False
		'
		'DemoLinkLabel
		'
		Me.DemoLinkLabel.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.DemoLinkLabel.AutoSize = True
		Me.DemoLinkLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DemoLinkLabel.Location = New System.Drawing.Point(409, 445)
		Me.DemoLinkLabel.Name = "DemoLinkLabel"
		Me.DemoLinkLabel.Size = New System.Drawing.Size(148, 16)
		Me.DemoLinkLabel.TabIndex = 61
		Me.DemoLinkLabel.TabStop = True
		Me.DemoLinkLabel.Text = "ORDER LICENSE NOW"
		Me.DemoLinkLabel.Visible = False
		Me.DemoLinkLabel.VisitedLinkColor = System.Drawing.Color.Blue
		'
		'PicBox
		'
		Me.PicBox.Location = New System.Drawing.Point(11, 378)
		Me.PicBox.Name = "PicBox"
		Me.PicBox.Size = New System.Drawing.Size(160, 72)
		Me.PicBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.PicBox.TabIndex = 35
		Me.PicBox.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PicBox, "Image Preview   (may not reflect actual size and dimensions)")
		'
		'MainMenu1
		'
		Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuHelp})
		'
		'mnuFile
		'
		Me.mnuFile.Index = 0
		Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSaveImage, Me.mnuPrintImage, Me.mnuSaveXMLFile, Me.mnuLoadXMLValues, Me.mnuCreateMultipleBarcodes, Me.MenuItem4, Me.mnuExit})
		Me.mnuFile.Text = "File"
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
		Me.mnuExit.Shortcut = System.Windows.Forms.Shortcut.CtrlX
		Me.mnuExit.Text = "E&xit"
		'
		'mnuEdit
		'
		Me.mnuEdit.Index = 1
		Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSetToInches, Me.mnuSetToMetric, Me.mnuCopy})
		Me.mnuEdit.Text = "&Edit"
		'
		'mnuSetToInches
		'
		Me.mnuSetToInches.Checked = True
		Me.mnuSetToInches.Index = 0
		Me.mnuSetToInches.Text = "Set Unit of Measure to Inches"
		'
		'mnuSetToMetric
		'
		Me.mnuSetToMetric.Index = 1
		Me.mnuSetToMetric.Text = "Set Unit of Measure To Metric"
		'
		'mnuCopy
		'
		Me.mnuCopy.Index = 2
		Me.mnuCopy.Shortcut = System.Windows.Forms.Shortcut.CtrlC
		Me.mnuCopy.Text = "Copy Image To Clipboard"
		'
		'mnuHelp
		'
		Me.mnuHelp.Index = 2
		Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpFile, Me.mnuOnlineTutorial, Me.MenuItem13, Me.mnuAbout})
		Me.mnuHelp.Text = "Help"
		'
		'mnuHelpFile
		'
		Me.mnuHelpFile.Index = 0
		Me.mnuHelpFile.Shortcut = System.Windows.Forms.Shortcut.F1
		Me.mnuHelpFile.Text = "&Open Help File"
		'
		'mnuOnlineTutorial
		'
		Me.mnuOnlineTutorial.Index = 1
		Me.mnuOnlineTutorial.Text = "Online &Tutorial"
		'
		'MenuItem13
		'
		Me.MenuItem13.Index = 2
		Me.MenuItem13.Text = "-"
		'
		'mnuAbout
		'
		Me.mnuAbout.Index = 3
		Me.mnuAbout.Text = "&About"
		'
		'Timer1
		'
		Me.Timer1.Enabled = True
		Me.Timer1.SynchronizingObject = Me
		'
		'Barcode
		'
		Me.Barcode.ApplyTilde = False
		Me.Barcode.BestMask = True
		Me.Barcode.CaptionAbove = ""
		Me.Barcode.CaptionBelow = ""
		Me.Barcode.CaptionBottomAlignment = System.Drawing.StringAlignment.Center
		Me.Barcode.CaptionBottomColor = System.Drawing.Color.Black
		Me.Barcode.CaptionBottomSpace = 0.1!
		Me.Barcode.CaptionFontAbove = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.Barcode.CaptionFontBelow = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.Barcode.CaptionTopAlignment = System.Drawing.StringAlignment.Center
		Me.Barcode.CaptionTopColor = System.Drawing.Color.Black
		Me.Barcode.CaptionTopSpace = 0.1!
		Me.Barcode.DataToEncode = "Northwind, Inc."
		Me.Barcode.DoPaint = True
		Me.Barcode.EncodingMode = IDAutomation.Windows.Forms.QRCodeBarcode.EncodingModes.Numeric
		Me.Barcode.ErrorCorrection = IDAutomation.Windows.Forms.QRCodeBarcode.ErrorCorrectionLevels.M
		Me.Barcode.FitControlToBarcode = True
		Me.Barcode.LeftMarginCM = 0.2!
		Me.Barcode.Location = New System.Drawing.Point(232, 406)
		Me.Barcode.Name = "Barcode"
		Me.Barcode.OneBitPerPixelImage = False
		Me.Barcode.Resolution = IDAutomation.Windows.Forms.QRCodeBarcode.Resolutions.Screen
		Me.Barcode.ResolutionCustomDPI = 96.0!
		Me.Barcode.ResolutionPrinterToUse = ""
		Me.Barcode.RotationAngle = IDAutomation.Windows.Forms.QRCodeBarcode.RotationAngles.Default
		Me.Barcode.Size = New System.Drawing.Size(66, 66)
		Me.Barcode.TabIndex = 65
		Me.Barcode.TopMarginCM = 0.2!
		Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.Auto
		Me.Barcode.Visible = False
		Me.Barcode.XDimensionCM = 0.0598!
		Me.Barcode.XDimensionMILS = 23.5825!
		'
		'Form1
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(608, 604)
		Me.Controls.Add(Me.Barcode)
		Me.Controls.Add(Me.DemoText)
		Me.Controls.Add(Me.DemoLinkLabel)
		Me.Controls.Add(Me.PicBox)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.btnHelp)
		Me.Controls.Add(Me.btnCopy2Clip)
		Me.Controls.Add(Me.btnGenerateImagefile)
		Me.Controls.Add(Me.btnPrintImage)
		Me.Controls.Add(Me.TabControl1)
		Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.Color.Black
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.Menu = Me.MainMenu1
		Me.Name = "Form1"
		Me.Text = "Northwind QR-Code Image Generator Version 2020"
		Me.TabControl1.ResumeLayout(False)
		Me.tabBarcodeProps.ResumeLayout(False)
		Me.tabBarcodeProps.PerformLayout()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.tabVCARDProps.ResumeLayout(False)
		Me.GroupBox7.ResumeLayout(False)
		Me.GroupBox7.PerformLayout()
		Me.GroupBox6.ResumeLayout(False)
		Me.GroupBox6.PerformLayout()
		Me.GroupBox5.ResumeLayout(False)
		Me.GroupBox5.PerformLayout()
		Me.tabCommonEncProps.ResumeLayout(False)
		Me.GroupBox8.ResumeLayout(False)
		Me.GroupBox8.PerformLayout()
		Me.tabImageProps.ResumeLayout(False)
		Me.tabImageProps.PerformLayout()
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox3.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.tabCaptionProps.ResumeLayout(False)
		Me.GroupBox4.ResumeLayout(False)
		Me.GroupBox4.PerformLayout()
		CType(Me.PicBox, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Timer1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
End Class
