Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnPause = New System.Windows.Forms.Button()
        Me.btnSE = New System.Windows.Forms.Button()
        Me.txtApp = New System.Windows.Forms.TextBox()
        Me.cmApp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnBrowseApp = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtTarget = New System.Windows.Forms.TextBox()
        Me.cmTarget = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSaveTargetDir = New System.Windows.Forms.Button()
        Me.rIncludeSubDir = New System.Windows.Forms.CheckBox()
        Me.cbOutputFormat = New System.Windows.Forms.ComboBox()
        Me.lblOutputFormat = New System.Windows.Forms.Label()
        Me.txtStartAt = New System.Windows.Forms.TextBox()
        Me.lblStartAt = New System.Windows.Forms.Label()
        Me.cbShowDigit = New System.Windows.Forms.CheckBox()
        Me.txtBatchName = New System.Windows.Forms.TextBox()
        Me.lblWatherMarkSuffix = New System.Windows.Forms.Label()
        Me.cbOverwrite = New System.Windows.Forms.CheckBox()
        Me.lblDefaultBatchSuffix = New System.Windows.Forms.Label()
        Me.lblTargetBatchSuffix = New System.Windows.Forms.Label()
        Me.cbOutputFolder = New System.Windows.Forms.CheckBox()
        Me.cbSuffisFiname = New System.Windows.Forms.CheckBox()
        Me.cbQuality = New System.Windows.Forms.ComboBox()
        Me.lblCustomSize = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.fileEditDropalldown = New System.Windows.Forms.ToolStripMenuItem()
        Me.settingDropdown = New System.Windows.Forms.ToolStripMenuItem()
        Me.helpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SignInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.infosavedisplay = New System.Windows.Forms.Button()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.lblProgressInfo = New System.Windows.Forms.Label()
        Me.cbTrgetOutputPath = New System.Windows.Forms.TextBox()
        Me.txtExtIfEmpty = New System.Windows.Forms.TextBox()
        Me.cbResolution = New System.Windows.Forms.ComboBox()
        Me.FileSystemWatcher1 = New System.IO.FileSystemWatcher()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.cmTray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CymeVelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.readmePDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.reportBugToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.contactAuthorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.howToControlModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DonateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.exitTrayDropdown = New System.Windows.Forms.ToolStripMenuItem()
        Me.trayLanStr = New System.Windows.Forms.ToolStripMenuItem()
        Me.cbFilter = New System.Windows.Forms.ComboBox()
        Me.iconlist = New System.Windows.Forms.ImageList(Me.components)
        Me.lblHowTo = New System.Windows.Forms.Label()
        Me.lblReadme = New System.Windows.Forms.Label()
        Me.lblPreviewCurResolution = New System.Windows.Forms.Label()
        Me.lblPreviewCurHD = New System.Windows.Forms.Label()
        Me.tcOptions = New System.Windows.Forms.TabControl()
        Me.basicOption = New System.Windows.Forms.TabPage()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.picBatch = New System.Windows.Forms.PictureBox()
        Me.labelquickscan = New System.Windows.Forms.Label()
        Me.advanceOption = New System.Windows.Forms.TabPage()
        Me.pan1 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.label13 = New System.Windows.Forms.Label()
        Me.checkbx1 = New System.Windows.Forms.CheckBox()
        Me.label10 = New System.Windows.Forms.Label()
        Me.labelcropcenter = New System.Windows.Forms.TextBox()
        Me.checkbx4 = New System.Windows.Forms.CheckBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.additionalOption = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.lblDetail = New System.Windows.Forms.Label()
        Me.btnDetail = New System.Windows.Forms.Button()
        Me.lblInputSourceInfo = New System.Windows.Forms.Label()
        Me.cbInputFileFolder = New System.Windows.Forms.ComboBox()
        Me.lblwhatExtension = New System.Windows.Forms.Label()
        Me.AutoCrop_Label30 = New System.Windows.Forms.Label()
        Me.btndynamiggerinput = New System.Windows.Forms.Button()
        Me.lblwhatresolution = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnconfig1 = New System.Windows.Forms.Button()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.cmApp.SuspendLayout()
        Me.cmTarget.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmTray.SuspendLayout()
        Me.tcOptions.SuspendLayout()
        Me.basicOption.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBatch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.advanceOption.SuspendLayout()
        Me.pan1.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.additionalOption.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnPause
        '
        Me.btnPause.Enabled = False
        Me.btnPause.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPause.Image = CType(resources.GetObject("btnPause.Image"), System.Drawing.Image)
        Me.btnPause.Location = New System.Drawing.Point(17, 455)
        Me.btnPause.Name = "btnPause"
        Me.btnPause.Size = New System.Drawing.Size(443, 42)
        Me.btnPause.TabIndex = 49
        Me.btnPause.Text = "Lorem ipsum dolor sit amet, sicut dicat ea nec Apportere "
        Me.btnPause.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPause.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPause.UseVisualStyleBackColor = True
        '
        'btnSE
        '
        Me.btnSE.AutoSize = True
        Me.btnSE.Image = CType(resources.GetObject("btnSE.Image"), System.Drawing.Image)
        Me.btnSE.Location = New System.Drawing.Point(419, 91)
        Me.btnSE.Name = "btnSE"
        Me.btnSE.Size = New System.Drawing.Size(45, 30)
        Me.btnSE.TabIndex = 59
        Me.btnSE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSE.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSE.UseVisualStyleBackColor = True
        '
        'txtApp
        '
        Me.txtApp.ContextMenuStrip = Me.cmApp
        Me.txtApp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApp.Location = New System.Drawing.Point(17, 95)
        Me.txtApp.Name = "txtApp"
        Me.txtApp.Size = New System.Drawing.Size(396, 21)
        Me.txtApp.TabIndex = 58
        '
        'cmApp
        '
        Me.cmApp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnBrowseApp})
        Me.cmApp.Name = "ContextMenuStrip1"
        Me.cmApp.Size = New System.Drawing.Size(168, 26)
        '
        'mnBrowseApp
        '
        Me.mnBrowseApp.Image = CType(resources.GetObject("mnBrowseApp.Image"), System.Drawing.Image)
        Me.mnBrowseApp.Name = "mnBrowseApp"
        Me.mnBrowseApp.Size = New System.Drawing.Size(167, 22)
        Me.mnBrowseApp.Text = "Browse..."
        '
        'txtTarget
        '
        Me.txtTarget.ContextMenuStrip = Me.cmTarget
        Me.txtTarget.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTarget.Location = New System.Drawing.Point(16, 49)
        Me.txtTarget.Name = "txtTarget"
        Me.txtTarget.Size = New System.Drawing.Size(397, 21)
        Me.txtTarget.TabIndex = 55
        '
        'cmTarget
        '
        Me.cmTarget.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenInToolStripMenuItem})
        Me.cmTarget.Name = "ContextMenuStrip1"
        Me.cmTarget.Size = New System.Drawing.Size(168, 26)
        '
        'OpenInToolStripMenuItem
        '
        Me.OpenInToolStripMenuItem.Image = CType(resources.GetObject("OpenInToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenInToolStripMenuItem.Name = "OpenInToolStripMenuItem"
        Me.OpenInToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.OpenInToolStripMenuItem.Text = "Browse..."
        '
        'btnSaveTargetDir
        '
        Me.btnSaveTargetDir.AutoSize = True
        Me.btnSaveTargetDir.Image = CType(resources.GetObject("btnSaveTargetDir.Image"), System.Drawing.Image)
        Me.btnSaveTargetDir.Location = New System.Drawing.Point(419, 44)
        Me.btnSaveTargetDir.Name = "btnSaveTargetDir"
        Me.btnSaveTargetDir.Size = New System.Drawing.Size(45, 30)
        Me.btnSaveTargetDir.TabIndex = 56
        Me.btnSaveTargetDir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSaveTargetDir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSaveTargetDir.UseVisualStyleBackColor = True
        '
        'rIncludeSubDir
        '
        Me.rIncludeSubDir.AutoSize = True
        Me.rIncludeSubDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rIncludeSubDir.Location = New System.Drawing.Point(22, 210)
        Me.rIncludeSubDir.Name = "rIncludeSubDir"
        Me.rIncludeSubDir.Size = New System.Drawing.Size(233, 19)
        Me.rIncludeSubDir.TabIndex = 43
        Me.rIncludeSubDir.Text = "Include sub-directories in the file search"
        Me.rIncludeSubDir.UseVisualStyleBackColor = True
        '
        'cbOutputFormat
        '
        Me.cbOutputFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOutputFormat.FormattingEnabled = True
        Me.cbOutputFormat.Items.AddRange(New Object() {"BMP", "PNG", "TIF", "JPG", "GIF"})
        Me.cbOutputFormat.Location = New System.Drawing.Point(42, 230)
        Me.cbOutputFormat.Name = "cbOutputFormat"
        Me.cbOutputFormat.Size = New System.Drawing.Size(51, 23)
        Me.cbOutputFormat.TabIndex = 42
        '
        'lblOutputFormat
        '
        Me.lblOutputFormat.AutoSize = True
        Me.lblOutputFormat.Location = New System.Drawing.Point(196, 136)
        Me.lblOutputFormat.Name = "lblOutputFormat"
        Me.lblOutputFormat.Size = New System.Drawing.Size(20, 15)
        Me.lblOutputFormat.TabIndex = 41
        Me.lblOutputFormat.Text = "px"
        '
        'txtStartAt
        '
        Me.txtStartAt.Location = New System.Drawing.Point(161, 132)
        Me.txtStartAt.Name = "txtStartAt"
        Me.txtStartAt.Size = New System.Drawing.Size(35, 21)
        Me.txtStartAt.TabIndex = 39
        Me.txtStartAt.Text = "1"
        '
        'lblStartAt
        '
        Me.lblStartAt.AutoSize = True
        Me.lblStartAt.Location = New System.Drawing.Point(100, 136)
        Me.lblStartAt.Name = "lblStartAt"
        Me.lblStartAt.Size = New System.Drawing.Size(20, 15)
        Me.lblStartAt.TabIndex = 38
        Me.lblStartAt.Text = "px"
        '
        'cbShowDigit
        '
        Me.cbShowDigit.AutoSize = True
        Me.cbShowDigit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbShowDigit.Location = New System.Drawing.Point(22, 113)
        Me.cbShowDigit.Name = "cbShowDigit"
        Me.cbShowDigit.Size = New System.Drawing.Size(207, 19)
        Me.cbShowDigit.TabIndex = 36
        Me.cbShowDigit.Text = "Include numeric digit in full target path"
        Me.cbShowDigit.UseVisualStyleBackColor = True
        '
        'txtBatchName
        '
        Me.txtBatchName.Location = New System.Drawing.Point(65, 132)
        Me.txtBatchName.Name = "txtBatchName"
        Me.txtBatchName.Size = New System.Drawing.Size(35, 21)
        Me.txtBatchName.TabIndex = 35
        Me.txtBatchName.Text = "1"
        '
        'lblWatherMarkSuffix
        '
        Me.lblWatherMarkSuffix.AutoSize = True
        Me.lblWatherMarkSuffix.Location = New System.Drawing.Point(39, 94)
        Me.lblWatherMarkSuffix.Name = "lblWatherMarkSuffix"
        Me.lblWatherMarkSuffix.Size = New System.Drawing.Size(176, 15)
        Me.lblWatherMarkSuffix.TabIndex = 32
        Me.lblWatherMarkSuffix.Text = "Enter the file name as suffix..."
        '
        'cbOverwrite
        '
        Me.cbOverwrite.AutoSize = True
        Me.cbOverwrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbOverwrite.Location = New System.Drawing.Point(22, 78)
        Me.cbOverwrite.Name = "cbOverwrite"
        Me.cbOverwrite.Size = New System.Drawing.Size(183, 19)
        Me.cbOverwrite.TabIndex = 31
        Me.cbOverwrite.Text = "Overwrite the source file with suffix"
        Me.cbOverwrite.UseVisualStyleBackColor = True
        '
        'lblDefaultBatchSuffix
        '
        Me.lblDefaultBatchSuffix.AutoSize = True
        Me.lblDefaultBatchSuffix.Location = New System.Drawing.Point(38, 60)
        Me.lblDefaultBatchSuffix.Name = "lblDefaultBatchSuffix"
        Me.lblDefaultBatchSuffix.Size = New System.Drawing.Size(251, 15)
        Me.lblDefaultBatchSuffix.TabIndex = 17
        Me.lblDefaultBatchSuffix.Text = "Output file will overwrite the original file/s"
        '
        'lblTargetBatchSuffix
        '
        Me.lblTargetBatchSuffix.AutoSize = True
        Me.lblTargetBatchSuffix.Location = New System.Drawing.Point(38, 25)
        Me.lblTargetBatchSuffix.Name = "lblTargetBatchSuffix"
        Me.lblTargetBatchSuffix.Size = New System.Drawing.Size(165, 15)
        Me.lblTargetBatchSuffix.TabIndex = 16
        Me.lblTargetBatchSuffix.Text = "Browse for the output folder..."
        '
        'cbOutputFolder
        '
        Me.cbOutputFolder.AutoSize = True
        Me.cbOutputFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbOutputFolder.Location = New System.Drawing.Point(22, 9)
        Me.cbOutputFolder.Name = "cbOutputFolder"
        Me.cbOutputFolder.Size = New System.Drawing.Size(162, 19)
        Me.cbOutputFolder.TabIndex = 14
        Me.cbOutputFolder.Text = "Process to another folder"
        Me.cbOutputFolder.UseVisualStyleBackColor = True
        '
        'cbSuffisFiname
        '
        Me.cbSuffisFiname.AutoSize = True
        Me.cbSuffisFiname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSuffisFiname.Location = New System.Drawing.Point(22, 44)
        Me.cbSuffisFiname.Name = "cbSuffisFiname"
        Me.cbSuffisFiname.Size = New System.Drawing.Size(156, 19)
        Me.cbSuffisFiname.TabIndex = 15
        Me.cbSuffisFiname.Text = "Add suffix to file name"
        Me.cbSuffisFiname.UseVisualStyleBackColor = True
        '
        'cbQuality
        '
        Me.cbQuality.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQuality.FormattingEnabled = True
        Me.cbQuality.Items.AddRange(New Object() {"Item1", "Item2", "Item3", "Item4", "Item5", "Item6", "Item7", "Item8", "Item9", "Item10", "Item11", "Item12", "Item13", "Item14", "Item15", "Item16", "Item17", "Item18", "Item19", "Item20", "Item21", "Item22", "Item23", "Item24", "Item25", "Item26", "Item27", "Item28", "Item29", "Item30", "Item31", "Item32", "Item33", "Item34", "Item35", "Item36", "Item37", "Item38", "Item39", "Item40", "Item41", "Item42", "Item43", "Item44", "Item45", "Item46", "Item47", "Item48", "Item49", "Item50", "Item51", "Item52", "Item53", "Item54", "Item55", "Item56", "Item57", "Item58", "Item59", "Item60", "Item61", "Item62", "Item63", "Item64", "Item65", "Item66", "Item67", "Item68", "Item69", "Item70", "Item71", "Item72", "Item73", "Item74", "Item75", "Item76", "Item77", "Item78", "Item79", "Item80", "Item81", "Item82", "Item83", "Item84", "Item85", "Item86", "Item87", "Item88", "Item89", "Item90", "Item91", "Item92", "Item93", "Item94", "Item95", "Item96", "Item97", "Item98", "Item99", "Item100"})
        Me.cbQuality.Location = New System.Drawing.Point(20, 172)
        Me.cbQuality.MaxDropDownItems = 10
        Me.cbQuality.Name = "cbQuality"
        Me.cbQuality.Size = New System.Drawing.Size(45, 23)
        Me.cbQuality.TabIndex = 30
        Me.cbQuality.Text = "Item50"
        '
        'lblCustomSize
        '
        Me.lblCustomSize.AutoSize = True
        Me.lblCustomSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomSize.Location = New System.Drawing.Point(17, 87)
        Me.lblCustomSize.Name = "lblCustomSize"
        Me.lblCustomSize.Size = New System.Drawing.Size(114, 15)
        Me.lblCustomSize.TabIndex = 28
        Me.lblCustomSize.Text = "Lorem ipsum :"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.fileEditDropalldown, Me.settingDropdown, Me.helpToolStripMenuItem, Me.SignInToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MenuStrip1.Size = New System.Drawing.Size(478, 24)
        Me.MenuStrip1.TabIndex = 63
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'fileEditDropalldown
        '
        Me.fileEditDropalldown.Enabled = False
        Me.fileEditDropalldown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fileEditDropalldown.Image = CType(resources.GetObject("fileEditDropalldown.Image"), System.Drawing.Image)
        Me.fileEditDropalldown.Name = "fileEditDropalldown"
        Me.fileEditDropalldown.Size = New System.Drawing.Size(157, 20)
        Me.fileEditDropalldown.Text = "Drop image or shortcut..."
        '
        'settingDropdown
        '
        Me.settingDropdown.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.settingDropdown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.settingDropdown.Image = CType(resources.GetObject("settingDropdown.Image"), System.Drawing.Image)
        Me.settingDropdown.Name = "settingDropdown"
        Me.settingDropdown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.settingDropdown.Size = New System.Drawing.Size(61, 20)
        Me.settingDropdown.Text = "Setting"
        '
        'helpToolStripMenuItem
        '
        Me.helpToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.helpToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.helpToolStripMenuItem.Image = CType(resources.GetObject("helpToolStripMenuItem.Image"), System.Drawing.Image)
        Me.helpToolStripMenuItem.Name = "helpToolStripMenuItem"
        Me.helpToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.helpToolStripMenuItem.Text = "Support"
        '
        'SignInToolStripMenuItem
        '
        Me.SignInToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SignInToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SignInToolStripMenuItem.Image = CType(resources.GetObject("SignInToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SignInToolStripMenuItem.Name = "SignInToolStripMenuItem"
        Me.SignInToolStripMenuItem.Size = New System.Drawing.Size(89, 20)
        Me.SignInToolStripMenuItem.Text = "Sign In &&&&&"
        '
        'infosavedisplay
        '
        Me.infosavedisplay.AutoSize = True
        Me.infosavedisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.infosavedisplay.Image = CType(resources.GetObject("infosavedisplay.Image"), System.Drawing.Image)
        Me.infosavedisplay.Location = New System.Drawing.Point(20, 217)
        Me.infosavedisplay.Name = "infosavedisplay"
        Me.infosavedisplay.Size = New System.Drawing.Size(120, 38)
        Me.infosavedisplay.TabIndex = 43
        Me.infosavedisplay.Text = "&&&&Donate &"
        Me.infosavedisplay.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.infosavedisplay.UseVisualStyleBackColor = True
        '
        'lblFileName
        '
        Me.lblFileName.AutoSize = True
        Me.lblFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.Location = New System.Drawing.Point(17, 154)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(116, 15)
        Me.lblFileName.TabIndex = 39
        Me.lblFileName.Text = "Output file format :"
        '
        'lblProgressInfo
        '
        Me.lblProgressInfo.AutoSize = True
        Me.lblProgressInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgressInfo.Location = New System.Drawing.Point(67, 176)
        Me.lblProgressInfo.Name = "lblProgressInfo"
        Me.lblProgressInfo.Size = New System.Drawing.Size(16, 13)
        Me.lblProgressInfo.TabIndex = 38
        Me.lblProgressInfo.Text = "JQ"
        '
        'cbTrgetOutputPath
        '
        Me.cbTrgetOutputPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTrgetOutputPath.Location = New System.Drawing.Point(148, 111)
        Me.cbTrgetOutputPath.Name = "cbTrgetOutputPath"
        Me.cbTrgetOutputPath.Size = New System.Drawing.Size(40, 21)
        Me.cbTrgetOutputPath.TabIndex = 33
        '
        'txtExtIfEmpty
        '
        Me.txtExtIfEmpty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExtIfEmpty.Location = New System.Drawing.Point(46, 111)
        Me.txtExtIfEmpty.Name = "txtExtIfEmpty"
        Me.txtExtIfEmpty.Size = New System.Drawing.Size(40, 21)
        Me.txtExtIfEmpty.TabIndex = 32
        '
        'cbResolution
        '
        Me.cbResolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbResolution.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbResolution.FormattingEnabled = True
        Me.cbResolution.ItemHeight = 16
        Me.cbResolution.Location = New System.Drawing.Point(20, 41)
        Me.cbResolution.MaxDropDownItems = 13
        Me.cbResolution.Name = "cbResolution"
        Me.cbResolution.Size = New System.Drawing.Size(91, 24)
        Me.cbResolution.TabIndex = 31
        '
        'FileSystemWatcher1
        '
        Me.FileSystemWatcher1.EnableRaisingEvents = True
        Me.FileSystemWatcher1.IncludeSubdirectories = True
        Me.FileSystemWatcher1.NotifyFilter = CType((System.IO.NotifyFilters.FileName Or System.IO.NotifyFilters.DirectoryName), System.IO.NotifyFilters)
        Me.FileSystemWatcher1.SynchronizingObject = Me
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon1.BalloonTipText = "Click here to resume to the application..."
        Me.NotifyIcon1.ContextMenuStrip = Me.cmTray
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "CymeVel"
        Me.NotifyIcon1.Visible = True
        '
        'cmTray
        '
        Me.cmTray.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmTray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CymeVelToolStripMenuItem, Me.ToolStripSeparator1, Me.readmePDFToolStripMenuItem, Me.reportBugToolStripMenuItem, Me.contactAuthorToolStripMenuItem, Me.howToControlModeToolStripMenuItem, Me.DonateToolStripMenuItem, Me.exitTrayDropdown, Me.trayLanStr})
        Me.cmTray.Name = "cmTray"
        Me.cmTray.Size = New System.Drawing.Size(186, 186)
        '
        'CymeVelToolStripMenuItem
        '
        Me.CymeVelToolStripMenuItem.BackColor = System.Drawing.Color.Black
        Me.CymeVelToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CymeVelToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.CymeVelToolStripMenuItem.Name = "CymeVelToolStripMenuItem"
        Me.CymeVelToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.CymeVelToolStripMenuItem.Text = "CymeVel"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(182, 6)
        '
        'readmePDFToolStripMenuItem
        '
        Me.readmePDFToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.readmePDFToolStripMenuItem.Name = "readmePDFToolStripMenuItem"
        Me.readmePDFToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.readmePDFToolStripMenuItem.Text = "Drop image or shortcut..."
        Me.readmePDFToolStripMenuItem.Visible = False
        '
        'reportBugToolStripMenuItem
        '
        Me.reportBugToolStripMenuItem.Name = "reportBugToolStripMenuItem"
        Me.reportBugToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.reportBugToolStripMenuItem.Text = "Report a Bug..."
        Me.reportBugToolStripMenuItem.Visible = False
        '
        'contactAuthorToolStripMenuItem
        '
        Me.contactAuthorToolStripMenuItem.Name = "contactAuthorToolStripMenuItem"
        Me.contactAuthorToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.contactAuthorToolStripMenuItem.Text = "Contact Author..."
        '
        'howToControlModeToolStripMenuItem
        '
        Me.howToControlModeToolStripMenuItem.Name = "howToControlModeToolStripMenuItem"
        Me.howToControlModeToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.howToControlModeToolStripMenuItem.Text = "How To &&Con&&trol Mode... "
        '
        'DonateToolStripMenuItem
        '
        Me.DonateToolStripMenuItem.Name = "DonateToolStripMenuItem"
        Me.DonateToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.DonateToolStripMenuItem.Text = "&&&&Donate &"
        Me.DonateToolStripMenuItem.Visible = False
        '
        'exitTrayDropdown
        '
        Me.exitTrayDropdown.Name = "exitTrayDropdown"
        Me.exitTrayDropdown.Size = New System.Drawing.Size(185, 22)
        Me.exitTrayDropdown.Text = "&&Exit"
        Me.exitTrayDropdown.Visible = False
        '
        'trayLanStr
        '
        Me.trayLanStr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trayLanStr.Name = "trayLanStr"
        Me.trayLanStr.Size = New System.Drawing.Size(185, 22)
        Me.trayLanStr.Text = "Setting"
        '
        'cbFilter
        '
        Me.cbFilter.FormattingEnabled = True
        Me.cbFilter.Location = New System.Drawing.Point(18, 32)
        Me.cbFilter.Name = "cbFilter"
        Me.cbFilter.Size = New System.Drawing.Size(168, 23)
        Me.cbFilter.TabIndex = 68
        '
        'iconlist
        '
        Me.iconlist.ImageStream = CType(resources.GetObject("iconlist.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iconlist.TransparentColor = System.Drawing.Color.Transparent
        Me.iconlist.Images.SetKeyName(0, "JPG")
        Me.iconlist.Images.SetKeyName(1, "application")
        Me.iconlist.Images.SetKeyName(2, "advanceEditInPM")
        Me.iconlist.Images.SetKeyName(3, "batchEdit")
        Me.iconlist.Images.SetKeyName(4, "okImage")
        Me.iconlist.Images.SetKeyName(5, "workingImage")
        Me.iconlist.Images.SetKeyName(6, "CymeVel")
        Me.iconlist.Images.SetKeyName(7, "program")
        Me.iconlist.Images.SetKeyName(8, "savingToCloud")
        Me.iconlist.Images.SetKeyName(9, "warning")
        Me.iconlist.Images.SetKeyName(10, "sample.square4")
        Me.iconlist.Images.SetKeyName(11, "sample.square24")
        Me.iconlist.Images.SetKeyName(12, "portrait")
        Me.iconlist.Images.SetKeyName(13, "JQ")
        '
        'lblHowTo
        '
        Me.lblHowTo.AutoSize = True
        Me.lblHowTo.BackColor = System.Drawing.Color.Transparent
        Me.lblHowTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHowTo.Location = New System.Drawing.Point(12, 78)
        Me.lblHowTo.Name = "lblHowTo"
        Me.lblHowTo.Size = New System.Drawing.Size(84, 15)
        Me.lblHowTo.TabIndex = 60
        Me.lblHowTo.Text = "How to filter?"
        '
        'lblReadme
        '
        Me.lblReadme.AutoSize = True
        Me.lblReadme.BackColor = System.Drawing.Color.Transparent
        Me.lblReadme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReadme.Location = New System.Drawing.Point(13, 32)
        Me.lblReadme.Name = "lblReadme"
        Me.lblReadme.Size = New System.Drawing.Size(75, 15)
        Me.lblReadme.TabIndex = 57
        Me.lblReadme.Text = "PREVIEW"
        '
        'lblPreviewCurResolution
        '
        Me.lblPreviewCurResolution.AutoSize = True
        Me.lblPreviewCurResolution.Location = New System.Drawing.Point(87, 115)
        Me.lblPreviewCurResolution.Name = "lblPreviewCurResolution"
        Me.lblPreviewCurResolution.Size = New System.Drawing.Size(20, 15)
        Me.lblPreviewCurResolution.TabIndex = 67
        Me.lblPreviewCurResolution.Text = "px"
        '
        'lblPreviewCurHD
        '
        Me.lblPreviewCurHD.AutoSize = True
        Me.lblPreviewCurHD.Location = New System.Drawing.Point(189, 115)
        Me.lblPreviewCurHD.Name = "lblPreviewCurHD"
        Me.lblPreviewCurHD.Size = New System.Drawing.Size(20, 15)
        Me.lblPreviewCurHD.TabIndex = 68
        Me.lblPreviewCurHD.Text = "px"
        '
        'tcOptions
        '
        Me.tcOptions.Controls.Add(Me.basicOption)
        Me.tcOptions.Controls.Add(Me.advanceOption)
        Me.tcOptions.Controls.Add(Me.additionalOption)
        Me.tcOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcOptions.Location = New System.Drawing.Point(15, 127)
        Me.tcOptions.Name = "tcOptions"
        Me.tcOptions.SelectedIndex = 0
        Me.tcOptions.Size = New System.Drawing.Size(449, 325)
        Me.tcOptions.TabIndex = 70
        '
        'basicOption
        '
        Me.basicOption.Controls.Add(Me.PictureBox4)
        Me.basicOption.Controls.Add(Me.cbResolution)
        Me.basicOption.Controls.Add(Me.PictureBox3)
        Me.basicOption.Controls.Add(Me.PictureBox2)
        Me.basicOption.Controls.Add(Me.picBatch)
        Me.basicOption.Controls.Add(Me.labelquickscan)
        Me.basicOption.Controls.Add(Me.lblPreviewCurHD)
        Me.basicOption.Controls.Add(Me.lblPreviewCurResolution)
        Me.basicOption.Controls.Add(Me.cbQuality)
        Me.basicOption.Controls.Add(Me.lblCustomSize)
        Me.basicOption.Controls.Add(Me.txtExtIfEmpty)
        Me.basicOption.Controls.Add(Me.lblFileName)
        Me.basicOption.Controls.Add(Me.cbTrgetOutputPath)
        Me.basicOption.Controls.Add(Me.infosavedisplay)
        Me.basicOption.Controls.Add(Me.lblProgressInfo)
        Me.basicOption.Location = New System.Drawing.Point(4, 24)
        Me.basicOption.Name = "basicOption"
        Me.basicOption.Padding = New System.Windows.Forms.Padding(3)
        Me.basicOption.Size = New System.Drawing.Size(441, 297)
        Me.basicOption.TabIndex = 0
        Me.basicOption.Text = "General Option"
        Me.basicOption.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(304, 139)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(128, 128)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 73
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(304, 6)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(128, 128)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 72
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(123, 110)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 71
        Me.PictureBox2.TabStop = False
        '
        'picBatch
        '
        Me.picBatch.Image = CType(resources.GetObject("picBatch.Image"), System.Drawing.Image)
        Me.picBatch.Location = New System.Drawing.Point(21, 111)
        Me.picBatch.Name = "picBatch"
        Me.picBatch.Size = New System.Drawing.Size(24, 24)
        Me.picBatch.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBatch.TabIndex = 70
        Me.picBatch.TabStop = False
        '
        'labelquickscan
        '
        Me.labelquickscan.AutoSize = True
        Me.labelquickscan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelquickscan.Location = New System.Drawing.Point(17, 20)
        Me.labelquickscan.Name = "labelquickscan"
        Me.labelquickscan.Size = New System.Drawing.Size(109, 15)
        Me.labelquickscan.TabIndex = 69
        Me.labelquickscan.Text = "Easy Transform : "
        '
        'advanceOption
        '
        Me.advanceOption.Controls.Add(Me.pan1)
        Me.advanceOption.Controls.Add(Me.label13)
        Me.advanceOption.Controls.Add(Me.checkbx1)
        Me.advanceOption.Controls.Add(Me.label10)
        Me.advanceOption.Controls.Add(Me.labelcropcenter)
        Me.advanceOption.Controls.Add(Me.checkbx4)
        Me.advanceOption.Controls.Add(Me.PictureBox11)
        Me.advanceOption.Controls.Add(Me.PictureBox13)
        Me.advanceOption.Controls.Add(Me.cbOutputFolder)
        Me.advanceOption.Controls.Add(Me.rIncludeSubDir)
        Me.advanceOption.Controls.Add(Me.cbSuffisFiname)
        Me.advanceOption.Controls.Add(Me.lblTargetBatchSuffix)
        Me.advanceOption.Controls.Add(Me.lblDefaultBatchSuffix)
        Me.advanceOption.Controls.Add(Me.cbOutputFormat)
        Me.advanceOption.Controls.Add(Me.cbOverwrite)
        Me.advanceOption.Controls.Add(Me.lblOutputFormat)
        Me.advanceOption.Controls.Add(Me.lblWatherMarkSuffix)
        Me.advanceOption.Controls.Add(Me.txtBatchName)
        Me.advanceOption.Controls.Add(Me.txtStartAt)
        Me.advanceOption.Controls.Add(Me.cbShowDigit)
        Me.advanceOption.Controls.Add(Me.lblStartAt)
        Me.advanceOption.Location = New System.Drawing.Point(4, 24)
        Me.advanceOption.Name = "advanceOption"
        Me.advanceOption.Padding = New System.Windows.Forms.Padding(3)
        Me.advanceOption.Size = New System.Drawing.Size(441, 297)
        Me.advanceOption.TabIndex = 1
        Me.advanceOption.Text = "Advance Option"
        Me.advanceOption.UseVisualStyleBackColor = True
        '
        'pan1
        '
        Me.pan1.Controls.Add(Me.Label15)
        Me.pan1.Location = New System.Drawing.Point(391, 250)
        Me.pan1.Name = "pan1"
        Me.pan1.Size = New System.Drawing.Size(44, 41)
        Me.pan1.TabIndex = 74
        Me.pan1.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(12, 21)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(260, 16)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Editing Option By Using Drop Box"
        '
        'label13
        '
        Me.label13.AutoSize = True
        Me.label13.Location = New System.Drawing.Point(38, 276)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(176, 15)
        Me.label13.TabIndex = 79
        Me.label13.Text = "Enter the file name as suffix..."
        '
        'checkbx1
        '
        Me.checkbx1.AutoSize = True
        Me.checkbx1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkbx1.Location = New System.Drawing.Point(22, 260)
        Me.checkbx1.Name = "checkbx1"
        Me.checkbx1.Size = New System.Drawing.Size(147, 19)
        Me.checkbx1.TabIndex = 78
        Me.checkbx1.Text = "Overwrite existing file"
        Me.checkbx1.UseVisualStyleBackColor = True
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.Location = New System.Drawing.Point(97, 184)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(83, 15)
        Me.label10.TabIndex = 77
        Me.label10.Text = "pixel = 0 crop"
        '
        'labelcropcenter
        '
        Me.labelcropcenter.Location = New System.Drawing.Point(42, 180)
        Me.labelcropcenter.Name = "labelcropcenter"
        Me.labelcropcenter.Size = New System.Drawing.Size(51, 21)
        Me.labelcropcenter.TabIndex = 76
        Me.labelcropcenter.Text = "1"
        '
        'checkbx4
        '
        Me.checkbx4.AutoSize = True
        Me.checkbx4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkbx4.Location = New System.Drawing.Point(22, 162)
        Me.checkbx4.Name = "checkbx4"
        Me.checkbx4.Size = New System.Drawing.Size(231, 19)
        Me.checkbx4.TabIndex = 75
        Me.checkbx4.Text = "Enable crop method on custom resize"
        Me.checkbx4.UseVisualStyleBackColor = True
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(136, 131)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox11.TabIndex = 73
        Me.PictureBox11.TabStop = False
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(40, 132)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox13.TabIndex = 72
        Me.PictureBox13.TabStop = False
        '
        'additionalOption
        '
        Me.additionalOption.Controls.Add(Me.PictureBox1)
        Me.additionalOption.Controls.Add(Me.PictureBox7)
        Me.additionalOption.Controls.Add(Me.lblDetail)
        Me.additionalOption.Controls.Add(Me.btnDetail)
        Me.additionalOption.Controls.Add(Me.lblInputSourceInfo)
        Me.additionalOption.Controls.Add(Me.cbInputFileFolder)
        Me.additionalOption.Controls.Add(Me.lblwhatExtension)
        Me.additionalOption.Controls.Add(Me.AutoCrop_Label30)
        Me.additionalOption.Controls.Add(Me.btndynamiggerinput)
        Me.additionalOption.Controls.Add(Me.lblwhatresolution)
        Me.additionalOption.Controls.Add(Me.Label11)
        Me.additionalOption.Controls.Add(Me.btnconfig1)
        Me.additionalOption.Controls.Add(Me.cbFilter)
        Me.additionalOption.Location = New System.Drawing.Point(4, 24)
        Me.additionalOption.Name = "additionalOption"
        Me.additionalOption.Padding = New System.Windows.Forms.Padding(3)
        Me.additionalOption.Size = New System.Drawing.Size(441, 297)
        Me.additionalOption.TabIndex = 2
        Me.additionalOption.Text = "Additional Option"
        Me.additionalOption.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(415, 34)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox1.TabIndex = 80
        Me.PictureBox1.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Location = New System.Drawing.Point(415, 6)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox7.TabIndex = 79
        Me.PictureBox7.TabStop = False
        '
        'lblDetail
        '
        Me.lblDetail.AutoSize = True
        Me.lblDetail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDetail.Location = New System.Drawing.Point(69, 235)
        Me.lblDetail.Name = "lblDetail"
        Me.lblDetail.Size = New System.Drawing.Size(182, 15)
        Me.lblDetail.TabIndex = 78
        Me.lblDetail.Text = "Lorem ipsum dolor sit amet..."
        '
        'btnDetail
        '
        Me.btnDetail.AutoSize = True
        Me.btnDetail.Image = CType(resources.GetObject("btnDetail.Image"), System.Drawing.Image)
        Me.btnDetail.Location = New System.Drawing.Point(18, 222)
        Me.btnDetail.Name = "btnDetail"
        Me.btnDetail.Size = New System.Drawing.Size(45, 40)
        Me.btnDetail.TabIndex = 77
        Me.btnDetail.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDetail.UseVisualStyleBackColor = True
        '
        'lblInputSourceInfo
        '
        Me.lblInputSourceInfo.AutoSize = True
        Me.lblInputSourceInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInputSourceInfo.Location = New System.Drawing.Point(15, 72)
        Me.lblInputSourceInfo.Name = "lblPurposeofThisInput"
        Me.lblInputSourceInfo.Size = New System.Drawing.Size(169, 15)
        Me.lblInputSourceInfo.TabIndex = 76
        Me.lblInputSourceInfo.Text = "Browse default input folder..."
        '
        'cbInputFileFolder
        '
        Me.cbInputFileFolder.FormattingEnabled = True
        Me.cbInputFileFolder.Items.AddRange(New Object() {"Lorem", "Ipsum"})
        Me.cbInputFileFolder.Location = New System.Drawing.Point(18, 90)
        Me.cbInputFileFolder.Name = "cbInputFileFolder"
        Me.cbInputFileFolder.Size = New System.Drawing.Size(96, 23)
        Me.cbInputFileFolder.TabIndex = 75
        '
        'lblwhatExtension
        '
        Me.lblwhatExtension.AutoSize = True
        Me.lblwhatExtension.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblwhatExtension.Location = New System.Drawing.Point(69, 188)
        Me.lblwhatExtension.Name = "lblwhatExtension"
        Me.lblwhatExtension.Size = New System.Drawing.Size(128, 15)
        Me.lblwhatExtension.TabIndex = 74
        Me.lblwhatExtension.Text = "Where it locate ?"
        '
        'AutoCrop_Label30
        '
        Me.AutoCrop_Label30.AutoSize = True
        Me.AutoCrop_Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoCrop_Label30.Location = New System.Drawing.Point(18, 13)
        Me.AutoCrop_Label30.Name = "TextBox1"
        Me.AutoCrop_Label30.Size = New System.Drawing.Size(119, 15)
        Me.AutoCrop_Label30.TabIndex = 73
        Me.AutoCrop_Label30.Text = "Browse Dinamigger Tools..."
        '
        'btndynamiggerinput
        '
        Me.btndynamiggerinput.Image = CType(resources.GetObject("btndynamiggerinput.Image"), System.Drawing.Image)
        Me.btndynamiggerinput.Location = New System.Drawing.Point(18, 128)
        Me.btndynamiggerinput.Name = "btndynamiggerinput"
        Me.btndynamiggerinput.Size = New System.Drawing.Size(45, 40)
        Me.btndynamiggerinput.TabIndex = 70
        Me.btndynamiggerinput.UseVisualStyleBackColor = True
        '
        'lblwhatresolution
        '
        Me.lblwhatresolution.AutoSize = True
        Me.lblwhatresolution.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblwhatresolution.Location = New System.Drawing.Point(69, 149)
        Me.lblwhatresolution.Name = "lblwhatresolution"
        Me.lblwhatresolution.Size = New System.Drawing.Size(166, 13)
        Me.lblwhatresolution.TabIndex = 72
        Me.lblwhatresolution.Text = "MAX 100% or 0%..Do it by ourself"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(69, 135)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(233, 15)
        Me.Label11.TabIndex = 71
        Me.Label11.Text = "JQ( Joke Quality ) standard file size limit"
        '
        'btnconfig1
        '
        Me.btnconfig1.AutoSize = True
        Me.btnconfig1.Image = CType(resources.GetObject("btnconfig1.Image"), System.Drawing.Image)
        Me.btnconfig1.Location = New System.Drawing.Point(18, 175)
        Me.btnconfig1.Name = "btnconfig1"
        Me.btnconfig1.Size = New System.Drawing.Size(45, 40)
        Me.btnconfig1.TabIndex = 69
        Me.btnconfig1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnconfig1.UseVisualStyleBackColor = True
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.Location = New System.Drawing.Point(397, 30)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox5.TabIndex = 79
        Me.PictureBox5.TabStop = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "halfchecked.JPG")
        Me.ImageList1.Images.SetKeyName(1, "roundcheck.jpg")
        '
        'Panel3
        '
        Me.Panel3.Location = New System.Drawing.Point(378, 29)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(28, 18)
        Me.Panel3.TabIndex = 75
        Me.Panel3.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(345, 29)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(27, 18)
        Me.Panel2.TabIndex = 76
        Me.Panel2.Visible = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(132, 469)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(214, 15)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 80
        Me.PictureBox6.TabStop = False
        Me.PictureBox6.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(478, 506)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.txtApp)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.btnSE)
        Me.Controls.Add(Me.tcOptions)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.lblHowTo)
        Me.Controls.Add(Me.txtTarget)
        Me.Controls.Add(Me.lblReadme)
        Me.Controls.Add(Me.btnSaveTargetDir)
        Me.Controls.Add(Me.btnPause)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CymeVel"
        Me.cmApp.ResumeLayout(False)
        Me.cmTarget.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmTray.ResumeLayout(False)
        Me.tcOptions.ResumeLayout(False)
        Me.basicOption.ResumeLayout(False)
        Me.basicOption.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBatch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.advanceOption.ResumeLayout(False)
        Me.advanceOption.PerformLayout()
        Me.pan1.ResumeLayout(False)
        Me.pan1.PerformLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.additionalOption.ResumeLayout(False)
        Me.additionalOption.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
