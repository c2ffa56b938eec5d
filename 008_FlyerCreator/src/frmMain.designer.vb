Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Windows Form Designer generated code
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.btnCloseWindow = New System.Windows.Forms.Button()
        Me.btnMinimize = New System.Windows.Forms.Button()
        Me.grpLayout = New System.Windows.Forms.GroupBox()
        Me.pnlListViewContainer = New System.Windows.Forms.Panel()
        Me.lvTemplatesNew = New Manina.Windows.Forms.ImageListView()
        Me.CmbTemplateLocation = New System.Windows.Forms.ComboBox()
        Me.btnLoadTemplates = New System.Windows.Forms.Button()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.lstTemplateCategory = New System.Windows.Forms.ListBox()
        Me.lblCatCaption = New System.Windows.Forms.Label()
        Me.lblFormTitle = New System.Windows.Forms.Label()
        Me.lblEnterData = New System.Windows.Forms.Label()
        Me.lblPreview = New System.Windows.Forms.Label()
        Me.grpData = New System.Windows.Forms.GroupBox()
        Me.btnEditPageProperties = New System.Windows.Forms.Button()
        Me.GrpEditPageProperties = New System.Windows.Forms.GroupBox()
        Me.rbtnPagePortrait = New System.Windows.Forms.RadioButton()
        Me.rbtnPageLandscape = New System.Windows.Forms.RadioButton()
        Me.lblPStyle = New System.Windows.Forms.Label()
        Me.CmbUpdatePageDpi = New System.Windows.Forms.ComboBox()
        Me.lblPSize = New System.Windows.Forms.Label()
        Me.btnUpdateFlyerBGColor = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblPBackColor = New System.Windows.Forms.Label()
        Me.txtUpdatePageHeight = New System.Windows.Forms.TextBox()
        Me.CmbUpdatePageScale = New System.Windows.Forms.ComboBox()
        Me.txtUpdatePageWidth = New System.Windows.Forms.TextBox()
        Me.btnResetPageDefault = New System.Windows.Forms.Button()
        Me.CmbUpdatePageSize = New System.Windows.Forms.ComboBox()
        Me.lblPDPI = New System.Windows.Forms.Label()
        Me.lblLayers = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.TSlblMagnifierImage = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripCmbFlyerZoom = New System.Windows.Forms.ToolStripComboBox()
        Me.btnImageOption = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnIEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnMask = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImagePropertyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSbtnPlugins = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnAddImageFromCamera = New System.Windows.Forms.ToolStripButton()
        Me.btnImage = New System.Windows.Forms.ToolStripButton()
        Me.btnAddtext = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnRemove = New System.Windows.Forms.ToolStripButton()
        Me.pnlEnterData = New System.Windows.Forms.Panel()
        Me.pnlInnerEnterData = New System.Windows.Forms.Panel()
        Me.PicPrintShotcut = New FlyerCreator.PictureBoxClass()
        Me.PicVerticalRuler = New FlyerCreator.Telbetec.UtilityLibrary.Controls.RulerControl()
        Me.PicHorizentalRuler = New FlyerCreator.Telbetec.UtilityLibrary.Controls.RulerControl()
        Me.cboControls = New System.Windows.Forms.ComboBox()
        Me.GrpImgEnhance = New System.Windows.Forms.TableLayoutPanel()
        Me.cgImage = New EvleTix.CollapsableGroup()
        Me.txtImgLocation = New System.Windows.Forms.TextBox()
        Me.btnImgBrowse = New System.Windows.Forms.Button()
        Me.lblCaptionImageLocation = New System.Windows.Forms.Label()
        Me.cgImgOutlineandShadow = New EvleTix.CollapsableGroup()
        Me.rdoImgCenter = New System.Windows.Forms.RadioButton()
        Me.rdoImgRightBottom = New System.Windows.Forms.RadioButton()
        Me.lblImgOutline = New System.Windows.Forms.Label()
        Me.rdoImgRightTop = New System.Windows.Forms.RadioButton()
        Me.lblImgShadow = New System.Windows.Forms.Label()
        Me.rdoImgLeftBottom = New System.Windows.Forms.RadioButton()
        Me.lblImgShadowDirection = New System.Windows.Forms.Label()
        Me.rdoImgLeftTop = New System.Windows.Forms.RadioButton()
        Me.btnImgOutLineColor = New System.Windows.Forms.Button()
        Me.txtImgShadowWidth = New System.Windows.Forms.TextBox()
        Me.btnImgShadowColor = New System.Windows.Forms.Button()
        Me.txtImgOutlineWidth = New System.Windows.Forms.TextBox()
        Me.TrackImgOutline = New System.Windows.Forms.TrackBar()
        Me.TrackImgShadow = New System.Windows.Forms.TrackBar()
        Me.cgImgRotation = New EvleTix.CollapsableGroup()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblImgLocation = New System.Windows.Forms.Label()
        Me.lblImgSize = New System.Windows.Forms.Label()
        Me.lblImgRotate = New System.Windows.Forms.Label()
        Me.txtImgWidth = New System.Windows.Forms.TextBox()
        Me.TrackImgRotation = New System.Windows.Forms.TrackBar()
        Me.txtImgHeight = New System.Windows.Forms.TextBox()
        Me.txtImgRotationWidth = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtImgY = New System.Windows.Forms.TextBox()
        Me.txtImgX = New System.Windows.Forms.TextBox()
        Me.GrpText = New System.Windows.Forms.TableLayoutPanel()
        Me.cgRotation = New EvleTix.CollapsableGroup()
        Me.lblTextLocation = New System.Windows.Forms.Label()
        Me.lblTextRotate = New System.Windows.Forms.Label()
        Me.TrackTextRotate = New System.Windows.Forms.TrackBar()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTextRotate = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.picCWRotateIcon = New System.Windows.Forms.PictureBox()
        Me.txtTextY = New System.Windows.Forms.TextBox()
        Me.txtTextX = New System.Windows.Forms.TextBox()
        Me.picACWRotateIcon = New System.Windows.Forms.PictureBox()
        Me.CollapsableGroup1 = New EvleTix.CollapsableGroup()
        Me.lblTextAlign = New System.Windows.Forms.Label()
        Me.rdoRightAlign = New System.Windows.Forms.RadioButton()
        Me.txtUpdateText = New System.Windows.Forms.TextBox()
        Me.rdoCenterAlign = New System.Windows.Forms.RadioButton()
        Me.lblUpdateText = New System.Windows.Forms.Label()
        Me.rdoLeftAlign = New System.Windows.Forms.RadioButton()
        Me.cmbStyle = New System.Windows.Forms.ComboBox()
        Me.cmbFontName = New System.Windows.Forms.ComboBox()
        Me.cboSize = New System.Windows.Forms.ComboBox()
        Me.lblTextColor = New System.Windows.Forms.Label()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.btnTextForeColor = New System.Windows.Forms.Button()
        Me.cgOutlineandShadow = New EvleTix.CollapsableGroup()
        Me.lblTextShadow = New System.Windows.Forms.Label()
        Me.btnTextShadowColor = New System.Windows.Forms.Button()
        Me.lblShadowDirection = New System.Windows.Forms.Label()
        Me.rdoTextTopRight = New System.Windows.Forms.RadioButton()
        Me.TrackTextShadow = New System.Windows.Forms.TrackBar()
        Me.rdoTextbottomRight = New System.Windows.Forms.RadioButton()
        Me.txtTextShadow = New System.Windows.Forms.TextBox()
        Me.rdoTextbottomLeft = New System.Windows.Forms.RadioButton()
        Me.ChkTextOutline = New System.Windows.Forms.CheckBox()
        Me.picHaveShadowIcon = New System.Windows.Forms.PictureBox()
        Me.btnTextOutlineColor = New System.Windows.Forms.Button()
        Me.rdoButtonMiddle = New System.Windows.Forms.RadioButton()
        Me.rdoTextTopLeft = New System.Windows.Forms.RadioButton()
        Me.picNoShadowIcon = New System.Windows.Forms.PictureBox()
        Me.grpPreview = New System.Windows.Forms.GroupBox()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripCmbPrinters = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripCmbPageSizes = New System.Windows.Forms.ToolStripComboBox()
        Me.TSbtnLandscape = New System.Windows.Forms.ToolStripButton()
        Me.TSbtnPortrait = New System.Windows.Forms.ToolStripButton()
        Me.lblLeftMargin = New System.Windows.Forms.ToolStripLabel()
        Me.TStxtLeftMargin = New System.Windows.Forms.ToolStripTextBox()
        Me.lblTopMargin = New System.Windows.Forms.ToolStripLabel()
        Me.TStxtTopMargin = New System.Windows.Forms.ToolStripTextBox()
        Me.TsbtnCenteredAll = New System.Windows.Forms.ToolStripButton()
        Me.lblNoPrinter = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripZoom = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripCmbZoom = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripbtnNextPage = New System.Windows.Forms.ToolStripButton()
        Me.lblPrintPageCount = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripbtnBackPage = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripcmbDocumentStyleOnPage = New System.Windows.Forms.ToolStripComboBox()
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.lblSelectLayout = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnMenu = New System.Windows.Forms.Button()
        Me.MainMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuMaximize = New System.Windows.Forms.ToolStripMenuItem()
        Me.NextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UploadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMainToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnlineTemplatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LanguageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnEmail = New System.Windows.Forms.Button()
        Me.btnUpload = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnRegister = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.RClickMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MoveToFrontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveForwardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.ImageEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReloadImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetAsBackgroundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddImageFromcamera = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ApplyMaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveMaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.PropertyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuMainRightClick = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveBackgroundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddNewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblAppVersion = New System.Windows.Forms.Label()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.docToPrint = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.lblLoading = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.lblCurrentFlyerName = New System.Windows.Forms.Label()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.picProgressLoading = New System.Windows.Forms.PictureBox()
        Me.picBottom = New System.Windows.Forms.PictureBox()
        Me.pnlMainContainer = New System.Windows.Forms.Panel()
        Me.grpLayout.SuspendLayout()
        Me.pnlListViewContainer.SuspendLayout()
        Me.grpData.SuspendLayout()
        Me.GrpEditPageProperties.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.pnlEnterData.SuspendLayout()
        Me.pnlInnerEnterData.SuspendLayout()
        CType(Me.PicPrintShotcut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpImgEnhance.SuspendLayout()
        Me.cgImage.SuspendLayout()
        Me.cgImgOutlineandShadow.SuspendLayout()
        CType(Me.TrackImgOutline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackImgShadow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cgImgRotation.SuspendLayout()
        CType(Me.TrackImgRotation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpText.SuspendLayout()
        Me.cgRotation.SuspendLayout()
        CType(Me.TrackTextRotate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCWRotateIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picACWRotateIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CollapsableGroup1.SuspendLayout()
        Me.cgOutlineandShadow.SuspendLayout()
        CType(Me.TrackTextShadow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHaveShadowIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNoShadowIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPreview.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.MainMenu.SuspendLayout()
        Me.RClickMenu.SuspendLayout()
        Me.MenuMainRightClick.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProgressLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMainContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCloseWindow
        '
        Me.btnCloseWindow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCloseWindow.BackColor = System.Drawing.Color.Transparent
        Me.btnCloseWindow.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnCloseWindow.ForeColor = System.Drawing.Color.Red
        Me.btnCloseWindow.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCloseWindow.Location = New System.Drawing.Point(889, -5)
        Me.btnCloseWindow.Name = "btnCloseWindow"
        Me.btnCloseWindow.Size = New System.Drawing.Size(50, 25)
        Me.btnCloseWindow.TabIndex = 55
        Me.btnCloseWindow.Text = "X"
        Me.btnCloseWindow.UseVisualStyleBackColor = False
        '
        'btnMinimize
        '
        Me.btnMinimize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMinimize.BackColor = System.Drawing.Color.Transparent
        Me.btnMinimize.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnMinimize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnMinimize.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnMinimize.Location = New System.Drawing.Point(853, -5)
        Me.btnMinimize.Name = "btnMinimize"
        Me.btnMinimize.Size = New System.Drawing.Size(33, 25)
        Me.btnMinimize.TabIndex = 54
        Me.btnMinimize.Text = "_"
        Me.btnMinimize.UseVisualStyleBackColor = False
        '
        'grpLayout
        '
        Me.grpLayout.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpLayout.BackColor = System.Drawing.Color.Transparent
        Me.grpLayout.Controls.Add(Me.pnlListViewContainer)
        Me.grpLayout.Controls.Add(Me.CmbTemplateLocation)
        Me.grpLayout.Controls.Add(Me.btnLoadTemplates)
        Me.grpLayout.Controls.Add(Me.lblLocation)
        Me.grpLayout.Controls.Add(Me.lstTemplateCategory)
        Me.grpLayout.Controls.Add(Me.lblCatCaption)
        Me.grpLayout.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.grpLayout.Location = New System.Drawing.Point(0, 48)
        Me.grpLayout.Name = "grpLayout"
        Me.grpLayout.Size = New System.Drawing.Size(945, 597)
        Me.grpLayout.TabIndex = 4
        Me.grpLayout.TabStop = False
        Me.grpLayout.Tag = "1"
        Me.grpLayout.Visible = False
        '
        'pnlListViewContainer
        '
        Me.pnlListViewContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlListViewContainer.Controls.Add(Me.lvTemplatesNew)
        Me.pnlListViewContainer.Location = New System.Drawing.Point(3, 9)
        Me.pnlListViewContainer.Name = "pnlListViewContainer"
        Me.pnlListViewContainer.Size = New System.Drawing.Size(640, 585)
        Me.pnlListViewContainer.TabIndex = 16
        '
        'lvTemplatesNew
        '
        Me.lvTemplatesNew.CacheLimit = "0"
        Me.lvTemplatesNew.DefaultImage = My.Resources.Resources.EFC3_Icon_32X32
        Me.lvTemplatesNew.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvTemplatesNew.ErrorImage = CType(resources.GetObject("lvTemplatesNew.ErrorImage"), System.Drawing.Image)
        Me.lvTemplatesNew.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvTemplatesNew.Location = New System.Drawing.Point(0, 0)
        Me.lvTemplatesNew.Name = "lvTemplatesNew"
        Me.lvTemplatesNew.OverLoad = False
        Me.lvTemplatesNew.Size = New System.Drawing.Size(640, 585)
        Me.lvTemplatesNew.TabIndex = 14
        Me.lvTemplatesNew.Text = ""
        '
        'CmbTemplateLocation
        '
        Me.CmbTemplateLocation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmbTemplateLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTemplateLocation.FormattingEnabled = True
        Me.CmbTemplateLocation.Location = New System.Drawing.Point(649, 26)
        Me.CmbTemplateLocation.Name = "CmbTemplateLocation"
        Me.CmbTemplateLocation.Size = New System.Drawing.Size(249, 21)
        Me.CmbTemplateLocation.TabIndex = 15
        '
        'btnLoadTemplates
        '
        Me.btnLoadTemplates.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLoadTemplates.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLoadTemplates.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadTemplates.Location = New System.Drawing.Point(904, 26)
        Me.btnLoadTemplates.Name = "btnLoadTemplates"
        Me.btnLoadTemplates.Size = New System.Drawing.Size(29, 20)
        Me.btnLoadTemplates.TabIndex = 13
        Me.btnLoadTemplates.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btnLoadTemplates, "Choose Location")
        Me.btnLoadTemplates.UseVisualStyleBackColor = True
        '
        'lblLocation
        '
        Me.lblLocation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Location = New System.Drawing.Point(649, 10)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(48, 13)
        Me.lblLocation.TabIndex = 11
        Me.lblLocation.Text = "Location"
        '
        'lstTemplateCategory
        '
        Me.lstTemplateCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstTemplateCategory.FormattingEnabled = True
        Me.lstTemplateCategory.HorizontalScrollbar = True
        Me.lstTemplateCategory.IntegralHeight = False
        Me.lstTemplateCategory.Items.AddRange(New Object() {"< Show All >"})
        Me.lstTemplateCategory.Location = New System.Drawing.Point(649, 79)
        Me.lstTemplateCategory.Name = "lstTemplateCategory"
        Me.lstTemplateCategory.Size = New System.Drawing.Size(283, 511)
        Me.lstTemplateCategory.TabIndex = 3
        '
        'lblCatCaption
        '
        Me.lblCatCaption.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCatCaption.AutoSize = True
        Me.lblCatCaption.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCatCaption.Location = New System.Drawing.Point(646, 57)
        Me.lblCatCaption.Name = "lblCatCaption"
        Me.lblCatCaption.Size = New System.Drawing.Size(85, 13)
        Me.lblCatCaption.TabIndex = 2
        Me.lblCatCaption.Text = "Select Category:"
        '
        'lblFormTitle
        '
        Me.lblFormTitle.AutoSize = True
        Me.lblFormTitle.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lblFormTitle.ForeColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.lblFormTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblFormTitle.Location = New System.Drawing.Point(50, 4)
        Me.lblFormTitle.Name = "lblFormTitle"
        Me.lblFormTitle.Size = New System.Drawing.Size(175, 24)
        Me.lblFormTitle.TabIndex = 5
        Me.lblFormTitle.Text = "Easy Flyer Creator"
        '
        'lblEnterData
        '
        Me.lblEnterData.AutoSize = True
        Me.lblEnterData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblEnterData.ForeColor = System.Drawing.Color.Silver
        Me.lblEnterData.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblEnterData.Location = New System.Drawing.Point(178, 35)
        Me.lblEnterData.Name = "lblEnterData"
        Me.lblEnterData.Size = New System.Drawing.Size(46, 13)
        Me.lblEnterData.TabIndex = 8
        Me.lblEnterData.Text = "Design"
        Me.lblEnterData.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPreview
        '
        Me.lblPreview.AutoSize = True
        Me.lblPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblPreview.ForeColor = System.Drawing.Color.Silver
        Me.lblPreview.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPreview.Location = New System.Drawing.Point(279, 35)
        Me.lblPreview.Name = "lblPreview"
        Me.lblPreview.Size = New System.Drawing.Size(52, 13)
        Me.lblPreview.TabIndex = 9
        Me.lblPreview.Text = "Preview"
        Me.lblPreview.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'grpData
        '
        Me.grpData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpData.BackColor = System.Drawing.Color.Transparent
        Me.grpData.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.grpData.Controls.Add(Me.btnEditPageProperties)
        Me.grpData.Controls.Add(Me.GrpEditPageProperties)
        Me.grpData.Controls.Add(Me.lblLayers)
        Me.grpData.Controls.Add(Me.ToolStrip2)
        Me.grpData.Controls.Add(Me.pnlEnterData)
        Me.grpData.Controls.Add(Me.cboControls)
        Me.grpData.Controls.Add(Me.GrpImgEnhance)
        Me.grpData.Controls.Add(Me.GrpText)
        Me.grpData.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.grpData.Location = New System.Drawing.Point(0, 48)
        Me.grpData.Name = "grpData"
        Me.grpData.Size = New System.Drawing.Size(945, 597)
        Me.grpData.TabIndex = 21
        Me.grpData.TabStop = False
        Me.grpData.Tag = "3"
        Me.grpData.Visible = False
        '
        'btnEditPageProperties
        '
        Me.btnEditPageProperties.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditPageProperties.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditPageProperties.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEditPageProperties.Location = New System.Drawing.Point(605, 565)
        Me.btnEditPageProperties.Name = "btnEditPageProperties"
        Me.btnEditPageProperties.Size = New System.Drawing.Size(328, 25)
        Me.btnEditPageProperties.TabIndex = 173
        Me.btnEditPageProperties.Text = "Show Page Properties  ▲"
        Me.btnEditPageProperties.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnEditPageProperties, "Click Here to Open Template Properties")
        Me.btnEditPageProperties.UseVisualStyleBackColor = True
        '
        'GrpEditPageProperties
        '
        Me.GrpEditPageProperties.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpEditPageProperties.Controls.Add(Me.rbtnPagePortrait)
        Me.GrpEditPageProperties.Controls.Add(Me.rbtnPageLandscape)
        Me.GrpEditPageProperties.Controls.Add(Me.lblPStyle)
        Me.GrpEditPageProperties.Controls.Add(Me.CmbUpdatePageDpi)
        Me.GrpEditPageProperties.Controls.Add(Me.lblPSize)
        Me.GrpEditPageProperties.Controls.Add(Me.btnUpdateFlyerBGColor)
        Me.GrpEditPageProperties.Controls.Add(Me.Label15)
        Me.GrpEditPageProperties.Controls.Add(Me.lblPBackColor)
        Me.GrpEditPageProperties.Controls.Add(Me.txtUpdatePageHeight)
        Me.GrpEditPageProperties.Controls.Add(Me.CmbUpdatePageScale)
        Me.GrpEditPageProperties.Controls.Add(Me.txtUpdatePageWidth)
        Me.GrpEditPageProperties.Controls.Add(Me.btnResetPageDefault)
        Me.GrpEditPageProperties.Controls.Add(Me.CmbUpdatePageSize)
        Me.GrpEditPageProperties.Controls.Add(Me.lblPDPI)
        Me.GrpEditPageProperties.Location = New System.Drawing.Point(605, 460)
        Me.GrpEditPageProperties.Name = "GrpEditPageProperties"
        Me.GrpEditPageProperties.Size = New System.Drawing.Size(328, 102)
        Me.GrpEditPageProperties.TabIndex = 172
        Me.GrpEditPageProperties.TabStop = False
        Me.GrpEditPageProperties.Visible = False
        '
        'rbtnPagePortrait
        '
        Me.rbtnPagePortrait.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtnPagePortrait.Image = CType(resources.GetObject("rbtnPagePortrait.Image"), System.Drawing.Image)
        Me.rbtnPagePortrait.Location = New System.Drawing.Point(86, 71)
        Me.rbtnPagePortrait.Name = "rbtnPagePortrait"
        Me.rbtnPagePortrait.Size = New System.Drawing.Size(28, 28)
        Me.rbtnPagePortrait.TabIndex = 22
        Me.rbtnPagePortrait.TabStop = True
        Me.rbtnPagePortrait.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.rbtnPagePortrait, "Portrait")
        Me.rbtnPagePortrait.UseVisualStyleBackColor = True
        '
        'rbtnPageLandscape
        '
        Me.rbtnPageLandscape.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtnPageLandscape.Image = CType(resources.GetObject("rbtnPageLandscape.Image"), System.Drawing.Image)
        Me.rbtnPageLandscape.Location = New System.Drawing.Point(52, 71)
        Me.rbtnPageLandscape.Name = "rbtnPageLandscape"
        Me.rbtnPageLandscape.Size = New System.Drawing.Size(28, 28)
        Me.rbtnPageLandscape.TabIndex = 21
        Me.rbtnPageLandscape.TabStop = True
        Me.rbtnPageLandscape.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.rbtnPageLandscape, "Landscape")
        Me.rbtnPageLandscape.UseVisualStyleBackColor = True
        '
        'lblPStyle
        '
        Me.lblPStyle.Location = New System.Drawing.Point(6, 79)
        Me.lblPStyle.Name = "lblPStyle"
        Me.lblPStyle.Size = New System.Drawing.Size(40, 13)
        Me.lblPStyle.TabIndex = 20
        Me.lblPStyle.Text = "Style"
        Me.lblPStyle.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CmbUpdatePageDpi
        '
        Me.CmbUpdatePageDpi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbUpdatePageDpi.FormattingEnabled = True
        Me.CmbUpdatePageDpi.Items.AddRange(New Object() {"72", "96", "100", "150", "300", "600", "800", "1000", "1200"})
        Me.CmbUpdatePageDpi.Location = New System.Drawing.Point(258, 45)
        Me.CmbUpdatePageDpi.Name = "CmbUpdatePageDpi"
        Me.CmbUpdatePageDpi.Size = New System.Drawing.Size(58, 21)
        Me.CmbUpdatePageDpi.TabIndex = 17
        '
        'lblPSize
        '
        Me.lblPSize.Location = New System.Drawing.Point(6, 17)
        Me.lblPSize.Name = "lblPSize"
        Me.lblPSize.Size = New System.Drawing.Size(40, 13)
        Me.lblPSize.TabIndex = 1
        Me.lblPSize.Text = "Size"
        Me.lblPSize.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnUpdateFlyerBGColor
        '
        Me.btnUpdateFlyerBGColor.BackColor = System.Drawing.Color.White
        Me.btnUpdateFlyerBGColor.Location = New System.Drawing.Point(78, 43)
        Me.btnUpdateFlyerBGColor.Name = "btnUpdateFlyerBGColor"
        Me.btnUpdateFlyerBGColor.Size = New System.Drawing.Size(45, 23)
        Me.btnUpdateFlyerBGColor.TabIndex = 16
        Me.btnUpdateFlyerBGColor.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(197, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(14, 13)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "X"
        '
        'lblPBackColor
        '
        Me.lblPBackColor.Location = New System.Drawing.Point(7, 48)
        Me.lblPBackColor.Name = "lblPBackColor"
        Me.lblPBackColor.Size = New System.Drawing.Size(65, 13)
        Me.lblPBackColor.TabIndex = 15
        Me.lblPBackColor.Text = "Back Color"
        Me.lblPBackColor.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtUpdatePageHeight
        '
        Me.txtUpdatePageHeight.Enabled = False
        Me.txtUpdatePageHeight.Location = New System.Drawing.Point(215, 14)
        Me.txtUpdatePageHeight.MaxLength = 10
        Me.txtUpdatePageHeight.Name = "txtUpdatePageHeight"
        Me.txtUpdatePageHeight.Size = New System.Drawing.Size(37, 20)
        Me.txtUpdatePageHeight.TabIndex = 5
        Me.txtUpdatePageHeight.Text = "8.5"
        '
        'CmbUpdatePageScale
        '
        Me.CmbUpdatePageScale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbUpdatePageScale.FormattingEnabled = True
        Me.CmbUpdatePageScale.Items.AddRange(New Object() {"Inch", "CM", "MM", "Pixels"})
        Me.CmbUpdatePageScale.Location = New System.Drawing.Point(258, 14)
        Me.CmbUpdatePageScale.Name = "CmbUpdatePageScale"
        Me.CmbUpdatePageScale.Size = New System.Drawing.Size(58, 21)
        Me.CmbUpdatePageScale.TabIndex = 7
        '
        'txtUpdatePageWidth
        '
        Me.txtUpdatePageWidth.Enabled = False
        Me.txtUpdatePageWidth.Location = New System.Drawing.Point(158, 14)
        Me.txtUpdatePageWidth.MaxLength = 10
        Me.txtUpdatePageWidth.Name = "txtUpdatePageWidth"
        Me.txtUpdatePageWidth.Size = New System.Drawing.Size(37, 20)
        Me.txtUpdatePageWidth.TabIndex = 4
        Me.txtUpdatePageWidth.Text = "10"
        '
        'btnResetPageDefault
        '
        Me.btnResetPageDefault.Location = New System.Drawing.Point(200, 74)
        Me.btnResetPageDefault.Name = "btnResetPageDefault"
        Me.btnResetPageDefault.Size = New System.Drawing.Size(116, 23)
        Me.btnResetPageDefault.TabIndex = 0
        Me.btnResetPageDefault.Text = "Reset Default"
        Me.btnResetPageDefault.UseVisualStyleBackColor = True
        '
        'CmbUpdatePageSize
        '
        Me.CmbUpdatePageSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbUpdatePageSize.FormattingEnabled = True
        Me.CmbUpdatePageSize.Items.AddRange(New Object() {"A4", "Letter", "Legal", "A5", "A3", "A7", "Custom Size"})
        Me.CmbUpdatePageSize.Location = New System.Drawing.Point(52, 13)
        Me.CmbUpdatePageSize.Name = "CmbUpdatePageSize"
        Me.CmbUpdatePageSize.Size = New System.Drawing.Size(100, 21)
        Me.CmbUpdatePageSize.TabIndex = 2
        '
        'lblPDPI
        '
        Me.lblPDPI.AutoSize = True
        Me.lblPDPI.Location = New System.Drawing.Point(227, 48)
        Me.lblPDPI.Name = "lblPDPI"
        Me.lblPDPI.Size = New System.Drawing.Size(25, 13)
        Me.lblPDPI.TabIndex = 11
        Me.lblPDPI.Text = "DPI"
        Me.lblPDPI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLayers
        '
        Me.lblLayers.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLayers.Location = New System.Drawing.Point(597, 57)
        Me.lblLayers.Name = "lblLayers"
        Me.lblLayers.Size = New System.Drawing.Size(54, 18)
        Me.lblLayers.TabIndex = 169
        Me.lblLayers.Text = "Layers"
        Me.lblLayers.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.[Hidden]
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSlblMagnifierImage, Me.ToolStripCmbFlyerZoom, Me.btnImageOption, Me.ToolStripSeparator5, Me.TSbtnPlugins, Me.btnAddImageFromCamera, Me.btnImage, Me.btnAddtext, Me.ToolStripSeparator3, Me.btnRemove})
        Me.ToolStrip2.Location = New System.Drawing.Point(591, 10)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(347, 39)
        Me.ToolStrip2.TabIndex = 156
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'TSlblMagnifierImage
        '
        Me.TSlblMagnifierImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSlblMagnifierImage.Image = CType(resources.GetObject("TSlblMagnifierImage.Image"), System.Drawing.Image)
        Me.TSlblMagnifierImage.Name = "TSlblMagnifierImage"
        Me.TSlblMagnifierImage.Size = New System.Drawing.Size(32, 36)
        '
        'ToolStripCmbFlyerZoom
        '
        Me.ToolStripCmbFlyerZoom.AutoSize = False
        Me.ToolStripCmbFlyerZoom.DropDownWidth = 75
        Me.ToolStripCmbFlyerZoom.Items.AddRange(New Object() {"200", "100", "50", "25", "10", "Auto Fit"})
        Me.ToolStripCmbFlyerZoom.Name = "ToolStripCmbFlyerZoom"
        Me.ToolStripCmbFlyerZoom.Size = New System.Drawing.Size(64, 23)
        Me.ToolStripCmbFlyerZoom.Text = "Auto Fit"
        '
        'btnImageOption
        '
        Me.btnImageOption.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnImageOption.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnIEditor, Me.btnMask, Me.ImagePropertyToolStripMenuItem})
        Me.btnImageOption.Image = My.Resources.Resources.photos
        Me.btnImageOption.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnImageOption.Name = "btnImageOption"
        Me.btnImageOption.Size = New System.Drawing.Size(45, 36)
        Me.btnImageOption.Text = "Image Options"
        '
        'btnIEditor
        '
        Me.btnIEditor.Image = My.Resources.Resources.ImgEditor2
        Me.btnIEditor.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnIEditor.Name = "btnIEditor"
        Me.btnIEditor.Size = New System.Drawing.Size(182, 38)
        Me.btnIEditor.Text = "Image Editor"
        '
        'btnMask
        '
        Me.btnMask.Image = My.Resources.Resources.scribble_photos
        Me.btnMask.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnMask.Name = "btnMask"
        Me.btnMask.Size = New System.Drawing.Size(182, 38)
        Me.btnMask.Text = "Photo Masking"
        '
        'ImagePropertyToolStripMenuItem
        '
        Me.ImagePropertyToolStripMenuItem.Image = My.Resources.Resources.IC1075562
        Me.ImagePropertyToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ImagePropertyToolStripMenuItem.Name = "ImagePropertyToolStripMenuItem"
        Me.ImagePropertyToolStripMenuItem.Size = New System.Drawing.Size(182, 38)
        Me.ImagePropertyToolStripMenuItem.Text = "Image Properties"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'TSbtnPlugins
        '
        Me.TSbtnPlugins.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSbtnPlugins.Image = My.Resources.Resources.script_add
        Me.TSbtnPlugins.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSbtnPlugins.Name = "TSbtnPlugins"
        Me.TSbtnPlugins.Size = New System.Drawing.Size(45, 36)
        Me.TSbtnPlugins.Text = "Plugins"
        '
        'btnAddImageFromCamera
        '
        Me.btnAddImageFromCamera.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddImageFromCamera.Image = CType(resources.GetObject("btnAddImageFromCamera.Image"), System.Drawing.Image)
        Me.btnAddImageFromCamera.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddImageFromCamera.Name = "btnAddImageFromCamera"
        Me.btnAddImageFromCamera.Size = New System.Drawing.Size(36, 36)
        Me.btnAddImageFromCamera.Text = "ToolStripButton1"
        '
        'btnImage
        '
        Me.btnImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnImage.Image = My.Resources.Resources.image_add_icon
        Me.btnImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnImage.Name = "btnImage"
        Me.btnImage.Size = New System.Drawing.Size(36, 36)
        Me.btnImage.Text = "Add New Picture"
        '
        'btnAddtext
        '
        Me.btnAddtext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddtext.Image = My.Resources.Resources.rich_text_format_icon
        Me.btnAddtext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddtext.Name = "btnAddtext"
        Me.btnAddtext.Size = New System.Drawing.Size(36, 36)
        Me.btnAddtext.Text = "Add New Text"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'btnRemove
        '
        Me.btnRemove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRemove.Image = CType(resources.GetObject("btnRemove.Image"), System.Drawing.Image)
        Me.btnRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(36, 36)
        Me.btnRemove.Text = "Delete Selected Item"
        '
        'pnlEnterData
        '
        Me.pnlEnterData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlEnterData.BackColor = System.Drawing.Color.DarkGray
        Me.pnlEnterData.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlEnterData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEnterData.Controls.Add(Me.pnlInnerEnterData)
        Me.pnlEnterData.Controls.Add(Me.PicVerticalRuler)
        Me.pnlEnterData.Controls.Add(Me.PicHorizentalRuler)
        Me.pnlEnterData.Location = New System.Drawing.Point(6, 9)
        Me.pnlEnterData.Name = "pnlEnterData"
        Me.pnlEnterData.Size = New System.Drawing.Size(585, 585)
        Me.pnlEnterData.TabIndex = 37
        '
        'pnlInnerEnterData
        '
        Me.pnlInnerEnterData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlInnerEnterData.Controls.Add(Me.PicPrintShotcut)
        Me.pnlInnerEnterData.Location = New System.Drawing.Point(18, 18)
        Me.pnlInnerEnterData.Name = "pnlInnerEnterData"
        Me.pnlInnerEnterData.Size = New System.Drawing.Size(563, 563)
        Me.pnlInnerEnterData.TabIndex = 176
        '
        'PicPrintShotcut
        '
        Me.PicPrintShotcut.BackColor = System.Drawing.Color.White
        Me.PicPrintShotcut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PicPrintShotcut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicPrintShotcut.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PicPrintShotcut.Location = New System.Drawing.Point(8, 104)
        Me.PicPrintShotcut.Name = "PicPrintShotcut"
        Me.PicPrintShotcut.Size = New System.Drawing.Size(552, 308)
        Me.PicPrintShotcut.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicPrintShotcut.TabIndex = 0
        Me.PicPrintShotcut.TabStop = False
        '
        'PicVerticalRuler
        '
        Me.PicVerticalRuler.ActualSize = True
        Me.PicVerticalRuler.DivisionMarkFactor = 5
        Me.PicVerticalRuler.Divisions = 10
        Me.PicVerticalRuler.ForeColor = System.Drawing.Color.Black
        Me.PicVerticalRuler.Location = New System.Drawing.Point(0, 25)
        Me.PicVerticalRuler.MajorInterval = 1
        Me.PicVerticalRuler.MiddleMarkFactor = 3
        Me.PicVerticalRuler.MouseTrackingOn = True
        Me.PicVerticalRuler.Name = "PicVerticalRuler"
        Me.PicVerticalRuler.Orientation = FlyerCreator.Telbetec.UtilityLibrary.Controls.enumOrientation.orVertical
        Me.PicVerticalRuler.RulerAlignment = FlyerCreator.Telbetec.UtilityLibrary.Controls.enumRulerAlignment.raTopOrLeft
        Me.PicVerticalRuler.ScaleMode = FlyerCreator.Telbetec.UtilityLibrary.Controls.enumScaleMode.smInches
        Me.PicVerticalRuler.Size = New System.Drawing.Size(18, 555)
        Me.PicVerticalRuler.StartValue = 0.0R
        Me.PicVerticalRuler.TabIndex = 175
        Me.PicVerticalRuler.Text = "RulerControl4"
        Me.PicVerticalRuler.VerticalNumbers = True
        Me.PicVerticalRuler.ZoomFactor = 1.0R
        '
        'PicHorizentalRuler
        '
        Me.PicHorizentalRuler.ActualSize = True
        Me.PicHorizentalRuler.DivisionMarkFactor = 5
        Me.PicHorizentalRuler.Divisions = 10
        Me.PicHorizentalRuler.ForeColor = System.Drawing.Color.Black
        Me.PicHorizentalRuler.Location = New System.Drawing.Point(25, 0)
        Me.PicHorizentalRuler.MajorInterval = 1
        Me.PicHorizentalRuler.MiddleMarkFactor = 3
        Me.PicHorizentalRuler.MouseTrackingOn = True
        Me.PicHorizentalRuler.Name = "PicHorizentalRuler"
        Me.PicHorizentalRuler.Orientation = FlyerCreator.Telbetec.UtilityLibrary.Controls.enumOrientation.orHorizontal
        Me.PicHorizentalRuler.RulerAlignment = FlyerCreator.Telbetec.UtilityLibrary.Controls.enumRulerAlignment.raBottomOrRight
        Me.PicHorizentalRuler.ScaleMode = FlyerCreator.Telbetec.UtilityLibrary.Controls.enumScaleMode.smInches
        Me.PicHorizentalRuler.Size = New System.Drawing.Size(557, 18)
        Me.PicHorizentalRuler.StartValue = 0.0R
        Me.PicHorizentalRuler.TabIndex = 174
        Me.PicHorizentalRuler.Text = "RulerControl3"
        Me.PicHorizentalRuler.VerticalNumbers = False
        Me.PicHorizentalRuler.ZoomFactor = 1.0R
        '
        'cboControls
        '
        Me.cboControls.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboControls.FormattingEnabled = True
        Me.cboControls.Location = New System.Drawing.Point(655, 54)
        Me.cboControls.MaxLength = 200
        Me.cboControls.Name = "cboControls"
        Me.cboControls.Size = New System.Drawing.Size(278, 21)
        Me.cboControls.TabIndex = 0
        '
        'GrpImgEnhance
        '
        Me.GrpImgEnhance.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpImgEnhance.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GrpImgEnhance.ColumnCount = 1
        Me.GrpImgEnhance.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.GrpImgEnhance.Controls.Add(Me.cgImage, 0, 0)
        Me.GrpImgEnhance.Controls.Add(Me.cgImgOutlineandShadow, 0, 1)
        Me.GrpImgEnhance.Controls.Add(Me.cgImgRotation, 0, 2)
        Me.GrpImgEnhance.Location = New System.Drawing.Point(605, 80)
        Me.GrpImgEnhance.Name = "GrpImgEnhance"
        Me.GrpImgEnhance.RowCount = 3
        Me.GrpImgEnhance.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.GrpImgEnhance.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.GrpImgEnhance.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.GrpImgEnhance.Size = New System.Drawing.Size(327, 331)
        Me.GrpImgEnhance.TabIndex = 171
        '
        'cgImage
        '
        Me.cgImage.Caption = "Image"
        Me.cgImage.CaptionBarBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cgImage.Controls.Add(Me.txtImgLocation)
        Me.cgImage.Controls.Add(Me.btnImgBrowse)
        Me.cgImage.Controls.Add(Me.lblCaptionImageLocation)
        Me.cgImage.ExpandToSize = New System.Drawing.Size(0, 0)
        Me.cgImage.Location = New System.Drawing.Point(3, 3)
        Me.cgImage.Name = "cgImage"
        Me.cgImage.Size = New System.Drawing.Size(321, 55)
        Me.cgImage.TabIndex = 168
        '
        'txtImgLocation
        '
        Me.txtImgLocation.Location = New System.Drawing.Point(83, 26)
        Me.txtImgLocation.Name = "txtImgLocation"
        Me.txtImgLocation.Size = New System.Drawing.Size(196, 20)
        Me.txtImgLocation.TabIndex = 22
        '
        'btnImgBrowse
        '
        Me.btnImgBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnImgBrowse.Location = New System.Drawing.Point(285, 25)
        Me.btnImgBrowse.Name = "btnImgBrowse"
        Me.btnImgBrowse.Size = New System.Drawing.Size(30, 21)
        Me.btnImgBrowse.TabIndex = 23
        Me.btnImgBrowse.Text = "..."
        Me.btnImgBrowse.UseVisualStyleBackColor = True
        '
        'lblCaptionImageLocation
        '
        Me.lblCaptionImageLocation.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCaptionImageLocation.Location = New System.Drawing.Point(5, 29)
        Me.lblCaptionImageLocation.Name = "lblCaptionImageLocation"
        Me.lblCaptionImageLocation.Size = New System.Drawing.Size(72, 17)
        Me.lblCaptionImageLocation.TabIndex = 86
        Me.lblCaptionImageLocation.Text = "Location"
        Me.lblCaptionImageLocation.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cgImgOutlineandShadow
        '
        Me.cgImgOutlineandShadow.Caption = "Outline and Shadow"
        Me.cgImgOutlineandShadow.CaptionBarBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cgImgOutlineandShadow.Controls.Add(Me.rdoImgCenter)
        Me.cgImgOutlineandShadow.Controls.Add(Me.rdoImgRightBottom)
        Me.cgImgOutlineandShadow.Controls.Add(Me.lblImgOutline)
        Me.cgImgOutlineandShadow.Controls.Add(Me.rdoImgRightTop)
        Me.cgImgOutlineandShadow.Controls.Add(Me.lblImgShadow)
        Me.cgImgOutlineandShadow.Controls.Add(Me.rdoImgLeftBottom)
        Me.cgImgOutlineandShadow.Controls.Add(Me.lblImgShadowDirection)
        Me.cgImgOutlineandShadow.Controls.Add(Me.rdoImgLeftTop)
        Me.cgImgOutlineandShadow.Controls.Add(Me.btnImgOutLineColor)
        Me.cgImgOutlineandShadow.Controls.Add(Me.txtImgShadowWidth)
        Me.cgImgOutlineandShadow.Controls.Add(Me.btnImgShadowColor)
        Me.cgImgOutlineandShadow.Controls.Add(Me.txtImgOutlineWidth)
        Me.cgImgOutlineandShadow.Controls.Add(Me.TrackImgOutline)
        Me.cgImgOutlineandShadow.Controls.Add(Me.TrackImgShadow)
        Me.cgImgOutlineandShadow.ExpandToSize = New System.Drawing.Size(0, 0)
        Me.cgImgOutlineandShadow.Location = New System.Drawing.Point(3, 64)
        Me.cgImgOutlineandShadow.Name = "cgImgOutlineandShadow"
        Me.cgImgOutlineandShadow.Size = New System.Drawing.Size(321, 140)
        Me.cgImgOutlineandShadow.TabIndex = 168
        '
        'rdoImgCenter
        '
        Me.rdoImgCenter.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoImgCenter.BackgroundImage = CType(resources.GetObject("rdoImgCenter.BackgroundImage"), System.Drawing.Image)
        Me.rdoImgCenter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rdoImgCenter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdoImgCenter.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdoImgCenter.Location = New System.Drawing.Point(137, 99)
        Me.rdoImgCenter.Name = "rdoImgCenter"
        Me.rdoImgCenter.Size = New System.Drawing.Size(21, 17)
        Me.rdoImgCenter.TabIndex = 34
        Me.rdoImgCenter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoImgCenter.UseVisualStyleBackColor = True
        '
        'rdoImgRightBottom
        '
        Me.rdoImgRightBottom.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoImgRightBottom.BackgroundImage = CType(resources.GetObject("rdoImgRightBottom.BackgroundImage"), System.Drawing.Image)
        Me.rdoImgRightBottom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.rdoImgRightBottom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdoImgRightBottom.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdoImgRightBottom.Location = New System.Drawing.Point(166, 111)
        Me.rdoImgRightBottom.Name = "rdoImgRightBottom"
        Me.rdoImgRightBottom.Size = New System.Drawing.Size(23, 19)
        Me.rdoImgRightBottom.TabIndex = 33
        Me.rdoImgRightBottom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoImgRightBottom.UseVisualStyleBackColor = True
        '
        'lblImgOutline
        '
        Me.lblImgOutline.AutoSize = True
        Me.lblImgOutline.ForeColor = System.Drawing.Color.Black
        Me.lblImgOutline.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblImgOutline.Location = New System.Drawing.Point(3, 28)
        Me.lblImgOutline.Name = "lblImgOutline"
        Me.lblImgOutline.Size = New System.Drawing.Size(40, 13)
        Me.lblImgOutline.TabIndex = 71
        Me.lblImgOutline.Text = "Outline"
        '
        'rdoImgRightTop
        '
        Me.rdoImgRightTop.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoImgRightTop.BackgroundImage = CType(resources.GetObject("rdoImgRightTop.BackgroundImage"), System.Drawing.Image)
        Me.rdoImgRightTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.rdoImgRightTop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdoImgRightTop.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdoImgRightTop.Location = New System.Drawing.Point(166, 87)
        Me.rdoImgRightTop.Name = "rdoImgRightTop"
        Me.rdoImgRightTop.Size = New System.Drawing.Size(23, 19)
        Me.rdoImgRightTop.TabIndex = 31
        Me.rdoImgRightTop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoImgRightTop.UseVisualStyleBackColor = True
        '
        'lblImgShadow
        '
        Me.lblImgShadow.AutoSize = True
        Me.lblImgShadow.ForeColor = System.Drawing.Color.Black
        Me.lblImgShadow.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblImgShadow.Location = New System.Drawing.Point(3, 59)
        Me.lblImgShadow.Name = "lblImgShadow"
        Me.lblImgShadow.Size = New System.Drawing.Size(46, 13)
        Me.lblImgShadow.TabIndex = 75
        Me.lblImgShadow.Text = "Shadow"
        '
        'rdoImgLeftBottom
        '
        Me.rdoImgLeftBottom.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoImgLeftBottom.BackgroundImage = CType(resources.GetObject("rdoImgLeftBottom.BackgroundImage"), System.Drawing.Image)
        Me.rdoImgLeftBottom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.rdoImgLeftBottom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdoImgLeftBottom.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdoImgLeftBottom.Location = New System.Drawing.Point(105, 111)
        Me.rdoImgLeftBottom.Name = "rdoImgLeftBottom"
        Me.rdoImgLeftBottom.Size = New System.Drawing.Size(23, 19)
        Me.rdoImgLeftBottom.TabIndex = 32
        Me.rdoImgLeftBottom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoImgLeftBottom.UseVisualStyleBackColor = True
        '
        'lblImgShadowDirection
        '
        Me.lblImgShadowDirection.AutoSize = True
        Me.lblImgShadowDirection.ForeColor = System.Drawing.Color.Black
        Me.lblImgShadowDirection.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblImgShadowDirection.Location = New System.Drawing.Point(3, 87)
        Me.lblImgShadowDirection.Name = "lblImgShadowDirection"
        Me.lblImgShadowDirection.Size = New System.Drawing.Size(91, 13)
        Me.lblImgShadowDirection.TabIndex = 78
        Me.lblImgShadowDirection.Text = "Shadow Direction"
        '
        'rdoImgLeftTop
        '
        Me.rdoImgLeftTop.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoImgLeftTop.BackgroundImage = CType(resources.GetObject("rdoImgLeftTop.BackgroundImage"), System.Drawing.Image)
        Me.rdoImgLeftTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.rdoImgLeftTop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdoImgLeftTop.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdoImgLeftTop.Location = New System.Drawing.Point(105, 87)
        Me.rdoImgLeftTop.Name = "rdoImgLeftTop"
        Me.rdoImgLeftTop.Size = New System.Drawing.Size(23, 19)
        Me.rdoImgLeftTop.TabIndex = 30
        Me.rdoImgLeftTop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoImgLeftTop.UseVisualStyleBackColor = True
        '
        'btnImgOutLineColor
        '
        Me.btnImgOutLineColor.BackColor = System.Drawing.Color.Black
        Me.btnImgOutLineColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImgOutLineColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnImgOutLineColor.Location = New System.Drawing.Point(283, 24)
        Me.btnImgOutLineColor.Name = "btnImgOutLineColor"
        Me.btnImgOutLineColor.Size = New System.Drawing.Size(30, 20)
        Me.btnImgOutLineColor.TabIndex = 26
        Me.btnImgOutLineColor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnImgOutLineColor.UseVisualStyleBackColor = False
        '
        'txtImgShadowWidth
        '
        Me.txtImgShadowWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtImgShadowWidth.Location = New System.Drawing.Point(247, 57)
        Me.txtImgShadowWidth.Name = "txtImgShadowWidth"
        Me.txtImgShadowWidth.Size = New System.Drawing.Size(30, 20)
        Me.txtImgShadowWidth.TabIndex = 28
        Me.txtImgShadowWidth.Text = "0"
        Me.txtImgShadowWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnImgShadowColor
        '
        Me.btnImgShadowColor.BackColor = System.Drawing.Color.Black
        Me.btnImgShadowColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImgShadowColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnImgShadowColor.Location = New System.Drawing.Point(283, 57)
        Me.btnImgShadowColor.Name = "btnImgShadowColor"
        Me.btnImgShadowColor.Size = New System.Drawing.Size(30, 20)
        Me.btnImgShadowColor.TabIndex = 29
        Me.btnImgShadowColor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnImgShadowColor.UseVisualStyleBackColor = False
        '
        'txtImgOutlineWidth
        '
        Me.txtImgOutlineWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtImgOutlineWidth.Location = New System.Drawing.Point(247, 24)
        Me.txtImgOutlineWidth.Name = "txtImgOutlineWidth"
        Me.txtImgOutlineWidth.Size = New System.Drawing.Size(30, 20)
        Me.txtImgOutlineWidth.TabIndex = 25
        Me.txtImgOutlineWidth.Text = "0"
        Me.txtImgOutlineWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackImgOutline
        '
        Me.TrackImgOutline.AutoSize = False
        Me.TrackImgOutline.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TrackImgOutline.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TrackImgOutline.Location = New System.Drawing.Point(57, 24)
        Me.TrackImgOutline.Maximum = 100
        Me.TrackImgOutline.Name = "TrackImgOutline"
        Me.TrackImgOutline.Size = New System.Drawing.Size(184, 24)
        Me.TrackImgOutline.TabIndex = 24
        '
        'TrackImgShadow
        '
        Me.TrackImgShadow.AutoSize = False
        Me.TrackImgShadow.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TrackImgShadow.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TrackImgShadow.Location = New System.Drawing.Point(57, 57)
        Me.TrackImgShadow.Maximum = 100
        Me.TrackImgShadow.Name = "TrackImgShadow"
        Me.TrackImgShadow.Size = New System.Drawing.Size(184, 24)
        Me.TrackImgShadow.TabIndex = 27
        '
        'cgImgRotation
        '
        Me.cgImgRotation.Caption = "Rotation"
        Me.cgImgRotation.CaptionBarBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cgImgRotation.Controls.Add(Me.Label4)
        Me.cgImgRotation.Controls.Add(Me.lblImgLocation)
        Me.cgImgRotation.Controls.Add(Me.lblImgSize)
        Me.cgImgRotation.Controls.Add(Me.lblImgRotate)
        Me.cgImgRotation.Controls.Add(Me.txtImgWidth)
        Me.cgImgRotation.Controls.Add(Me.TrackImgRotation)
        Me.cgImgRotation.Controls.Add(Me.txtImgHeight)
        Me.cgImgRotation.Controls.Add(Me.txtImgRotationWidth)
        Me.cgImgRotation.Controls.Add(Me.Label6)
        Me.cgImgRotation.Controls.Add(Me.Label5)
        Me.cgImgRotation.Controls.Add(Me.Label7)
        Me.cgImgRotation.Controls.Add(Me.txtImgY)
        Me.cgImgRotation.Controls.Add(Me.txtImgX)
        Me.cgImgRotation.ExpandToSize = New System.Drawing.Size(0, 0)
        Me.cgImgRotation.Location = New System.Drawing.Point(3, 210)
        Me.cgImgRotation.Name = "cgImgRotation"
        Me.cgImgRotation.Size = New System.Drawing.Size(321, 118)
        Me.cgImgRotation.TabIndex = 168
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(129, 91)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 13)
        Me.Label4.TabIndex = 83
        Me.Label4.Text = "Y"
        '
        'lblImgLocation
        '
        Me.lblImgLocation.AutoSize = True
        Me.lblImgLocation.ForeColor = System.Drawing.Color.Black
        Me.lblImgLocation.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblImgLocation.Location = New System.Drawing.Point(2, 91)
        Me.lblImgLocation.Name = "lblImgLocation"
        Me.lblImgLocation.Size = New System.Drawing.Size(48, 13)
        Me.lblImgLocation.TabIndex = 91
        Me.lblImgLocation.Text = "Location"
        '
        'lblImgSize
        '
        Me.lblImgSize.AutoSize = True
        Me.lblImgSize.ForeColor = System.Drawing.Color.Black
        Me.lblImgSize.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblImgSize.Location = New System.Drawing.Point(3, 63)
        Me.lblImgSize.Name = "lblImgSize"
        Me.lblImgSize.Size = New System.Drawing.Size(27, 13)
        Me.lblImgSize.TabIndex = 90
        Me.lblImgSize.Text = "Size"
        '
        'lblImgRotate
        '
        Me.lblImgRotate.AutoSize = True
        Me.lblImgRotate.ForeColor = System.Drawing.Color.Black
        Me.lblImgRotate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblImgRotate.Location = New System.Drawing.Point(3, 31)
        Me.lblImgRotate.Name = "lblImgRotate"
        Me.lblImgRotate.Size = New System.Drawing.Size(47, 13)
        Me.lblImgRotate.TabIndex = 58
        Me.lblImgRotate.Text = "Rotation"
        '
        'txtImgWidth
        '
        Me.txtImgWidth.BackColor = System.Drawing.SystemColors.Window
        Me.txtImgWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtImgWidth.Location = New System.Drawing.Point(95, 63)
        Me.txtImgWidth.Name = "txtImgWidth"
        Me.txtImgWidth.Size = New System.Drawing.Size(30, 20)
        Me.txtImgWidth.TabIndex = 37
        Me.txtImgWidth.Text = "0"
        Me.txtImgWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackImgRotation
        '
        Me.TrackImgRotation.AutoSize = False
        Me.TrackImgRotation.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TrackImgRotation.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TrackImgRotation.Location = New System.Drawing.Point(57, 27)
        Me.TrackImgRotation.Maximum = 180
        Me.TrackImgRotation.Minimum = -180
        Me.TrackImgRotation.Name = "TrackImgRotation"
        Me.TrackImgRotation.Size = New System.Drawing.Size(184, 24)
        Me.TrackImgRotation.TabIndex = 35
        '
        'txtImgHeight
        '
        Me.txtImgHeight.BackColor = System.Drawing.SystemColors.Window
        Me.txtImgHeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtImgHeight.Location = New System.Drawing.Point(150, 63)
        Me.txtImgHeight.Name = "txtImgHeight"
        Me.txtImgHeight.Size = New System.Drawing.Size(30, 20)
        Me.txtImgHeight.TabIndex = 38
        Me.txtImgHeight.Text = "0"
        Me.txtImgHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtImgRotationWidth
        '
        Me.txtImgRotationWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtImgRotationWidth.Location = New System.Drawing.Point(247, 27)
        Me.txtImgRotationWidth.Name = "txtImgRotationWidth"
        Me.txtImgRotationWidth.Size = New System.Drawing.Size(30, 20)
        Me.txtImgRotationWidth.TabIndex = 36
        Me.txtImgRotationWidth.Text = "0"
        Me.txtImgRotationWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(129, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 13)
        Me.Label6.TabIndex = 87
        Me.Label6.Text = "H"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(77, 91)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(14, 13)
        Me.Label5.TabIndex = 82
        Me.Label5.Text = "X"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(73, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 13)
        Me.Label7.TabIndex = 86
        Me.Label7.Text = "W"
        '
        'txtImgY
        '
        Me.txtImgY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtImgY.Location = New System.Drawing.Point(149, 87)
        Me.txtImgY.Name = "txtImgY"
        Me.txtImgY.ReadOnly = True
        Me.txtImgY.Size = New System.Drawing.Size(30, 20)
        Me.txtImgY.TabIndex = 84
        Me.txtImgY.Text = "0"
        Me.txtImgY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtImgX
        '
        Me.txtImgX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtImgX.Location = New System.Drawing.Point(95, 87)
        Me.txtImgX.Name = "txtImgX"
        Me.txtImgX.ReadOnly = True
        Me.txtImgX.Size = New System.Drawing.Size(30, 20)
        Me.txtImgX.TabIndex = 85
        Me.txtImgX.Text = "0"
        Me.txtImgX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GrpText
        '
        Me.GrpText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpText.AutoSize = True
        Me.GrpText.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GrpText.ColumnCount = 1
        Me.GrpText.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.GrpText.Controls.Add(Me.cgRotation, 0, 2)
        Me.GrpText.Controls.Add(Me.CollapsableGroup1, 0, 0)
        Me.GrpText.Controls.Add(Me.cgOutlineandShadow, 0, 1)
        Me.GrpText.Location = New System.Drawing.Point(605, 80)
        Me.GrpText.Name = "GrpText"
        Me.GrpText.RowCount = 3
        Me.GrpText.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.GrpText.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.GrpText.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.GrpText.Size = New System.Drawing.Size(328, 382)
        Me.GrpText.TabIndex = 170
        '
        'cgRotation
        '
        Me.cgRotation.Caption = "Rotation"
        Me.cgRotation.CaptionBarBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cgRotation.Controls.Add(Me.lblTextLocation)
        Me.cgRotation.Controls.Add(Me.lblTextRotate)
        Me.cgRotation.Controls.Add(Me.TrackTextRotate)
        Me.cgRotation.Controls.Add(Me.Label3)
        Me.cgRotation.Controls.Add(Me.txtTextRotate)
        Me.cgRotation.Controls.Add(Me.Label9)
        Me.cgRotation.Controls.Add(Me.picCWRotateIcon)
        Me.cgRotation.Controls.Add(Me.txtTextY)
        Me.cgRotation.Controls.Add(Me.txtTextX)
        Me.cgRotation.Controls.Add(Me.picACWRotateIcon)
        Me.cgRotation.ExpandToSize = New System.Drawing.Size(0, 0)
        Me.cgRotation.Location = New System.Drawing.Point(3, 291)
        Me.cgRotation.Name = "cgRotation"
        Me.cgRotation.Size = New System.Drawing.Size(321, 88)
        Me.cgRotation.TabIndex = 163
        '
        'lblTextLocation
        '
        Me.lblTextLocation.AutoSize = True
        Me.lblTextLocation.ForeColor = System.Drawing.Color.Black
        Me.lblTextLocation.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTextLocation.Location = New System.Drawing.Point(3, 61)
        Me.lblTextLocation.Name = "lblTextLocation"
        Me.lblTextLocation.Size = New System.Drawing.Size(48, 13)
        Me.lblTextLocation.TabIndex = 140
        Me.lblTextLocation.Text = "Location"
        '
        'lblTextRotate
        '
        Me.lblTextRotate.AutoSize = True
        Me.lblTextRotate.ForeColor = System.Drawing.Color.Black
        Me.lblTextRotate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTextRotate.Location = New System.Drawing.Point(3, 28)
        Me.lblTextRotate.Name = "lblTextRotate"
        Me.lblTextRotate.Size = New System.Drawing.Size(34, 13)
        Me.lblTextRotate.TabIndex = 100
        Me.lblTextRotate.Text = "Angle"
        '
        'TrackTextRotate
        '
        Me.TrackTextRotate.AutoSize = False
        Me.TrackTextRotate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TrackTextRotate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TrackTextRotate.Location = New System.Drawing.Point(78, 25)
        Me.TrackTextRotate.Maximum = 180
        Me.TrackTextRotate.Minimum = -180
        Me.TrackTextRotate.Name = "TrackTextRotate"
        Me.TrackTextRotate.Size = New System.Drawing.Size(140, 24)
        Me.TrackTextRotate.TabIndex = 20
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(137, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 13)
        Me.Label3.TabIndex = 131
        Me.Label3.Text = "Y"
        '
        'txtTextRotate
        '
        Me.txtTextRotate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTextRotate.Location = New System.Drawing.Point(247, 26)
        Me.txtTextRotate.Name = "txtTextRotate"
        Me.txtTextRotate.Size = New System.Drawing.Size(30, 20)
        Me.txtTextRotate.TabIndex = 21
        Me.txtTextRotate.Text = "0"
        Me.txtTextRotate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(75, 61)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(14, 13)
        Me.Label9.TabIndex = 130
        Me.Label9.Text = "X"
        '
        'picCWRotateIcon
        '
        Me.picCWRotateIcon.Image = CType(resources.GetObject("picCWRotateIcon.Image"), System.Drawing.Image)
        Me.picCWRotateIcon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picCWRotateIcon.Location = New System.Drawing.Point(218, 25)
        Me.picCWRotateIcon.Name = "picCWRotateIcon"
        Me.picCWRotateIcon.Size = New System.Drawing.Size(23, 24)
        Me.picCWRotateIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCWRotateIcon.TabIndex = 138
        Me.picCWRotateIcon.TabStop = False
        '
        'txtTextY
        '
        Me.txtTextY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTextY.Location = New System.Drawing.Point(156, 57)
        Me.txtTextY.Name = "txtTextY"
        Me.txtTextY.ReadOnly = True
        Me.txtTextY.Size = New System.Drawing.Size(30, 20)
        Me.txtTextY.TabIndex = 132
        Me.txtTextY.Text = "0"
        Me.txtTextY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTextX
        '
        Me.txtTextX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTextX.Location = New System.Drawing.Point(93, 57)
        Me.txtTextX.Name = "txtTextX"
        Me.txtTextX.ReadOnly = True
        Me.txtTextX.Size = New System.Drawing.Size(30, 20)
        Me.txtTextX.TabIndex = 22
        Me.txtTextX.Text = "0"
        Me.txtTextX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'picACWRotateIcon
        '
        Me.picACWRotateIcon.Image = CType(resources.GetObject("picACWRotateIcon.Image"), System.Drawing.Image)
        Me.picACWRotateIcon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picACWRotateIcon.Location = New System.Drawing.Point(49, 25)
        Me.picACWRotateIcon.Name = "picACWRotateIcon"
        Me.picACWRotateIcon.Size = New System.Drawing.Size(23, 24)
        Me.picACWRotateIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picACWRotateIcon.TabIndex = 139
        Me.picACWRotateIcon.TabStop = False
        '
        'CollapsableGroup1
        '
        Me.CollapsableGroup1.Caption = "Font"
        Me.CollapsableGroup1.CaptionBarBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.CollapsableGroup1.Controls.Add(Me.lblTextAlign)
        Me.CollapsableGroup1.Controls.Add(Me.rdoRightAlign)
        Me.CollapsableGroup1.Controls.Add(Me.txtUpdateText)
        Me.CollapsableGroup1.Controls.Add(Me.rdoCenterAlign)
        Me.CollapsableGroup1.Controls.Add(Me.lblUpdateText)
        Me.CollapsableGroup1.Controls.Add(Me.rdoLeftAlign)
        Me.CollapsableGroup1.Controls.Add(Me.cmbStyle)
        Me.CollapsableGroup1.Controls.Add(Me.cmbFontName)
        Me.CollapsableGroup1.Controls.Add(Me.cboSize)
        Me.CollapsableGroup1.Controls.Add(Me.lblTextColor)
        Me.CollapsableGroup1.Controls.Add(Me.lblFont)
        Me.CollapsableGroup1.Controls.Add(Me.btnTextForeColor)
        Me.CollapsableGroup1.ExpandToSize = New System.Drawing.Size(0, 0)
        Me.CollapsableGroup1.Location = New System.Drawing.Point(3, 3)
        Me.CollapsableGroup1.Name = "CollapsableGroup1"
        Me.CollapsableGroup1.Size = New System.Drawing.Size(322, 148)
        Me.CollapsableGroup1.TabIndex = 161
        '
        'lblTextAlign
        '
        Me.lblTextAlign.AutoSize = True
        Me.lblTextAlign.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTextAlign.Location = New System.Drawing.Point(3, 119)
        Me.lblTextAlign.Name = "lblTextAlign"
        Me.lblTextAlign.Size = New System.Drawing.Size(30, 13)
        Me.lblTextAlign.TabIndex = 157
        Me.lblTextAlign.Text = "Align"
        '
        'rdoRightAlign
        '
        Me.rdoRightAlign.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoRightAlign.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdoRightAlign.Image = CType(resources.GetObject("rdoRightAlign.Image"), System.Drawing.Image)
        Me.rdoRightAlign.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdoRightAlign.Location = New System.Drawing.Point(113, 112)
        Me.rdoRightAlign.Name = "rdoRightAlign"
        Me.rdoRightAlign.Size = New System.Drawing.Size(29, 24)
        Me.rdoRightAlign.TabIndex = 8
        Me.rdoRightAlign.UseVisualStyleBackColor = True
        '
        'txtUpdateText
        '
        Me.txtUpdateText.Location = New System.Drawing.Point(43, 23)
        Me.txtUpdateText.MaxLength = 6000
        Me.txtUpdateText.Multiline = True
        Me.txtUpdateText.Name = "txtUpdateText"
        Me.txtUpdateText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtUpdateText.Size = New System.Drawing.Size(271, 61)
        Me.txtUpdateText.TabIndex = 2
        '
        'rdoCenterAlign
        '
        Me.rdoCenterAlign.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoCenterAlign.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdoCenterAlign.Image = CType(resources.GetObject("rdoCenterAlign.Image"), System.Drawing.Image)
        Me.rdoCenterAlign.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdoCenterAlign.Location = New System.Drawing.Point(78, 112)
        Me.rdoCenterAlign.Name = "rdoCenterAlign"
        Me.rdoCenterAlign.Size = New System.Drawing.Size(29, 24)
        Me.rdoCenterAlign.TabIndex = 7
        Me.rdoCenterAlign.UseVisualStyleBackColor = True
        '
        'lblUpdateText
        '
        Me.lblUpdateText.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblUpdateText.Location = New System.Drawing.Point(4, 26)
        Me.lblUpdateText.Name = "lblUpdateText"
        Me.lblUpdateText.Size = New System.Drawing.Size(33, 16)
        Me.lblUpdateText.TabIndex = 152
        Me.lblUpdateText.Text = "Text"
        Me.lblUpdateText.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'rdoLeftAlign
        '
        Me.rdoLeftAlign.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoLeftAlign.Checked = True
        Me.rdoLeftAlign.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdoLeftAlign.Image = CType(resources.GetObject("rdoLeftAlign.Image"), System.Drawing.Image)
        Me.rdoLeftAlign.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdoLeftAlign.Location = New System.Drawing.Point(43, 112)
        Me.rdoLeftAlign.Name = "rdoLeftAlign"
        Me.rdoLeftAlign.Size = New System.Drawing.Size(29, 24)
        Me.rdoLeftAlign.TabIndex = 6
        Me.rdoLeftAlign.TabStop = True
        Me.rdoLeftAlign.UseVisualStyleBackColor = True
        '
        'cmbStyle
        '
        Me.cmbStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStyle.DropDownWidth = 110
        Me.cmbStyle.FormattingEnabled = True
        Me.cmbStyle.Items.AddRange(New Object() {"Regular", "Bold", "Italic", "Underline", "Bold Italic", "Bold Underline", "Italic Underline", "Bold Italic Underline"})
        Me.cmbStyle.Location = New System.Drawing.Point(182, 88)
        Me.cmbStyle.Name = "cmbStyle"
        Me.cmbStyle.Size = New System.Drawing.Size(85, 21)
        Me.cmbStyle.TabIndex = 4
        '
        'cmbFontName
        '
        Me.cmbFontName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFontName.DropDownWidth = 160
        Me.cmbFontName.FormattingEnabled = True
        Me.cmbFontName.Items.AddRange(New Object() {"Arial", "Microsoft Sans Serif", "Times New Roman"})
        Me.cmbFontName.Location = New System.Drawing.Point(43, 88)
        Me.cmbFontName.Name = "cmbFontName"
        Me.cmbFontName.Size = New System.Drawing.Size(133, 21)
        Me.cmbFontName.TabIndex = 3
        '
        'cboSize
        '
        Me.cboSize.FormattingEnabled = True
        Me.cboSize.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "14", "16", "18", "20", "22", "24", "26", "28", "36", "48", "72"})
        Me.cboSize.Location = New System.Drawing.Point(271, 88)
        Me.cboSize.Name = "cboSize"
        Me.cboSize.Size = New System.Drawing.Size(42, 21)
        Me.cboSize.TabIndex = 5
        '
        'lblTextColor
        '
        Me.lblTextColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTextColor.Location = New System.Drawing.Point(228, 118)
        Me.lblTextColor.Name = "lblTextColor"
        Me.lblTextColor.Size = New System.Drawing.Size(50, 13)
        Me.lblTextColor.TabIndex = 118
        Me.lblTextColor.Text = "Color"
        Me.lblTextColor.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFont
        '
        Me.lblFont.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblFont.Location = New System.Drawing.Point(4, 89)
        Me.lblFont.Name = "lblFont"
        Me.lblFont.Size = New System.Drawing.Size(33, 16)
        Me.lblFont.TabIndex = 140
        Me.lblFont.Text = "Font"
        Me.lblFont.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnTextForeColor
        '
        Me.btnTextForeColor.BackColor = System.Drawing.Color.Black
        Me.btnTextForeColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTextForeColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnTextForeColor.Location = New System.Drawing.Point(284, 115)
        Me.btnTextForeColor.Name = "btnTextForeColor"
        Me.btnTextForeColor.Size = New System.Drawing.Size(30, 20)
        Me.btnTextForeColor.TabIndex = 9
        Me.btnTextForeColor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnTextForeColor.UseVisualStyleBackColor = False
        '
        'cgOutlineandShadow
        '
        Me.cgOutlineandShadow.Caption = "Outline and Shadow"
        Me.cgOutlineandShadow.CaptionBarBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cgOutlineandShadow.Controls.Add(Me.lblTextShadow)
        Me.cgOutlineandShadow.Controls.Add(Me.btnTextShadowColor)
        Me.cgOutlineandShadow.Controls.Add(Me.lblShadowDirection)
        Me.cgOutlineandShadow.Controls.Add(Me.rdoTextTopRight)
        Me.cgOutlineandShadow.Controls.Add(Me.TrackTextShadow)
        Me.cgOutlineandShadow.Controls.Add(Me.rdoTextbottomRight)
        Me.cgOutlineandShadow.Controls.Add(Me.txtTextShadow)
        Me.cgOutlineandShadow.Controls.Add(Me.rdoTextbottomLeft)
        Me.cgOutlineandShadow.Controls.Add(Me.ChkTextOutline)
        Me.cgOutlineandShadow.Controls.Add(Me.picHaveShadowIcon)
        Me.cgOutlineandShadow.Controls.Add(Me.btnTextOutlineColor)
        Me.cgOutlineandShadow.Controls.Add(Me.rdoButtonMiddle)
        Me.cgOutlineandShadow.Controls.Add(Me.rdoTextTopLeft)
        Me.cgOutlineandShadow.Controls.Add(Me.picNoShadowIcon)
        Me.cgOutlineandShadow.ExpandToSize = New System.Drawing.Size(0, 0)
        Me.cgOutlineandShadow.Location = New System.Drawing.Point(3, 157)
        Me.cgOutlineandShadow.Name = "cgOutlineandShadow"
        Me.cgOutlineandShadow.Size = New System.Drawing.Size(322, 128)
        Me.cgOutlineandShadow.TabIndex = 162
        '
        'lblTextShadow
        '
        Me.lblTextShadow.AutoSize = True
        Me.lblTextShadow.ForeColor = System.Drawing.Color.Black
        Me.lblTextShadow.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTextShadow.Location = New System.Drawing.Point(4, 51)
        Me.lblTextShadow.Name = "lblTextShadow"
        Me.lblTextShadow.Size = New System.Drawing.Size(46, 13)
        Me.lblTextShadow.TabIndex = 94
        Me.lblTextShadow.Text = "Shadow"
        '
        'btnTextShadowColor
        '
        Me.btnTextShadowColor.BackColor = System.Drawing.Color.Black
        Me.btnTextShadowColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTextShadowColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnTextShadowColor.Location = New System.Drawing.Point(284, 48)
        Me.btnTextShadowColor.Name = "btnTextShadowColor"
        Me.btnTextShadowColor.Size = New System.Drawing.Size(30, 20)
        Me.btnTextShadowColor.TabIndex = 14
        Me.btnTextShadowColor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnTextShadowColor.UseVisualStyleBackColor = False
        '
        'lblShadowDirection
        '
        Me.lblShadowDirection.AutoSize = True
        Me.lblShadowDirection.ForeColor = System.Drawing.Color.Black
        Me.lblShadowDirection.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblShadowDirection.Location = New System.Drawing.Point(4, 77)
        Me.lblShadowDirection.Name = "lblShadowDirection"
        Me.lblShadowDirection.Size = New System.Drawing.Size(91, 13)
        Me.lblShadowDirection.TabIndex = 155
        Me.lblShadowDirection.Text = "Shadow Direction"
        '
        'rdoTextTopRight
        '
        Me.rdoTextTopRight.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoTextTopRight.BackgroundImage = CType(resources.GetObject("rdoTextTopRight.BackgroundImage"), System.Drawing.Image)
        Me.rdoTextTopRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.rdoTextTopRight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdoTextTopRight.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdoTextTopRight.Location = New System.Drawing.Point(167, 74)
        Me.rdoTextTopRight.Name = "rdoTextTopRight"
        Me.rdoTextTopRight.Size = New System.Drawing.Size(23, 19)
        Me.rdoTextTopRight.TabIndex = 16
        Me.rdoTextTopRight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoTextTopRight.UseVisualStyleBackColor = True
        '
        'TrackTextShadow
        '
        Me.TrackTextShadow.AutoSize = False
        Me.TrackTextShadow.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TrackTextShadow.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TrackTextShadow.Location = New System.Drawing.Point(83, 45)
        Me.TrackTextShadow.Name = "TrackTextShadow"
        Me.TrackTextShadow.Size = New System.Drawing.Size(137, 24)
        Me.TrackTextShadow.TabIndex = 12
        '
        'rdoTextbottomRight
        '
        Me.rdoTextbottomRight.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoTextbottomRight.BackgroundImage = CType(resources.GetObject("rdoTextbottomRight.BackgroundImage"), System.Drawing.Image)
        Me.rdoTextbottomRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.rdoTextbottomRight.Checked = True
        Me.rdoTextbottomRight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdoTextbottomRight.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdoTextbottomRight.Location = New System.Drawing.Point(167, 98)
        Me.rdoTextbottomRight.Name = "rdoTextbottomRight"
        Me.rdoTextbottomRight.Size = New System.Drawing.Size(23, 19)
        Me.rdoTextbottomRight.TabIndex = 18
        Me.rdoTextbottomRight.TabStop = True
        Me.rdoTextbottomRight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoTextbottomRight.UseVisualStyleBackColor = True
        '
        'txtTextShadow
        '
        Me.txtTextShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTextShadow.Location = New System.Drawing.Point(249, 47)
        Me.txtTextShadow.Name = "txtTextShadow"
        Me.txtTextShadow.Size = New System.Drawing.Size(30, 20)
        Me.txtTextShadow.TabIndex = 13
        Me.txtTextShadow.Text = "0"
        Me.txtTextShadow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rdoTextbottomLeft
        '
        Me.rdoTextbottomLeft.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoTextbottomLeft.BackgroundImage = CType(resources.GetObject("rdoTextbottomLeft.BackgroundImage"), System.Drawing.Image)
        Me.rdoTextbottomLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.rdoTextbottomLeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdoTextbottomLeft.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdoTextbottomLeft.Location = New System.Drawing.Point(106, 98)
        Me.rdoTextbottomLeft.Name = "rdoTextbottomLeft"
        Me.rdoTextbottomLeft.Size = New System.Drawing.Size(23, 19)
        Me.rdoTextbottomLeft.TabIndex = 17
        Me.rdoTextbottomLeft.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoTextbottomLeft.UseVisualStyleBackColor = True
        '
        'ChkTextOutline
        '
        Me.ChkTextOutline.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkTextOutline.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ChkTextOutline.Location = New System.Drawing.Point(149, 27)
        Me.ChkTextOutline.Name = "ChkTextOutline"
        Me.ChkTextOutline.Size = New System.Drawing.Size(128, 15)
        Me.ChkTextOutline.TabIndex = 10
        Me.ChkTextOutline.Text = "Text Outline"
        Me.ChkTextOutline.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkTextOutline.UseVisualStyleBackColor = True
        '
        'picHaveShadowIcon
        '
        Me.picHaveShadowIcon.Image = CType(resources.GetObject("picHaveShadowIcon.Image"), System.Drawing.Image)
        Me.picHaveShadowIcon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picHaveShadowIcon.Location = New System.Drawing.Point(220, 45)
        Me.picHaveShadowIcon.Name = "picHaveShadowIcon"
        Me.picHaveShadowIcon.Size = New System.Drawing.Size(23, 24)
        Me.picHaveShadowIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picHaveShadowIcon.TabIndex = 137
        Me.picHaveShadowIcon.TabStop = False
        '
        'btnTextOutlineColor
        '
        Me.btnTextOutlineColor.BackColor = System.Drawing.Color.Black
        Me.btnTextOutlineColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTextOutlineColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnTextOutlineColor.Location = New System.Drawing.Point(284, 23)
        Me.btnTextOutlineColor.Name = "btnTextOutlineColor"
        Me.btnTextOutlineColor.Size = New System.Drawing.Size(30, 20)
        Me.btnTextOutlineColor.TabIndex = 11
        Me.btnTextOutlineColor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnTextOutlineColor.UseVisualStyleBackColor = False
        '
        'rdoButtonMiddle
        '
        Me.rdoButtonMiddle.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoButtonMiddle.BackgroundImage = CType(resources.GetObject("rdoButtonMiddle.BackgroundImage"), System.Drawing.Image)
        Me.rdoButtonMiddle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rdoButtonMiddle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdoButtonMiddle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdoButtonMiddle.Location = New System.Drawing.Point(138, 86)
        Me.rdoButtonMiddle.Name = "rdoButtonMiddle"
        Me.rdoButtonMiddle.Size = New System.Drawing.Size(21, 17)
        Me.rdoButtonMiddle.TabIndex = 19
        Me.rdoButtonMiddle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoButtonMiddle.UseVisualStyleBackColor = True
        '
        'rdoTextTopLeft
        '
        Me.rdoTextTopLeft.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoTextTopLeft.BackgroundImage = CType(resources.GetObject("rdoTextTopLeft.BackgroundImage"), System.Drawing.Image)
        Me.rdoTextTopLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.rdoTextTopLeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdoTextTopLeft.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdoTextTopLeft.Location = New System.Drawing.Point(106, 74)
        Me.rdoTextTopLeft.Name = "rdoTextTopLeft"
        Me.rdoTextTopLeft.Size = New System.Drawing.Size(23, 19)
        Me.rdoTextTopLeft.TabIndex = 15
        Me.rdoTextTopLeft.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoTextTopLeft.UseVisualStyleBackColor = True
        '
        'picNoShadowIcon
        '
        Me.picNoShadowIcon.Image = CType(resources.GetObject("picNoShadowIcon.Image"), System.Drawing.Image)
        Me.picNoShadowIcon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picNoShadowIcon.Location = New System.Drawing.Point(60, 45)
        Me.picNoShadowIcon.Name = "picNoShadowIcon"
        Me.picNoShadowIcon.Size = New System.Drawing.Size(23, 24)
        Me.picNoShadowIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picNoShadowIcon.TabIndex = 136
        Me.picNoShadowIcon.TabStop = False
        '
        'grpPreview
        '
        Me.grpPreview.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPreview.BackColor = System.Drawing.Color.Transparent
        Me.grpPreview.Controls.Add(Me.ToolStrip3)
        Me.grpPreview.Controls.Add(Me.lblNoPrinter)
        Me.grpPreview.Controls.Add(Me.ToolStrip1)
        Me.grpPreview.Controls.Add(Me.PrintPreviewControl1)
        Me.grpPreview.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.grpPreview.Location = New System.Drawing.Point(0, 48)
        Me.grpPreview.Name = "grpPreview"
        Me.grpPreview.Size = New System.Drawing.Size(945, 597)
        Me.grpPreview.TabIndex = 22
        Me.grpPreview.TabStop = False
        Me.grpPreview.Tag = "4"
        Me.grpPreview.Visible = False
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripCmbPrinters, Me.ToolStripCmbPageSizes, Me.TSbtnLandscape, Me.TSbtnPortrait, Me.lblLeftMargin, Me.TStxtLeftMargin, Me.lblTopMargin, Me.TStxtTopMargin, Me.TsbtnCenteredAll})
        Me.ToolStrip3.Location = New System.Drawing.Point(3, 41)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(939, 25)
        Me.ToolStrip3.TabIndex = 60
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripCmbPrinters
        '
        Me.ToolStripCmbPrinters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripCmbPrinters.Name = "ToolStripCmbPrinters"
        Me.ToolStripCmbPrinters.Size = New System.Drawing.Size(245, 25)
        '
        'ToolStripCmbPageSizes
        '
        Me.ToolStripCmbPageSizes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripCmbPageSizes.Name = "ToolStripCmbPageSizes"
        Me.ToolStripCmbPageSizes.Size = New System.Drawing.Size(160, 25)
        '
        'TSbtnLandscape
        '
        Me.TSbtnLandscape.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSbtnLandscape.Image = CType(resources.GetObject("TSbtnLandscape.Image"), System.Drawing.Image)
        Me.TSbtnLandscape.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSbtnLandscape.Name = "TSbtnLandscape"
        Me.TSbtnLandscape.Size = New System.Drawing.Size(23, 22)
        Me.TSbtnLandscape.Text = "Landscape"
        '
        'TSbtnPortrait
        '
        Me.TSbtnPortrait.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSbtnPortrait.Image = CType(resources.GetObject("TSbtnPortrait.Image"), System.Drawing.Image)
        Me.TSbtnPortrait.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSbtnPortrait.Name = "TSbtnPortrait"
        Me.TSbtnPortrait.Size = New System.Drawing.Size(23, 22)
        Me.TSbtnPortrait.Text = "Portrait"
        '
        'lblLeftMargin
        '
        Me.lblLeftMargin.Name = "lblLeftMargin"
        Me.lblLeftMargin.Size = New System.Drawing.Size(82, 22)
        Me.lblLeftMargin.Text = "Margins :  Left"
        '
        'TStxtLeftMargin
        '
        Me.TStxtLeftMargin.Name = "TStxtLeftMargin"
        Me.TStxtLeftMargin.Size = New System.Drawing.Size(52, 25)
        Me.TStxtLeftMargin.Text = "0"
        Me.TStxtLeftMargin.ToolTipText = "Margins in inches"
        '
        'lblTopMargin
        '
        Me.lblTopMargin.Name = "lblTopMargin"
        Me.lblTopMargin.Size = New System.Drawing.Size(28, 22)
        Me.lblTopMargin.Text = "Top"
        '
        'TStxtTopMargin
        '
        Me.TStxtTopMargin.Name = "TStxtTopMargin"
        Me.TStxtTopMargin.Size = New System.Drawing.Size(52, 25)
        Me.TStxtTopMargin.Text = "0"
        Me.TStxtTopMargin.ToolTipText = "Margins in inches"
        '
        'TsbtnCenteredAll
        '
        Me.TsbtnCenteredAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbtnCenteredAll.Image = My.Resources.Resources.document_center_16
        Me.TsbtnCenteredAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbtnCenteredAll.Name = "TsbtnCenteredAll"
        Me.TsbtnCenteredAll.Size = New System.Drawing.Size(23, 22)
        Me.TsbtnCenteredAll.Text = "C"
        Me.TsbtnCenteredAll.ToolTipText = "Align to center"
        '
        'lblNoPrinter
        '
        Me.lblNoPrinter.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!)
        Me.lblNoPrinter.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblNoPrinter.Location = New System.Drawing.Point(193, 273)
        Me.lblNoPrinter.Name = "lblNoPrinter"
        Me.lblNoPrinter.Size = New System.Drawing.Size(547, 82)
        Me.lblNoPrinter.TabIndex = 59
        Me.lblNoPrinter.Text = "No Default Printer Found on this Computer To see preview, you must setup a printe" & _
            "r."
        Me.lblNoPrinter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNoPrinter.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripZoom, Me.ToolStripCmbZoom, Me.ToolStripSeparator8, Me.ToolStripbtnNextPage, Me.lblPrintPageCount, Me.ToolStripbtnBackPage, Me.ToolStripcmbDocumentStyleOnPage})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 16)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(939, 25)
        Me.ToolStrip1.TabIndex = 58
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        Me.ToolStripButton2.ToolTipText = "Print Flyer"
        '
        'ToolStripZoom
        '
        Me.ToolStripZoom.Name = "ToolStripZoom"
        Me.ToolStripZoom.Size = New System.Drawing.Size(39, 22)
        Me.ToolStripZoom.Text = "Zoom"
        '
        'ToolStripCmbZoom
        '
        Me.ToolStripCmbZoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripCmbZoom.Items.AddRange(New Object() {"200%", "150%", "100%", "50%", "25%", "Auto Fit"})
        Me.ToolStripCmbZoom.Name = "ToolStripCmbZoom"
        Me.ToolStripCmbZoom.Size = New System.Drawing.Size(160, 25)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripbtnNextPage
        '
        Me.ToolStripbtnNextPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripbtnNextPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripbtnNextPage.Image = CType(resources.GetObject("ToolStripbtnNextPage.Image"), System.Drawing.Image)
        Me.ToolStripbtnNextPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripbtnNextPage.Name = "ToolStripbtnNextPage"
        Me.ToolStripbtnNextPage.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripbtnNextPage.Text = "Next Page"
        '
        'lblPrintPageCount
        '
        Me.lblPrintPageCount.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblPrintPageCount.Name = "lblPrintPageCount"
        Me.lblPrintPageCount.Size = New System.Drawing.Size(24, 22)
        Me.lblPrintPageCount.Text = "0/0"
        '
        'ToolStripbtnBackPage
        '
        Me.ToolStripbtnBackPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripbtnBackPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripbtnBackPage.Image = CType(resources.GetObject("ToolStripbtnBackPage.Image"), System.Drawing.Image)
        Me.ToolStripbtnBackPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripbtnBackPage.Name = "ToolStripbtnBackPage"
        Me.ToolStripbtnBackPage.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripbtnBackPage.Text = "Back Page"
        '
        'ToolStripcmbDocumentStyleOnPage
        '
        Me.ToolStripcmbDocumentStyleOnPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripcmbDocumentStyleOnPage.Items.AddRange(New Object() {"Single Document on one page", "Mulitple Document on one page"})
        Me.ToolStripcmbDocumentStyleOnPage.Name = "ToolStripcmbDocumentStyleOnPage"
        Me.ToolStripcmbDocumentStyleOnPage.Size = New System.Drawing.Size(265, 25)
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrintPreviewControl1.AutoZoom = False
        Me.PrintPreviewControl1.BackColor = System.Drawing.Color.DarkGray
        Me.PrintPreviewControl1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PrintPreviewControl1.Location = New System.Drawing.Point(0, 69)
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(942, 526)
        Me.PrintPreviewControl1.TabIndex = 57
        Me.PrintPreviewControl1.Zoom = 0.333636363636364R
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'lblSelectLayout
        '
        Me.lblSelectLayout.AutoSize = True
        Me.lblSelectLayout.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblSelectLayout.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblSelectLayout.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblSelectLayout.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSelectLayout.Location = New System.Drawing.Point(21, 35)
        Me.lblSelectLayout.Name = "lblSelectLayout"
        Me.lblSelectLayout.Size = New System.Drawing.Size(99, 13)
        Me.lblSelectLayout.TabIndex = 6
        Me.lblSelectLayout.Text = "Select Template"
        Me.lblSelectLayout.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnNext.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnNext.Location = New System.Drawing.Point(197, 662)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(113, 34)
        Me.btnNext.TabIndex = 46
        Me.btnNext.Text = "Next >>"
        Me.ToolTip1.SetToolTip(Me.btnNext, "Move Next")
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnBack.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnBack.Location = New System.Drawing.Point(24, 662)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(113, 34)
        Me.btnBack.TabIndex = 44
        Me.btnBack.Text = "<< Back"
        Me.ToolTip1.SetToolTip(Me.btnBack, "Move Back")
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnMenu
        '
        Me.btnMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMenu.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu.ContextMenuStrip = Me.MainMenu
        Me.btnMenu.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnMenu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnMenu.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnMenu.Location = New System.Drawing.Point(809, -5)
        Me.btnMenu.Name = "btnMenu"
        Me.btnMenu.Size = New System.Drawing.Size(33, 25)
        Me.btnMenu.TabIndex = 53
        Me.btnMenu.Text = "▼"
        Me.ToolTip1.SetToolTip(Me.btnMenu, "Menu")
        Me.btnMenu.UseVisualStyleBackColor = False
        Me.btnMenu.Visible = False
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMaximize, Me.NextToolStripMenuItem, Me.BackToolStripMenuItem, Me.ToolStripMenuItem2, Me.PrintToolStripMenuItem, Me.SaveToolStripMenuItem, Me.EmailToolStripMenuItem, Me.UploadToolStripMenuItem, Me.RegisterToolStripMenuItem, Me.ToolStripMenuItem3, Me.CopyMenu, Me.PasteMenu, Me.DeleteMainToolStripMenuItem, Me.ToolStripMenuItem4, Me.HelpToolStripMenuItem, Me.CheckUpdatesToolStripMenuItem, Me.OnlineTemplatesToolStripMenuItem, Me.AboutToolStripMenuItem, Me.LanguageToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MainMenu.Size = New System.Drawing.Size(172, 396)
        Me.MainMenu.Text = "Main Menu"
        '
        'mnuMaximize
        '
        Me.mnuMaximize.CheckOnClick = True
        Me.mnuMaximize.Name = "mnuMaximize"
        Me.mnuMaximize.Size = New System.Drawing.Size(171, 22)
        Me.mnuMaximize.Text = "Maximize Window"
        '
        'NextToolStripMenuItem
        '
        Me.NextToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.NextToolStripMenuItem.Name = "NextToolStripMenuItem"
        Me.NextToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.NextToolStripMenuItem.Text = "&Next"
        '
        'BackToolStripMenuItem
        '
        Me.BackToolStripMenuItem.Name = "BackToolStripMenuItem"
        Me.BackToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.BackToolStripMenuItem.Text = "&Back"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(168, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.PrintToolStripMenuItem.Text = "&Print"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'EmailToolStripMenuItem
        '
        Me.EmailToolStripMenuItem.Name = "EmailToolStripMenuItem"
        Me.EmailToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.EmailToolStripMenuItem.Text = "&Email"
        '
        'UploadToolStripMenuItem
        '
        Me.UploadToolStripMenuItem.Name = "UploadToolStripMenuItem"
        Me.UploadToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.UploadToolStripMenuItem.Text = "&Upload"
        '
        'RegisterToolStripMenuItem
        '
        Me.RegisterToolStripMenuItem.Name = "RegisterToolStripMenuItem"
        Me.RegisterToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.RegisterToolStripMenuItem.Text = "Register"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(168, 6)
        '
        'CopyMenu
        '
        Me.CopyMenu.Enabled = False
        Me.CopyMenu.Name = "CopyMenu"
        Me.CopyMenu.Size = New System.Drawing.Size(171, 22)
        Me.CopyMenu.Text = "&Copy"
        '
        'PasteMenu
        '
        Me.PasteMenu.Enabled = False
        Me.PasteMenu.Name = "PasteMenu"
        Me.PasteMenu.Size = New System.Drawing.Size(171, 22)
        Me.PasteMenu.Text = "Paste"
        '
        'DeleteMainToolStripMenuItem
        '
        Me.DeleteMainToolStripMenuItem.Name = "DeleteMainToolStripMenuItem"
        Me.DeleteMainToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.DeleteMainToolStripMenuItem.Text = "Delete"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(168, 6)
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.AutoToolTip = True
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'CheckUpdatesToolStripMenuItem
        '
        Me.CheckUpdatesToolStripMenuItem.Name = "CheckUpdatesToolStripMenuItem"
        Me.CheckUpdatesToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.CheckUpdatesToolStripMenuItem.Text = "Check Updates"
        '
        'OnlineTemplatesToolStripMenuItem
        '
        Me.OnlineTemplatesToolStripMenuItem.Name = "OnlineTemplatesToolStripMenuItem"
        Me.OnlineTemplatesToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.OnlineTemplatesToolStripMenuItem.Text = "Online Templates"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'LanguageToolStripMenuItem
        '
        Me.LanguageToolStripMenuItem.Name = "LanguageToolStripMenuItem"
        Me.LanguageToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.LanguageToolStripMenuItem.Text = "Language"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.ExitToolStripMenuItem.Text = "&Exit"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnClose.Location = New System.Drawing.Point(882, 651)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(60, 54)
        Me.btnClose.TabIndex = 52
        Me.btnClose.Text = "Exit"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnClose, "Exit")
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnEmail
        '
        Me.btnEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEmail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEmail.FlatAppearance.BorderSize = 0
        Me.btnEmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmail.Image = CType(resources.GetObject("btnEmail.Image"), System.Drawing.Image)
        Me.btnEmail.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEmail.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnEmail.Location = New System.Drawing.Point(751, 651)
        Me.btnEmail.Name = "btnEmail"
        Me.btnEmail.Size = New System.Drawing.Size(60, 54)
        Me.btnEmail.TabIndex = 50
        Me.btnEmail.Text = "EMail"
        Me.btnEmail.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnEmail, "Email Document")
        Me.btnEmail.UseVisualStyleBackColor = True
        '
        'btnUpload
        '
        Me.btnUpload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpload.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnUpload.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUpload.FlatAppearance.BorderSize = 0
        Me.btnUpload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpload.Image = CType(resources.GetObject("btnUpload.Image"), System.Drawing.Image)
        Me.btnUpload.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnUpload.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnUpload.Location = New System.Drawing.Point(814, 651)
        Me.btnUpload.Name = "btnUpload"
        Me.btnUpload.Size = New System.Drawing.Size(70, 54)
        Me.btnUpload.TabIndex = 51
        Me.btnUpload.Text = "Upload"
        Me.btnUpload.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnUpload, "Upload Document")
        Me.btnUpload.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSave.Location = New System.Drawing.Point(688, 651)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(60, 54)
        Me.btnSave.TabIndex = 49
        Me.btnSave.Text = "Save"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnSave, "Save Document")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrint.FlatAppearance.BorderSize = 0
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnPrint.Location = New System.Drawing.Point(624, 651)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(60, 54)
        Me.btnPrint.TabIndex = 48
        Me.btnPrint.Text = "Print"
        Me.btnPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnPrint, "Print Document")
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnRegister
        '
        Me.btnRegister.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegister.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRegister.FlatAppearance.BorderSize = 0
        Me.btnRegister.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnRegister.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRegister.Image = CType(resources.GetObject("btnRegister.Image"), System.Drawing.Image)
        Me.btnRegister.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRegister.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnRegister.Location = New System.Drawing.Point(543, 651)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(75, 54)
        Me.btnRegister.TabIndex = 47
        Me.btnRegister.Text = "Register"
        Me.btnRegister.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnRegister, "Registration")
        Me.btnRegister.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnHelp.BackgroundImage = CType(resources.GetObject("btnHelp.BackgroundImage"), System.Drawing.Image)
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnHelp.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold)
        Me.btnHelp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnHelp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnHelp.Location = New System.Drawing.Point(143, 662)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(48, 34)
        Me.btnHelp.TabIndex = 45
        Me.ToolTip1.SetToolTip(Me.btnHelp, "Help")
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'RClickMenu
        '
        Me.RClickMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.ToolStripSeparator1, Me.MoveToFrontToolStripMenuItem, Me.MoveForwardToolStripMenuItem, Me.MoveToolStripMenuItem, Me.ImageEditorToolStripMenuItem, Me.ReloadImageToolStripMenuItem, Me.SetAsBackgroundToolStripMenuItem, Me.AddImageFromcamera, Me.ToolStripSeparator2, Me.ApplyMaskToolStripMenuItem, Me.RemoveMaskToolStripMenuItem, Me.ToolStripSeparator6, Me.PropertyToolStripMenuItem})
        Me.RClickMenu.Name = "mnuMain"
        Me.RClickMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.RClickMenu.Size = New System.Drawing.Size(206, 292)
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(202, 6)
        '
        'MoveToFrontToolStripMenuItem
        '
        Me.MoveToFrontToolStripMenuItem.Name = "MoveToFrontToolStripMenuItem"
        Me.MoveToFrontToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.MoveToFrontToolStripMenuItem.Text = "Move To Front"
        '
        'MoveForwardToolStripMenuItem
        '
        Me.MoveForwardToolStripMenuItem.Name = "MoveForwardToolStripMenuItem"
        Me.MoveForwardToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.MoveForwardToolStripMenuItem.Text = "Move To Back"
        '
        'MoveToolStripMenuItem
        '
        Me.MoveToolStripMenuItem.Name = "MoveToolStripMenuItem"
        Me.MoveToolStripMenuItem.Size = New System.Drawing.Size(202, 6)
        '
        'ImageEditorToolStripMenuItem
        '
        Me.ImageEditorToolStripMenuItem.Name = "ImageEditorToolStripMenuItem"
        Me.ImageEditorToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ImageEditorToolStripMenuItem.Text = "Edit"
        '
        'ReloadImageToolStripMenuItem
        '
        Me.ReloadImageToolStripMenuItem.Name = "ReloadImageToolStripMenuItem"
        Me.ReloadImageToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ReloadImageToolStripMenuItem.Text = "Reload Image"
        '
        'SetAsBackgroundToolStripMenuItem
        '
        Me.SetAsBackgroundToolStripMenuItem.Name = "SetAsBackgroundToolStripMenuItem"
        Me.SetAsBackgroundToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.SetAsBackgroundToolStripMenuItem.Text = "Set As Background"
        '
        'AddImageFromcamera
        '
        Me.AddImageFromcamera.Name = "AddImageFromcamera"
        Me.AddImageFromcamera.Size = New System.Drawing.Size(205, 22)
        Me.AddImageFromcamera.Text = "Add Image from Camera"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(202, 6)
        '
        'ApplyMaskToolStripMenuItem
        '
        Me.ApplyMaskToolStripMenuItem.Name = "ApplyMaskToolStripMenuItem"
        Me.ApplyMaskToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ApplyMaskToolStripMenuItem.Text = "Apply Mask"
        '
        'RemoveMaskToolStripMenuItem
        '
        Me.RemoveMaskToolStripMenuItem.Name = "RemoveMaskToolStripMenuItem"
        Me.RemoveMaskToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.RemoveMaskToolStripMenuItem.Text = "Remove Mask"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(202, 6)
        '
        'PropertyToolStripMenuItem
        '
        Me.PropertyToolStripMenuItem.Name = "PropertyToolStripMenuItem"
        Me.PropertyToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.PropertyToolStripMenuItem.Text = "Image Properties"
        '
        'MenuMainRightClick
        '
        Me.MenuMainRightClick.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6, Me.ToolStripSeparator4, Me.RemoveBackgroundToolStripMenuItem, Me.ToolStripSeparator7, Me.AddNewToolStripMenuItem})
        Me.MenuMainRightClick.Name = "mnuMain"
        Me.MenuMainRightClick.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuMainRightClick.Size = New System.Drawing.Size(185, 82)
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(184, 22)
        Me.ToolStripMenuItem6.Text = "Paste"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(181, 6)
        '
        'RemoveBackgroundToolStripMenuItem
        '
        Me.RemoveBackgroundToolStripMenuItem.Name = "RemoveBackgroundToolStripMenuItem"
        Me.RemoveBackgroundToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.RemoveBackgroundToolStripMenuItem.Text = "Remove Background"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(181, 6)
        '
        'AddNewToolStripMenuItem
        '
        Me.AddNewToolStripMenuItem.Name = "AddNewToolStripMenuItem"
        Me.AddNewToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.AddNewToolStripMenuItem.Text = "Add New"
        '
        'lblAppVersion
        '
        Me.lblAppVersion.AutoSize = True
        Me.lblAppVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblAppVersion.ForeColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.lblAppVersion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAppVersion.Location = New System.Drawing.Point(224, 12)
        Me.lblAppVersion.Name = "lblAppVersion"
        Me.lblAppVersion.Size = New System.Drawing.Size(37, 13)
        Me.lblAppVersion.TabIndex = 56
        Me.lblAppVersion.Text = "V 3.0"
        '
        'PageSetupDialog1
        '
        Me.PageSetupDialog1.Document = Me.docToPrint
        '
        'PrintDialog1
        '
        Me.PrintDialog1.AllowPrintToFile = False
        Me.PrintDialog1.Document = Me.docToPrint
        Me.PrintDialog1.ShowNetwork = False
        Me.PrintDialog1.UseEXDialog = True
        '
        'lblLoading
        '
        Me.lblLoading.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblLoading.AutoSize = True
        Me.lblLoading.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLoading.Location = New System.Drawing.Point(364, 682)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(131, 13)
        Me.lblLoading.TabIndex = 58
        Me.lblLoading.Text = "Processing Please Wait...."
        Me.lblLoading.Visible = False
        '
        'lblCurrentFlyerName
        '
        Me.lblCurrentFlyerName.AutoSize = True
        Me.lblCurrentFlyerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblCurrentFlyerName.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblCurrentFlyerName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCurrentFlyerName.Location = New System.Drawing.Point(267, 12)
        Me.lblCurrentFlyerName.Name = "lblCurrentFlyerName"
        Me.lblCurrentFlyerName.Size = New System.Drawing.Size(0, 13)
        Me.lblCurrentFlyerName.TabIndex = 62
        '
        'PicLogo
        '
        Me.PicLogo.Image = My.Resources.Resources.EFC3_Icon_32X32
        Me.PicLogo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PicLogo.Location = New System.Drawing.Point(12, 1)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(32, 32)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicLogo.TabIndex = 55
        Me.PicLogo.TabStop = False
        '
        'picProgressLoading
        '
        Me.picProgressLoading.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picProgressLoading.Image = CType(resources.GetObject("picProgressLoading.Image"), System.Drawing.Image)
        Me.picProgressLoading.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picProgressLoading.Location = New System.Drawing.Point(319, 659)
        Me.picProgressLoading.Name = "picProgressLoading"
        Me.picProgressLoading.Size = New System.Drawing.Size(218, 19)
        Me.picProgressLoading.TabIndex = 57
        Me.picProgressLoading.TabStop = False
        Me.picProgressLoading.Visible = False
        '
        'picBottom
        '
        Me.picBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picBottom.Image = CType(resources.GetObject("picBottom.Image"), System.Drawing.Image)
        Me.picBottom.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picBottom.Location = New System.Drawing.Point(-15, 650)
        Me.picBottom.Name = "picBottom"
        Me.picBottom.Size = New System.Drawing.Size(975, 55)
        Me.picBottom.TabIndex = 10
        Me.picBottom.TabStop = False
        '
        'pnlMainContainer
        '
        Me.pnlMainContainer.Controls.Add(Me.lblCurrentFlyerName)
        Me.pnlMainContainer.Controls.Add(Me.lblAppVersion)
        Me.pnlMainContainer.Controls.Add(Me.lblLoading)
        Me.pnlMainContainer.Controls.Add(Me.PicLogo)
        Me.pnlMainContainer.Controls.Add(Me.btnClose)
        Me.pnlMainContainer.Controls.Add(Me.btnEmail)
        Me.pnlMainContainer.Controls.Add(Me.picProgressLoading)
        Me.pnlMainContainer.Controls.Add(Me.btnUpload)
        Me.pnlMainContainer.Controls.Add(Me.btnSave)
        Me.pnlMainContainer.Controls.Add(Me.btnMenu)
        Me.pnlMainContainer.Controls.Add(Me.btnPrint)
        Me.pnlMainContainer.Controls.Add(Me.btnRegister)
        Me.pnlMainContainer.Controls.Add(Me.btnHelp)
        Me.pnlMainContainer.Controls.Add(Me.btnNext)
        Me.pnlMainContainer.Controls.Add(Me.btnBack)
        Me.pnlMainContainer.Controls.Add(Me.lblFormTitle)
        Me.pnlMainContainer.Controls.Add(Me.picBottom)
        Me.pnlMainContainer.Controls.Add(Me.lblSelectLayout)
        Me.pnlMainContainer.Controls.Add(Me.btnMinimize)
        Me.pnlMainContainer.Controls.Add(Me.btnCloseWindow)
        Me.pnlMainContainer.Controls.Add(Me.lblEnterData)
        Me.pnlMainContainer.Controls.Add(Me.lblPreview)
        Me.pnlMainContainer.Controls.Add(Me.grpData)
        Me.pnlMainContainer.Controls.Add(Me.grpPreview)
        Me.pnlMainContainer.Controls.Add(Me.grpLayout)
        Me.pnlMainContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMainContainer.Location = New System.Drawing.Point(0, 0)
        Me.pnlMainContainer.Name = "pnlMainContainer"
        Me.pnlMainContainer.Size = New System.Drawing.Size(944, 702)
        Me.pnlMainContainer.TabIndex = 63
        '
        'frmMain
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ClientSize = New System.Drawing.Size(944, 702)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlMainContainer)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(800, 480)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.grpLayout.ResumeLayout(False)
        Me.grpLayout.PerformLayout()
        Me.pnlListViewContainer.ResumeLayout(False)
        Me.grpData.ResumeLayout(False)
        Me.grpData.PerformLayout()
        Me.GrpEditPageProperties.ResumeLayout(False)
        Me.GrpEditPageProperties.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.pnlEnterData.ResumeLayout(False)
        Me.pnlInnerEnterData.ResumeLayout(False)
        CType(Me.PicPrintShotcut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpImgEnhance.ResumeLayout(False)
        Me.cgImage.ResumeLayout(False)
        Me.cgImage.PerformLayout()
        Me.cgImgOutlineandShadow.ResumeLayout(False)
        Me.cgImgOutlineandShadow.PerformLayout()
        CType(Me.TrackImgOutline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackImgShadow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cgImgRotation.ResumeLayout(False)
        Me.cgImgRotation.PerformLayout()
        CType(Me.TrackImgRotation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpText.ResumeLayout(False)
        Me.cgRotation.ResumeLayout(False)
        Me.cgRotation.PerformLayout()
        CType(Me.TrackTextRotate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCWRotateIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picACWRotateIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CollapsableGroup1.ResumeLayout(False)
        Me.CollapsableGroup1.PerformLayout()
        Me.cgOutlineandShadow.ResumeLayout(False)
        Me.cgOutlineandShadow.PerformLayout()
        CType(Me.TrackTextShadow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHaveShadowIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNoShadowIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPreview.ResumeLayout(False)
        Me.grpPreview.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MainMenu.ResumeLayout(False)
        Me.RClickMenu.ResumeLayout(False)
        Me.MenuMainRightClick.ResumeLayout(False)
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProgressLoading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMainContainer.ResumeLayout(False)
        Me.pnlMainContainer.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
