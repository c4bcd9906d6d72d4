Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelInstructions = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.PanelResize = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ButtonDemo = New System.Windows.Forms.Button()
        Me.LabelPage5 = New System.Windows.Forms.Label()
        Me.LabelPage4 = New System.Windows.Forms.Label()
        Me.LabelPage3 = New System.Windows.Forms.Label()
        Me.LabelPage2 = New System.Windows.Forms.Label()
        Me.LabelPage1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.VScrollBar3 = New System.Windows.Forms.VScrollBar()
        Me.marker2 = New System.Windows.Forms.Label()
        Me.Page5 = New System.Windows.Forms.PictureBox()
        Me.Page4 = New System.Windows.Forms.PictureBox()
        Me.Page3 = New System.Windows.Forms.PictureBox()
        Me.Page2 = New System.Windows.Forms.PictureBox()
        Me.Page1 = New System.Windows.Forms.PictureBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonPanning = New System.Windows.Forms.Button()
        Me.ButtonMenuOCR = New System.Windows.Forms.Button()
        Me.ButtonmenuMarkup = New System.Windows.Forms.Button()
        Me.ButtonMenuInfo = New System.Windows.Forms.Button()
        Me.ButtonMenuCopy = New System.Windows.Forms.Button()
        Me.ButtonMenuSetup = New System.Windows.Forms.Button()
        Me.ButtonMenuHelp = New System.Windows.Forms.Button()
        Me.ButtonMenuFile = New System.Windows.Forms.Button()
        Me.Buttonscrolllock = New System.Windows.Forms.Button()
        Me.ButtonMenuUndo = New System.Windows.Forms.Button()
        Me.ButtonMenuProcess = New System.Windows.Forms.Button()
        Me.PictureBoxThumbnail = New System.Windows.Forms.PictureBox()
        Me.ButtonMenuRedo = New System.Windows.Forms.Button()
        Me.ButtonMenuApps = New System.Windows.Forms.Button()
        Me.ButtonAny = New System.Windows.Forms.Button()
        Me.ButtonPrior = New System.Windows.Forms.Button()
        Me.ButtonNext = New System.Windows.Forms.Button()
        Me.ButtonRotate270 = New System.Windows.Forms.Button()
        Me.ButtonRotate90 = New System.Windows.Forms.Button()
        Me.ButtonZoomCancel = New System.Windows.Forms.Button()
        Me.ButtonZoomOut = New System.Windows.Forms.Button()
        Me.ButtonZoomin = New System.Windows.Forms.Button()
        Me.ButtonSize = New System.Windows.Forms.Button()
        Me.ButtonMenuScreenshot = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ImageListCursors = New System.Windows.Forms.ImageList(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ImageListMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelMenu = New System.Windows.Forms.Panel()
        Me.LabelLimitedVersion = New System.Windows.Forms.Label()
        Me.LabelMarkupoptions = New System.Windows.Forms.Label()
        Me.PanelThumbnails = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabelPagesFiles = New System.Windows.Forms.Label()
        Me.LabelDisplaysize = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabelPage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabelxy = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabelError = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabelName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ContextMenuStripHelp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemFaq = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpgradeInformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DaldanorIncWebSiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RegistrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripPixels = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.GetColorOfSinglePixelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetColorOfClusterOfPixelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripTransparency = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Opacity50ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Transparency100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripDarken = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DarkenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BrightenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContrastToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SharpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlurToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripFile = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecentFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Recent1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Recent2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Recent3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Recent4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Recent5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Recent6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NextFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PriorFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.RestoreEditsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyFileNameToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenBlankSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageDriverToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripCopy = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyPasteAdvancedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Page5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Page4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Page3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Page2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Page1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxThumbnail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelMenu.SuspendLayout()
        Me.PanelThumbnails.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ContextMenuStripHelp.SuspendLayout()
        Me.ContextMenuStripPixels.SuspendLayout()
        Me.ContextMenuStripTransparency.SuspendLayout()
        Me.ContextMenuStripDarken.SuspendLayout()
        Me.ContextMenuStripFile.SuspendLayout()
        Me.ContextMenuStripCopy.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.Panel1.Controls.Add(Me.LabelInstructions)
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        Me.Panel1.Controls.Add(Me.PanelResize)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Location = New System.Drawing.Point(415, 68)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(560, 474)
        Me.Panel1.TabIndex = 3
        '
        'LabelInstructions
        '
        Me.LabelInstructions.AutoSize = True
        Me.LabelInstructions.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInstructions.ForeColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.LabelInstructions.Location = New System.Drawing.Point(23, 17)
        Me.LabelInstructions.Name = "LabelInstructions"
        Me.LabelInstructions.Size = New System.Drawing.Size(69, 15)
        Me.LabelInstructions.TabIndex = 50
        Me.LabelInstructions.Text = "Instructions"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(98, 53)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(163, 26)
        Me.ProgressBar1.TabIndex = 49
        Me.ProgressBar1.Visible = False
        '
        'PanelResize
        '
        Me.PanelResize.BackColor = System.Drawing.Color.White
        Me.PanelResize.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.PanelResize.Location = New System.Drawing.Point(98, 186)
        Me.PanelResize.Name = "PanelResize"
        Me.PanelResize.Size = New System.Drawing.Size(74, 14)
        Me.PanelResize.TabIndex = 47
        Me.ToolTip1.SetToolTip(Me.PanelResize, "Drag to resize")
        Me.PanelResize.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Lime
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox2.Enabled = False
        Me.PictureBox2.Location = New System.Drawing.Point(82, 47)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(353, 188)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'ButtonDemo
        '
        Me.ButtonDemo.Location = New System.Drawing.Point(834, 3)
        Me.ButtonDemo.MaximumSize = New System.Drawing.Size(121, 61)
        Me.ButtonDemo.Name = "ButtonDemo"
        Me.ButtonDemo.Size = New System.Drawing.Size(121, 61)
        Me.ButtonDemo.TabIndex = 48
        Me.ButtonDemo.TabStop = False
        Me.ButtonDemo.Text = "DEMO VERSION" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Click to register"
        Me.ButtonDemo.UseVisualStyleBackColor = True
        '
        'LabelPage5
        '
        Me.LabelPage5.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.LabelPage5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPage5.ForeColor = System.Drawing.Color.White
        Me.LabelPage5.Location = New System.Drawing.Point(3, 101)
        Me.LabelPage5.MaximumSize = New System.Drawing.Size(32, 16)
        Me.LabelPage5.Name = "LabelPage5"
        Me.LabelPage5.Size = New System.Drawing.Size(32, 16)
        Me.LabelPage5.TabIndex = 46
        Me.LabelPage5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelPage5.Visible = False
        '
        'LabelPage4
        '
        Me.LabelPage4.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.LabelPage4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPage4.ForeColor = System.Drawing.Color.White
        Me.LabelPage4.Location = New System.Drawing.Point(3, 85)
        Me.LabelPage4.MaximumSize = New System.Drawing.Size(32, 16)
        Me.LabelPage4.Name = "LabelPage4"
        Me.LabelPage4.Size = New System.Drawing.Size(32, 16)
        Me.LabelPage4.TabIndex = 45
        Me.LabelPage4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelPage4.Visible = False
        '
        'LabelPage3
        '
        Me.LabelPage3.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.LabelPage3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPage3.ForeColor = System.Drawing.Color.White
        Me.LabelPage3.Location = New System.Drawing.Point(3, 69)
        Me.LabelPage3.MaximumSize = New System.Drawing.Size(32, 16)
        Me.LabelPage3.Name = "LabelPage3"
        Me.LabelPage3.Size = New System.Drawing.Size(32, 16)
        Me.LabelPage3.TabIndex = 44
        Me.LabelPage3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelPage3.Visible = False
        '
        'LabelPage2
        '
        Me.LabelPage2.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.LabelPage2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPage2.ForeColor = System.Drawing.Color.White
        Me.LabelPage2.Location = New System.Drawing.Point(3, 53)
        Me.LabelPage2.MaximumSize = New System.Drawing.Size(32, 16)
        Me.LabelPage2.Name = "LabelPage2"
        Me.LabelPage2.Size = New System.Drawing.Size(32, 16)
        Me.LabelPage2.TabIndex = 43
        Me.LabelPage2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelPage2.Visible = False
        '
        'LabelPage1
        '
        Me.LabelPage1.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.LabelPage1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPage1.ForeColor = System.Drawing.Color.White
        Me.LabelPage1.Location = New System.Drawing.Point(3, 37)
        Me.LabelPage1.MaximumSize = New System.Drawing.Size(32, 16)
        Me.LabelPage1.Name = "LabelPage1"
        Me.LabelPage1.Size = New System.Drawing.Size(32, 16)
        Me.LabelPage1.TabIndex = 42
        Me.LabelPage1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelPage1.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Red
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(7, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 16)
        Me.Label3.TabIndex = 40
        '
        'VScrollBar3
        '
        Me.VScrollBar3.Location = New System.Drawing.Point(134, 8)
        Me.VScrollBar3.Name = "VScrollBar3"
        Me.VScrollBar3.Size = New System.Drawing.Size(16, 384)
        Me.VScrollBar3.TabIndex = 38
        '
        'marker2
        '
        Me.marker2.BackColor = System.Drawing.SystemColors.Highlight
        Me.marker2.Location = New System.Drawing.Point(7, 120)
        Me.marker2.Name = "marker2"
        Me.marker2.Size = New System.Drawing.Size(124, 124)
        Me.marker2.TabIndex = 37
        Me.marker2.Visible = False
        '
        'Page5
        '
        Me.Page5.Location = New System.Drawing.Point(3, 524)
        Me.Page5.Name = "Page5"
        Me.Page5.Size = New System.Drawing.Size(116, 120)
        Me.Page5.TabIndex = 17
        Me.Page5.TabStop = False
        '
        'Page4
        '
        Me.Page4.Location = New System.Drawing.Point(3, 398)
        Me.Page4.Name = "Page4"
        Me.Page4.Size = New System.Drawing.Size(116, 120)
        Me.Page4.TabIndex = 15
        Me.Page4.TabStop = False
        '
        'Page3
        '
        Me.Page3.Location = New System.Drawing.Point(3, 272)
        Me.Page3.Name = "Page3"
        Me.Page3.Size = New System.Drawing.Size(116, 120)
        Me.Page3.TabIndex = 13
        Me.Page3.TabStop = False
        '
        'Page2
        '
        Me.Page2.Location = New System.Drawing.Point(3, 142)
        Me.Page2.Name = "Page2"
        Me.Page2.Size = New System.Drawing.Size(116, 120)
        Me.Page2.TabIndex = 12
        Me.Page2.TabStop = False
        '
        'Page1
        '
        Me.Page1.Location = New System.Drawing.Point(37, 8)
        Me.Page1.Name = "Page1"
        Me.Page1.Size = New System.Drawing.Size(110, 120)
        Me.Page1.TabIndex = 11
        Me.Page1.TabStop = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 1000
        '
        'ButtonPanning
        '
        Me.ButtonPanning.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPanning.BackColor = System.Drawing.Color.Silver
        Me.ButtonPanning.Image = CType(resources.GetObject("ButtonPanning.Image"), System.Drawing.Image)
        Me.ButtonPanning.Location = New System.Drawing.Point(1059, 34)
        Me.ButtonPanning.Name = "ButtonPanning"
        Me.ButtonPanning.Size = New System.Drawing.Size(28, 28)
        Me.ButtonPanning.TabIndex = 91
        Me.ButtonPanning.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonPanning, "Toggle between " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Scrollbar and Panning")
        Me.ButtonPanning.UseVisualStyleBackColor = False
        '
        'ButtonMenuOCR
        '
        Me.ButtonMenuOCR.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMenuOCR.Enabled = False
        Me.ButtonMenuOCR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMenuOCR.Image = CType(resources.GetObject("ButtonMenuOCR.Image"), System.Drawing.Image)
        Me.ButtonMenuOCR.Location = New System.Drawing.Point(194, 3)
        Me.ButtonMenuOCR.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonMenuOCR.Name = "ButtonMenuOCR"
        Me.ButtonMenuOCR.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMenuOCR.TabIndex = 55
        Me.ButtonMenuOCR.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonMenuOCR, "OCR -Optical Character Recognition")
        Me.ButtonMenuOCR.UseVisualStyleBackColor = False
        '
        'ButtonmenuMarkup
        '
        Me.ButtonmenuMarkup.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonmenuMarkup.Enabled = False
        Me.ButtonmenuMarkup.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonmenuMarkup.Image = CType(resources.GetObject("ButtonmenuMarkup.Image"), System.Drawing.Image)
        Me.ButtonmenuMarkup.Location = New System.Drawing.Point(383, 19)
        Me.ButtonmenuMarkup.MaximumSize = New System.Drawing.Size(40, 43)
        Me.ButtonmenuMarkup.Name = "ButtonmenuMarkup"
        Me.ButtonmenuMarkup.Size = New System.Drawing.Size(40, 43)
        Me.ButtonmenuMarkup.TabIndex = 74
        Me.ButtonmenuMarkup.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonmenuMarkup, "Markup options")
        Me.ButtonmenuMarkup.UseCompatibleTextRendering = True
        Me.ButtonmenuMarkup.UseVisualStyleBackColor = False
        '
        'ButtonMenuInfo
        '
        Me.ButtonMenuInfo.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMenuInfo.Enabled = False
        Me.ButtonMenuInfo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMenuInfo.Image = CType(resources.GetObject("ButtonMenuInfo.Image"), System.Drawing.Image)
        Me.ButtonMenuInfo.Location = New System.Drawing.Point(130, 3)
        Me.ButtonMenuInfo.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonMenuInfo.Name = "ButtonMenuInfo"
        Me.ButtonMenuInfo.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMenuInfo.TabIndex = 79
        Me.ButtonMenuInfo.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonMenuInfo, "Image information")
        Me.ButtonMenuInfo.UseVisualStyleBackColor = False
        '
        'ButtonMenuCopy
        '
        Me.ButtonMenuCopy.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMenuCopy.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMenuCopy.Image = CType(resources.GetObject("ButtonMenuCopy.Image"), System.Drawing.Image)
        Me.ButtonMenuCopy.Location = New System.Drawing.Point(66, 3)
        Me.ButtonMenuCopy.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonMenuCopy.Name = "ButtonMenuCopy"
        Me.ButtonMenuCopy.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMenuCopy.TabIndex = 83
        Me.ButtonMenuCopy.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonMenuCopy, "Crop, Copy, Paste")
        Me.ButtonMenuCopy.UseVisualStyleBackColor = False
        '
        'ButtonMenuSetup
        '
        Me.ButtonMenuSetup.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMenuSetup.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMenuSetup.Image = CType(resources.GetObject("ButtonMenuSetup.Image"), System.Drawing.Image)
        Me.ButtonMenuSetup.Location = New System.Drawing.Point(602, 3)
        Me.ButtonMenuSetup.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonMenuSetup.Name = "ButtonMenuSetup"
        Me.ButtonMenuSetup.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMenuSetup.TabIndex = 82
        Me.ButtonMenuSetup.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonMenuSetup, "Setup")
        Me.ButtonMenuSetup.UseVisualStyleBackColor = False
        '
        'ButtonMenuHelp
        '
        Me.ButtonMenuHelp.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMenuHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMenuHelp.Image = CType(resources.GetObject("ButtonMenuHelp.Image"), System.Drawing.Image)
        Me.ButtonMenuHelp.Location = New System.Drawing.Point(538, 3)
        Me.ButtonMenuHelp.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonMenuHelp.Name = "ButtonMenuHelp"
        Me.ButtonMenuHelp.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMenuHelp.TabIndex = 81
        Me.ButtonMenuHelp.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonMenuHelp, "Help")
        Me.ButtonMenuHelp.UseVisualStyleBackColor = False
        '
        'ButtonMenuFile
        '
        Me.ButtonMenuFile.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMenuFile.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMenuFile.Image = CType(resources.GetObject("ButtonMenuFile.Image"), System.Drawing.Image)
        Me.ButtonMenuFile.Location = New System.Drawing.Point(2, 3)
        Me.ButtonMenuFile.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonMenuFile.Name = "ButtonMenuFile"
        Me.ButtonMenuFile.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMenuFile.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.ButtonMenuFile, "File:  open, save, print, etc." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "See user guide for shortcuts.")
        Me.ButtonMenuFile.UseVisualStyleBackColor = False
        '
        'Buttonscrolllock
        '
        Me.Buttonscrolllock.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Buttonscrolllock.BackColor = System.Drawing.Color.Red
        Me.Buttonscrolllock.Image = CType(resources.GetObject("Buttonscrolllock.Image"), System.Drawing.Image)
        Me.Buttonscrolllock.Location = New System.Drawing.Point(1059, 4)
        Me.Buttonscrolllock.Name = "Buttonscrolllock"
        Me.Buttonscrolllock.Size = New System.Drawing.Size(28, 28)
        Me.Buttonscrolllock.TabIndex = 92
        Me.Buttonscrolllock.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Buttonscrolllock, "Scrollbars is locked!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Click to unlock.")
        Me.Buttonscrolllock.UseVisualStyleBackColor = False
        Me.Buttonscrolllock.Visible = False
        '
        'ButtonMenuUndo
        '
        Me.ButtonMenuUndo.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMenuUndo.Enabled = False
        Me.ButtonMenuUndo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMenuUndo.Image = CType(resources.GetObject("ButtonMenuUndo.Image"), System.Drawing.Image)
        Me.ButtonMenuUndo.Location = New System.Drawing.Point(431, 19)
        Me.ButtonMenuUndo.MaximumSize = New System.Drawing.Size(40, 43)
        Me.ButtonMenuUndo.Name = "ButtonMenuUndo"
        Me.ButtonMenuUndo.Size = New System.Drawing.Size(40, 43)
        Me.ButtonMenuUndo.TabIndex = 94
        Me.ButtonMenuUndo.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonMenuUndo, "Undo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Revert image to state before current inserts" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Use Delete option to remove in" & _
        "serts)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(See user guide)")
        Me.ButtonMenuUndo.UseCompatibleTextRendering = True
        Me.ButtonMenuUndo.UseVisualStyleBackColor = False
        '
        'ButtonMenuProcess
        '
        Me.ButtonMenuProcess.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMenuProcess.Enabled = False
        Me.ButtonMenuProcess.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMenuProcess.Image = CType(resources.GetObject("ButtonMenuProcess.Image"), System.Drawing.Image)
        Me.ButtonMenuProcess.Location = New System.Drawing.Point(335, 19)
        Me.ButtonMenuProcess.MaximumSize = New System.Drawing.Size(40, 43)
        Me.ButtonMenuProcess.Name = "ButtonMenuProcess"
        Me.ButtonMenuProcess.Size = New System.Drawing.Size(40, 43)
        Me.ButtonMenuProcess.TabIndex = 95
        Me.ButtonMenuProcess.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonMenuProcess, "Image processing:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Resolution, deskew, watermarks, cropping, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "r" & _
        "estore, etc.")
        Me.ButtonMenuProcess.UseVisualStyleBackColor = False
        '
        'PictureBoxThumbnail
        '
        Me.PictureBoxThumbnail.Image = CType(resources.GetObject("PictureBoxThumbnail.Image"), System.Drawing.Image)
        Me.PictureBoxThumbnail.Location = New System.Drawing.Point(8, 34)
        Me.PictureBoxThumbnail.Name = "PictureBoxThumbnail"
        Me.PictureBoxThumbnail.Size = New System.Drawing.Size(20, 24)
        Me.PictureBoxThumbnail.TabIndex = 94
        Me.PictureBoxThumbnail.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBoxThumbnail, "Show/Hide Thumbnails")
        Me.PictureBoxThumbnail.Visible = False
        '
        'ButtonMenuRedo
        '
        Me.ButtonMenuRedo.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMenuRedo.Enabled = False
        Me.ButtonMenuRedo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMenuRedo.Image = CType(resources.GetObject("ButtonMenuRedo.Image"), System.Drawing.Image)
        Me.ButtonMenuRedo.Location = New System.Drawing.Point(479, 19)
        Me.ButtonMenuRedo.MaximumSize = New System.Drawing.Size(40, 43)
        Me.ButtonMenuRedo.Name = "ButtonMenuRedo"
        Me.ButtonMenuRedo.Size = New System.Drawing.Size(40, 43)
        Me.ButtonMenuRedo.TabIndex = 97
        Me.ButtonMenuRedo.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonMenuRedo, "Redo last change.")
        Me.ButtonMenuRedo.UseCompatibleTextRendering = True
        Me.ButtonMenuRedo.UseVisualStyleBackColor = False
        '
        'ButtonMenuApps
        '
        Me.ButtonMenuApps.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMenuApps.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMenuApps.Image = CType(resources.GetObject("ButtonMenuApps.Image"), System.Drawing.Image)
        Me.ButtonMenuApps.Location = New System.Drawing.Point(666, 3)
        Me.ButtonMenuApps.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonMenuApps.Name = "ButtonMenuApps"
        Me.ButtonMenuApps.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMenuApps.TabIndex = 98
        Me.ButtonMenuApps.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonMenuApps, "Linked applications" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.ButtonMenuApps.UseVisualStyleBackColor = False
        '
        'ButtonAny
        '
        Me.ButtonAny.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonAny.Image = CType(resources.GetObject("ButtonAny.Image"), System.Drawing.Image)
        Me.ButtonAny.Location = New System.Drawing.Point(1, 350)
        Me.ButtonAny.Name = "ButtonAny"
        Me.ButtonAny.Size = New System.Drawing.Size(36, 36)
        Me.ButtonAny.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.ButtonAny, "Select a page")
        Me.ButtonAny.UseVisualStyleBackColor = True
        '
        'ButtonPrior
        '
        Me.ButtonPrior.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonPrior.Image = CType(resources.GetObject("ButtonPrior.Image"), System.Drawing.Image)
        Me.ButtonPrior.Location = New System.Drawing.Point(1, 310)
        Me.ButtonPrior.Name = "ButtonPrior"
        Me.ButtonPrior.Size = New System.Drawing.Size(36, 36)
        Me.ButtonPrior.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.ButtonPrior, "Previous/first page or previous file" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Keys: Page Up or Ho" & _
        "me" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.ButtonPrior.UseVisualStyleBackColor = True
        '
        'ButtonNext
        '
        Me.ButtonNext.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonNext.Image = CType(resources.GetObject("ButtonNext.Image"), System.Drawing.Image)
        Me.ButtonNext.Location = New System.Drawing.Point(1, 270)
        Me.ButtonNext.Name = "ButtonNext"
        Me.ButtonNext.Size = New System.Drawing.Size(36, 36)
        Me.ButtonNext.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.ButtonNext, "Next/last page or next file" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Keys: Page Down or End")
        Me.ButtonNext.UseVisualStyleBackColor = True
        '
        'ButtonRotate270
        '
        Me.ButtonRotate270.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonRotate270.Image = CType(resources.GetObject("ButtonRotate270.Image"), System.Drawing.Image)
        Me.ButtonRotate270.Location = New System.Drawing.Point(1, 205)
        Me.ButtonRotate270.Name = "ButtonRotate270"
        Me.ButtonRotate270.Size = New System.Drawing.Size(36, 36)
        Me.ButtonRotate270.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.ButtonRotate270, "Rotate counterclockwise" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CTRL+L")
        Me.ButtonRotate270.UseVisualStyleBackColor = True
        '
        'ButtonRotate90
        '
        Me.ButtonRotate90.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonRotate90.Image = CType(resources.GetObject("ButtonRotate90.Image"), System.Drawing.Image)
        Me.ButtonRotate90.Location = New System.Drawing.Point(1, 165)
        Me.ButtonRotate90.Name = "ButtonRotate90"
        Me.ButtonRotate90.Size = New System.Drawing.Size(36, 36)
        Me.ButtonRotate90.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.ButtonRotate90, "Rotate clockwise" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CTRL+R")
        Me.ButtonRotate90.UseVisualStyleBackColor = True
        '
        'ButtonZoomCancel
        '
        Me.ButtonZoomCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonZoomCancel.Image = CType(resources.GetObject("ButtonZoomCancel.Image"), System.Drawing.Image)
        Me.ButtonZoomCancel.Location = New System.Drawing.Point(1, 85)
        Me.ButtonZoomCancel.Name = "ButtonZoomCancel"
        Me.ButtonZoomCancel.Size = New System.Drawing.Size(36, 36)
        Me.ButtonZoomCancel.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.ButtonZoomCancel, "Zoom restore")
        Me.ButtonZoomCancel.UseVisualStyleBackColor = True
        '
        'ButtonZoomOut
        '
        Me.ButtonZoomOut.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonZoomOut.Image = CType(resources.GetObject("ButtonZoomOut.Image"), System.Drawing.Image)
        Me.ButtonZoomOut.Location = New System.Drawing.Point(1, 45)
        Me.ButtonZoomOut.Name = "ButtonZoomOut"
        Me.ButtonZoomOut.Size = New System.Drawing.Size(36, 36)
        Me.ButtonZoomOut.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.ButtonZoomOut, "Zoom-out" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CTRL -")
        Me.ButtonZoomOut.UseVisualStyleBackColor = True
        '
        'ButtonZoomin
        '
        Me.ButtonZoomin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonZoomin.Image = CType(resources.GetObject("ButtonZoomin.Image"), System.Drawing.Image)
        Me.ButtonZoomin.Location = New System.Drawing.Point(1, 5)
        Me.ButtonZoomin.Name = "ButtonZoomin"
        Me.ButtonZoomin.Size = New System.Drawing.Size(36, 36)
        Me.ButtonZoomin.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.ButtonZoomin, "Zoom-in" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CTRL +")
        Me.ButtonZoomin.UseVisualStyleBackColor = True
        '
        'ButtonSize
        '
        Me.ButtonSize.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonSize.Image = CType(resources.GetObject("ButtonSize.Image"), System.Drawing.Image)
        Me.ButtonSize.Location = New System.Drawing.Point(1, 125)
        Me.ButtonSize.Name = "ButtonSize"
        Me.ButtonSize.Size = New System.Drawing.Size(36, 36)
        Me.ButtonSize.TabIndex = 96
        Me.ToolTip1.SetToolTip(Me.ButtonSize, "Toggle between actual, fit-to-width and fit-to-screen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CTRL for size-to-width")
        Me.ButtonSize.UseVisualStyleBackColor = True
        '
        'ButtonMenuScreenshot
        '
        Me.ButtonMenuScreenshot.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMenuScreenshot.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMenuScreenshot.Image = CType(resources.GetObject("ButtonMenuScreenshot.Image"), System.Drawing.Image)
        Me.ButtonMenuScreenshot.Location = New System.Drawing.Point(258, 3)
        Me.ButtonMenuScreenshot.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonMenuScreenshot.Name = "ButtonMenuScreenshot"
        Me.ButtonMenuScreenshot.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMenuScreenshot.TabIndex = 99
        Me.ButtonMenuScreenshot.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonMenuScreenshot, "Screen capture")
        Me.ButtonMenuScreenshot.UseVisualStyleBackColor = False
        '
        'ImageListCursors
        '
        Me.ImageListCursors.ImageStream = CType(resources.GetObject("ImageListCursors.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListCursors.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListCursors.Images.SetKeyName(0, "Pickcolor.bmp")
        Me.ImageListCursors.Images.SetKeyName(1, "flooding.bmp")
        Me.ImageListCursors.Images.SetKeyName(2, "pencilcursor.bmp")
        Me.ImageListCursors.Images.SetKeyName(3, "relocate.bmp")
        Me.ImageListCursors.Images.SetKeyName(4, "cursorpath.bmp")
        Me.ImageListCursors.Images.SetKeyName(5, "hand.bmp")
        Me.ImageListCursors.Images.SetKeyName(6, "eraser3.png")
        '
        'ColorDialog1
        '
        Me.ColorDialog1.AnyColor = True
        Me.ColorDialog1.FullOpen = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(948, 38)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(62, 20)
        Me.Button2.TabIndex = 84
        Me.Button2.Text = "Security"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'ImageListMenu
        '
        Me.ImageListMenu.ImageStream = CType(resources.GetObject("ImageListMenu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListMenu.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListMenu.Images.SetKeyName(0, "blank.png")
        Me.ImageListMenu.Images.SetKeyName(1, "arrowleft48X.ico")
        Me.ImageListMenu.Images.SetKeyName(2, "arrowleft48.ico")
        Me.ImageListMenu.Images.SetKeyName(3, "arrowright48ico.ico")
        Me.ImageListMenu.Images.SetKeyName(4, "arrowright48X.ico")
        Me.ImageListMenu.Images.SetKeyName(5, "rot90_48.ico")
        Me.ImageListMenu.Images.SetKeyName(6, "rot270_48.ico")
        Me.ImageListMenu.Images.SetKeyName(7, "rot180_48.ico")
        Me.ImageListMenu.Images.SetKeyName(8, "zoomin48.ico")
        Me.ImageListMenu.Images.SetKeyName(9, "zoomout48.ico")
        Me.ImageListMenu.Images.SetKeyName(10, "copyfile48.ico")
        Me.ImageListMenu.Images.SetKeyName(11, "copy48cc.bmp")
        Me.ImageListMenu.Images.SetKeyName(12, "paste48pp.bmp")
        Me.ImageListMenu.Images.SetKeyName(13, "folder48.ico")
        Me.ImageListMenu.Images.SetKeyName(14, "save48.ico")
        Me.ImageListMenu.Images.SetKeyName(15, "print48.ico")
        Me.ImageListMenu.Images.SetKeyName(16, "mail48.ico")
        Me.ImageListMenu.Images.SetKeyName(17, "help48b.ico")
        Me.ImageListMenu.Images.SetKeyName(18, "info48b.ico")
        Me.ImageListMenu.Images.SetKeyName(19, "reg48b.ico")
        Me.ImageListMenu.Images.SetKeyName(20, "sizeactual48.ico")
        Me.ImageListMenu.Images.SetKeyName(21, "sizefit48.ico")
        Me.ImageListMenu.Images.SetKeyName(22, "sizewidth48.ico")
        Me.ImageListMenu.Images.SetKeyName(23, "zoom48.bmp")
        Me.ImageListMenu.Images.SetKeyName(24, "blank48.bmp")
        Me.ImageListMenu.Images.SetKeyName(25, "more48.ico")
        Me.ImageListMenu.Images.SetKeyName(26, "arrowleft48.ico")
        Me.ImageListMenu.Images.SetKeyName(27, "arrowright48ico.ico")
        Me.ImageListMenu.Images.SetKeyName(28, "hand48.bmp")
        Me.ImageListMenu.Images.SetKeyName(29, "lock48.bmp")
        '
        'PanelMenu
        '
        Me.PanelMenu.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.PanelMenu.Controls.Add(Me.LabelLimitedVersion)
        Me.PanelMenu.Controls.Add(Me.ButtonMenuScreenshot)
        Me.PanelMenu.Controls.Add(Me.ButtonDemo)
        Me.PanelMenu.Controls.Add(Me.ButtonMenuApps)
        Me.PanelMenu.Controls.Add(Me.ButtonMenuRedo)
        Me.PanelMenu.Controls.Add(Me.LabelMarkupoptions)
        Me.PanelMenu.Controls.Add(Me.ButtonMenuProcess)
        Me.PanelMenu.Controls.Add(Me.ButtonMenuUndo)
        Me.PanelMenu.Controls.Add(Me.Buttonscrolllock)
        Me.PanelMenu.Controls.Add(Me.ButtonMenuCopy)
        Me.PanelMenu.Controls.Add(Me.ButtonPanning)
        Me.PanelMenu.Controls.Add(Me.Button2)
        Me.PanelMenu.Controls.Add(Me.ButtonMenuSetup)
        Me.PanelMenu.Controls.Add(Me.ButtonMenuHelp)
        Me.PanelMenu.Controls.Add(Me.ButtonMenuFile)
        Me.PanelMenu.Controls.Add(Me.ButtonMenuOCR)
        Me.PanelMenu.Controls.Add(Me.ButtonmenuMarkup)
        Me.PanelMenu.Controls.Add(Me.ButtonMenuInfo)
        Me.PanelMenu.Location = New System.Drawing.Point(4, 0)
        Me.PanelMenu.MaximumSize = New System.Drawing.Size(2500, 68)
        Me.PanelMenu.Name = "PanelMenu"
        Me.PanelMenu.Size = New System.Drawing.Size(1090, 68)
        Me.PanelMenu.TabIndex = 89
        '
        'LabelLimitedVersion
        '
        Me.LabelLimitedVersion.AutoSize = True
        Me.LabelLimitedVersion.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelLimitedVersion.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLimitedVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.LabelLimitedVersion.Location = New System.Drawing.Point(971, 9)
        Me.LabelLimitedVersion.Name = "LabelLimitedVersion"
        Me.LabelLimitedVersion.Size = New System.Drawing.Size(64, 34)
        Me.LabelLimitedVersion.TabIndex = 102
        Me.LabelLimitedVersion.Text = "LIMITED " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "VERSION"
        Me.LabelLimitedVersion.Visible = False
        '
        'LabelMarkupoptions
        '
        Me.LabelMarkupoptions.BackColor = System.Drawing.SystemColors.Control
        Me.LabelMarkupoptions.Enabled = False
        Me.LabelMarkupoptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMarkupoptions.Location = New System.Drawing.Point(335, 2)
        Me.LabelMarkupoptions.MaximumSize = New System.Drawing.Size(300, 20)
        Me.LabelMarkupoptions.MinimumSize = New System.Drawing.Size(188, 10)
        Me.LabelMarkupoptions.Name = "LabelMarkupoptions"
        Me.LabelMarkupoptions.Size = New System.Drawing.Size(188, 12)
        Me.LabelMarkupoptions.TabIndex = 96
        Me.LabelMarkupoptions.Text = "Markup Options"
        Me.LabelMarkupoptions.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PanelThumbnails
        '
        Me.PanelThumbnails.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.PanelThumbnails.Controls.Add(Me.Label3)
        Me.PanelThumbnails.Controls.Add(Me.LabelPage5)
        Me.PanelThumbnails.Controls.Add(Me.Page5)
        Me.PanelThumbnails.Controls.Add(Me.VScrollBar3)
        Me.PanelThumbnails.Controls.Add(Me.Page4)
        Me.PanelThumbnails.Controls.Add(Me.LabelPage4)
        Me.PanelThumbnails.Controls.Add(Me.Page3)
        Me.PanelThumbnails.Controls.Add(Me.marker2)
        Me.PanelThumbnails.Controls.Add(Me.LabelPage1)
        Me.PanelThumbnails.Controls.Add(Me.LabelPage3)
        Me.PanelThumbnails.Controls.Add(Me.LabelPage2)
        Me.PanelThumbnails.Controls.Add(Me.Page1)
        Me.PanelThumbnails.Controls.Add(Me.Page2)
        Me.PanelThumbnails.Location = New System.Drawing.Point(8, 68)
        Me.PanelThumbnails.Name = "PanelThumbnails"
        Me.PanelThumbnails.Size = New System.Drawing.Size(160, 576)
        Me.PanelThumbnails.TabIndex = 91
        Me.PanelThumbnails.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LabelPagesFiles)
        Me.Panel2.Controls.Add(Me.LabelDisplaysize)
        Me.Panel2.Controls.Add(Me.ButtonSize)
        Me.Panel2.Controls.Add(Me.ButtonAny)
        Me.Panel2.Controls.Add(Me.ButtonPrior)
        Me.Panel2.Controls.Add(Me.ButtonNext)
        Me.Panel2.Controls.Add(Me.ButtonRotate270)
        Me.Panel2.Controls.Add(Me.ButtonRotate90)
        Me.Panel2.Controls.Add(Me.ButtonZoomCancel)
        Me.Panel2.Controls.Add(Me.ButtonZoomOut)
        Me.Panel2.Controls.Add(Me.ButtonZoomin)
        Me.Panel2.Enabled = False
        Me.Panel2.Location = New System.Drawing.Point(185, 76)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(39, 426)
        Me.Panel2.TabIndex = 95
        Me.Panel2.Visible = False
        '
        'LabelPagesFiles
        '
        Me.LabelPagesFiles.AutoSize = True
        Me.LabelPagesFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPagesFiles.Location = New System.Drawing.Point(8, 255)
        Me.LabelPagesFiles.Name = "LabelPagesFiles"
        Me.LabelPagesFiles.Size = New System.Drawing.Size(31, 12)
        Me.LabelPagesFiles.TabIndex = 98
        Me.LabelPagesFiles.Text = "Pages"
        '
        'LabelDisplaysize
        '
        Me.LabelDisplaysize.AutoSize = True
        Me.LabelDisplaysize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.LabelDisplaysize.Location = New System.Drawing.Point(2, 396)
        Me.LabelDisplaysize.Name = "LabelDisplaysize"
        Me.LabelDisplaysize.Size = New System.Drawing.Size(41, 13)
        Me.LabelDisplaysize.TabIndex = 97
        Me.LabelDisplaysize.Text = "Display"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabelPage, Me.ToolStripStatusLabelxy, Me.ToolStripStatusLabelError, Me.ToolStripStatusLabelName})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 707)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1098, 22)
        Me.StatusStrip1.TabIndex = 96
        '
        'ToolStripStatusLabelPage
        '
        Me.ToolStripStatusLabelPage.Name = "ToolStripStatusLabelPage"
        Me.ToolStripStatusLabelPage.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabelxy
        '
        Me.ToolStripStatusLabelxy.Name = "ToolStripStatusLabelxy"
        Me.ToolStripStatusLabelxy.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabelError
        '
        Me.ToolStripStatusLabelError.Name = "ToolStripStatusLabelError"
        Me.ToolStripStatusLabelError.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabelName
        '
        Me.ToolStripStatusLabelName.Name = "ToolStripStatusLabelName"
        Me.ToolStripStatusLabelName.Size = New System.Drawing.Size(0, 17)
        '
        'ContextMenuStripHelp
        '
        Me.ContextMenuStripHelp.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStripHelp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem, Me.ToolStripMenuItemFaq, Me.UpgradeInformationToolStripMenuItem, Me.ToolStripSeparator3, Me.DaldanorIncWebSiteToolStripMenuItem, Me.ToolStripSeparator1, Me.RegistrationToolStripMenuItem, Me.ToolStripSeparator2, Me.AboutToolStripMenuItem})
        Me.ContextMenuStripHelp.Name = "ContextMenuStripHelp"
        Me.ContextMenuStripHelp.Size = New System.Drawing.Size(307, 178)
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(306, 26)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'ToolStripMenuItemFaq
        '
        Me.ToolStripMenuItemFaq.Name = "ToolStripMenuItemFaq"
        Me.ToolStripMenuItemFaq.Size = New System.Drawing.Size(306, 26)
        Me.ToolStripMenuItemFaq.Text = "Frequently-asked-questions FAQ"
        '
        'UpgradeInformationToolStripMenuItem
        '
        Me.UpgradeInformationToolStripMenuItem.Name = "UpgradeInformationToolStripMenuItem"
        Me.UpgradeInformationToolStripMenuItem.Size = New System.Drawing.Size(306, 26)
        Me.UpgradeInformationToolStripMenuItem.Text = "Upgrade information"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(303, 6)
        '
        'DaldanorIncWebSiteToolStripMenuItem
        '
        Me.DaldanorIncWebSiteToolStripMenuItem.Name = "DaldanorIncWebSiteToolStripMenuItem"
        Me.DaldanorIncWebSiteToolStripMenuItem.Size = New System.Drawing.Size(306, 26)
        Me.DaldanorIncWebSiteToolStripMenuItem.Text = "Daldanor Inc web site"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(303, 6)
        '
        'RegistrationToolStripMenuItem
        '
        Me.RegistrationToolStripMenuItem.Name = "RegistrationToolStripMenuItem"
        Me.RegistrationToolStripMenuItem.Size = New System.Drawing.Size(306, 26)
        Me.RegistrationToolStripMenuItem.Text = "Registration"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(303, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(306, 26)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ContextMenuStripPixels
        '
        Me.ContextMenuStripPixels.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetColorOfSinglePixelToolStripMenuItem, Me.GetColorOfClusterOfPixelsToolStripMenuItem, Me.ToolStripSeparator4, Me.CancelToolStripMenuItem})
        Me.ContextMenuStripPixels.Name = "ContextMenuStripPixels"
        Me.ContextMenuStripPixels.Size = New System.Drawing.Size(329, 88)
        '
        'GetColorOfSinglePixelToolStripMenuItem
        '
        Me.GetColorOfSinglePixelToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetColorOfSinglePixelToolStripMenuItem.Name = "GetColorOfSinglePixelToolStripMenuItem"
        Me.GetColorOfSinglePixelToolStripMenuItem.Size = New System.Drawing.Size(328, 26)
        Me.GetColorOfSinglePixelToolStripMenuItem.Text = "Get color of single pixel"
        '
        'GetColorOfClusterOfPixelsToolStripMenuItem
        '
        Me.GetColorOfClusterOfPixelsToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetColorOfClusterOfPixelsToolStripMenuItem.Name = "GetColorOfClusterOfPixelsToolStripMenuItem"
        Me.GetColorOfClusterOfPixelsToolStripMenuItem.Size = New System.Drawing.Size(328, 26)
        Me.GetColorOfClusterOfPixelsToolStripMenuItem.Text = "Get average color of cluster of pixels"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(325, 6)
        '
        'CancelToolStripMenuItem
        '
        Me.CancelToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelToolStripMenuItem.Name = "CancelToolStripMenuItem"
        Me.CancelToolStripMenuItem.Size = New System.Drawing.Size(328, 26)
        Me.CancelToolStripMenuItem.Text = "Cancel"
        '
        'ContextMenuStripTransparency
        '
        Me.ContextMenuStripTransparency.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Opacity50ToolStripMenuItem, Me.Transparency100ToolStripMenuItem})
        Me.ContextMenuStripTransparency.Name = "ContextMenuStripTransparency"
        Me.ContextMenuStripTransparency.Size = New System.Drawing.Size(269, 48)
        '
        'Opacity50ToolStripMenuItem
        '
        Me.Opacity50ToolStripMenuItem.Name = "Opacity50ToolStripMenuItem"
        Me.Opacity50ToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.Opacity50ToolStripMenuItem.Text = "Select opacity of full image"
        '
        'Transparency100ToolStripMenuItem
        '
        Me.Transparency100ToolStripMenuItem.Name = "Transparency100ToolStripMenuItem"
        Me.Transparency100ToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.Transparency100ToolStripMenuItem.Text = "Make selected color fully transparent"
        '
        'ContextMenuStripDarken
        '
        Me.ContextMenuStripDarken.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DarkenToolStripMenuItem, Me.BrightenToolStripMenuItem, Me.ContrastToolStripMenuItem, Me.SharpenToolStripMenuItem, Me.BlurToolStripMenuItem})
        Me.ContextMenuStripDarken.Name = "ContextMenuStripDarken"
        Me.ContextMenuStripDarken.Size = New System.Drawing.Size(120, 114)
        '
        'DarkenToolStripMenuItem
        '
        Me.DarkenToolStripMenuItem.Name = "DarkenToolStripMenuItem"
        Me.DarkenToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.DarkenToolStripMenuItem.Text = "Darken"
        '
        'BrightenToolStripMenuItem
        '
        Me.BrightenToolStripMenuItem.Name = "BrightenToolStripMenuItem"
        Me.BrightenToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.BrightenToolStripMenuItem.Text = "Brighten"
        '
        'ContrastToolStripMenuItem
        '
        Me.ContrastToolStripMenuItem.Name = "ContrastToolStripMenuItem"
        Me.ContrastToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.ContrastToolStripMenuItem.Text = "Contrast"
        '
        'SharpenToolStripMenuItem
        '
        Me.SharpenToolStripMenuItem.Name = "SharpenToolStripMenuItem"
        Me.SharpenToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.SharpenToolStripMenuItem.Text = "Sharpen"
        '
        'BlurToolStripMenuItem
        '
        Me.BlurToolStripMenuItem.Name = "BlurToolStripMenuItem"
        Me.BlurToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.BlurToolStripMenuItem.Text = "Blur"
        '
        'ContextMenuStripFile
        '
        Me.ContextMenuStripFile.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStripFile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.RecentFilesToolStripMenuItem, Me.NextFileToolStripMenuItem, Me.PriorFileToolStripMenuItem, Me.ToolStripSeparator5, Me.SaveToolStripMenuItem, Me.ToolStripSeparator6, Me.PrintToolStripMenuItem, Me.ToolStripSeparator7, Me.RestoreEditsToolStripMenuItem, Me.CopyFileNameToClipboardToolStripMenuItem, Me.OpenBlankSheetToolStripMenuItem, Me.ImageDriverToolStripMenuItem, Me.ToolStripSeparator8, Me.CloseToolStripMenuItem})
        Me.ContextMenuStripFile.Name = "ContextMenuStripFile"
        Me.ContextMenuStripFile.Size = New System.Drawing.Size(275, 314)
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(274, 26)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'RecentFilesToolStripMenuItem
        '
        Me.RecentFilesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Recent1, Me.Recent2, Me.Recent3, Me.Recent4, Me.Recent5, Me.Recent6})
        Me.RecentFilesToolStripMenuItem.Name = "RecentFilesToolStripMenuItem"
        Me.RecentFilesToolStripMenuItem.Size = New System.Drawing.Size(274, 26)
        Me.RecentFilesToolStripMenuItem.Text = "Recent files"
        '
        'Recent1
        '
        Me.Recent1.Name = "Recent1"
        Me.Recent1.Size = New System.Drawing.Size(136, 26)
        Me.Recent1.Text = "Recent1"
        '
        'Recent2
        '
        Me.Recent2.Name = "Recent2"
        Me.Recent2.Size = New System.Drawing.Size(136, 26)
        Me.Recent2.Text = "Recent2"
        '
        'Recent3
        '
        Me.Recent3.Name = "Recent3"
        Me.Recent3.Size = New System.Drawing.Size(136, 26)
        Me.Recent3.Text = "Recent3"
        '
        'Recent4
        '
        Me.Recent4.Name = "Recent4"
        Me.Recent4.Size = New System.Drawing.Size(136, 26)
        Me.Recent4.Text = "Recent4"
        '
        'Recent5
        '
        Me.Recent5.Name = "Recent5"
        Me.Recent5.Size = New System.Drawing.Size(136, 26)
        Me.Recent5.Text = "Recent5"
        '
        'Recent6
        '
        Me.Recent6.Name = "Recent6"
        Me.Recent6.Size = New System.Drawing.Size(136, 26)
        Me.Recent6.Text = "Recent6"
        '
        'NextFileToolStripMenuItem
        '
        Me.NextFileToolStripMenuItem.Name = "NextFileToolStripMenuItem"
        Me.NextFileToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.NextFileToolStripMenuItem.Size = New System.Drawing.Size(274, 26)
        Me.NextFileToolStripMenuItem.Text = "Next file"
        '
        'PriorFileToolStripMenuItem
        '
        Me.PriorFileToolStripMenuItem.Name = "PriorFileToolStripMenuItem"
        Me.PriorFileToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.PriorFileToolStripMenuItem.Size = New System.Drawing.Size(274, 26)
        Me.PriorFileToolStripMenuItem.Text = "Prior file"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(271, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(274, 26)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(271, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(274, 26)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(271, 6)
        '
        'RestoreEditsToolStripMenuItem
        '
        Me.RestoreEditsToolStripMenuItem.Name = "RestoreEditsToolStripMenuItem"
        Me.RestoreEditsToolStripMenuItem.Size = New System.Drawing.Size(274, 26)
        Me.RestoreEditsToolStripMenuItem.Text = "Restore"
        '
        'CopyFileNameToClipboardToolStripMenuItem
        '
        Me.CopyFileNameToClipboardToolStripMenuItem.Name = "CopyFileNameToClipboardToolStripMenuItem"
        Me.CopyFileNameToClipboardToolStripMenuItem.Size = New System.Drawing.Size(274, 26)
        Me.CopyFileNameToClipboardToolStripMenuItem.Text = "Copy file name to Clipboard"
        '
        'OpenBlankSheetToolStripMenuItem
        '
        Me.OpenBlankSheetToolStripMenuItem.Name = "OpenBlankSheetToolStripMenuItem"
        Me.OpenBlankSheetToolStripMenuItem.Size = New System.Drawing.Size(274, 26)
        Me.OpenBlankSheetToolStripMenuItem.Text = "Open blank sheet"
        '
        'ImageDriverToolStripMenuItem
        '
        Me.ImageDriverToolStripMenuItem.Name = "ImageDriverToolStripMenuItem"
        Me.ImageDriverToolStripMenuItem.Size = New System.Drawing.Size(274, 26)
        Me.ImageDriverToolStripMenuItem.Text = "[Image driver]"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(271, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(274, 26)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'ContextMenuStripCopy
        '
        Me.ContextMenuStripCopy.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStripCopy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator9, Me.CopyPasteAdvancedToolStripMenuItem})
        Me.ContextMenuStripCopy.Name = "ContextMenuStripCopy"
        Me.ContextMenuStripCopy.Size = New System.Drawing.Size(231, 88)
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(230, 26)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Enabled = False
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(230, 26)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(227, 6)
        '
        'CopyPasteAdvancedToolStripMenuItem
        '
        Me.CopyPasteAdvancedToolStripMenuItem.Name = "CopyPasteAdvancedToolStripMenuItem"
        Me.CopyPasteAdvancedToolStripMenuItem.Size = New System.Drawing.Size(230, 26)
        Me.CopyPasteAdvancedToolStripMenuItem.Text = "Copy/Paste Advanced"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(1098, 729)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PictureBoxThumbnail)
        Me.Controls.Add(Me.PanelThumbnails)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Page5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Page4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Page3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Page2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Page1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxThumbnail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelMenu.ResumeLayout(False)
        Me.PanelMenu.PerformLayout()
        Me.PanelThumbnails.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextMenuStripHelp.ResumeLayout(False)
        Me.ContextMenuStripPixels.ResumeLayout(False)
        Me.ContextMenuStripTransparency.ResumeLayout(False)
        Me.ContextMenuStripDarken.ResumeLayout(False)
        Me.ContextMenuStripFile.ResumeLayout(False)
        Me.ContextMenuStripCopy.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
