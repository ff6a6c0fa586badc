Partial Class RepForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New PlaceholderResources(GetType(RepForm))
        Me.LogoPic = New System.Windows.Forms.Panel()
        Me.VLabel = New System.Windows.Forms.Label()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mExportMatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mExportDetail = New System.Windows.Forms.ToolStripMenuItem()
        Me.mdiv0 = New System.Windows.Forms.ToolStripSeparator()
        Me.mOpts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mDiv2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mViewExtrWin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mDiv3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mShowAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mShowNoMatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mAllFound = New System.Windows.Forms.ToolStripMenuItem()
        Me.mTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mRETest = New System.Windows.Forms.ToolStripMenuItem()
        Me.mBatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.CharacterMapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mInstructions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mDonate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mweb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mweb2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mDiv1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBar01 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SelStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MarkStatusLbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LowerFrame = New System.Windows.Forms.GroupBox()
        Me.StopBtn = New System.Windows.Forms.Button()
        Me.MarkedChk = New System.Windows.Forms.CheckBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ExtrBtn = New System.Windows.Forms.Button()
        Me.FindBtn = New System.Windows.Forms.Button()
        Me.RepBtn = New System.Windows.Forms.Button()
        Me.PrevFrame = New System.Windows.Forms.Panel()
        Me.LineBackBtn = New System.Windows.Forms.Button()
        Me.LineFwdBtn = New System.Windows.Forms.Button()
        Me.RTB1 = New System.Windows.Forms.RichTextBox()
        Me.PreviewLbl = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.CharMapBtn = New System.Windows.Forms.Button()
        Me.RETestBtn = New System.Windows.Forms.Button()
        Me.OptBtn = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.CtMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ViewExecuteFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenWithToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenWithFooexeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenContainingFolderInExplorerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewRepToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrevReplaceScratchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MarkAllSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnmarkAllSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarkFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvertMarkedFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemCopyFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemCopyPath = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.FolderSrchTab = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MultiFolderBtn = New System.Windows.Forms.Button()
        Me.FileCacheChk = New System.Windows.Forms.CheckBox()
        Me.ScanSubsChk = New System.Windows.Forms.CheckBox()
        Me.FolderButton = New System.Windows.Forms.Button()
        Me.StLocLbl = New System.Windows.Forms.Label()
        Me.ffiltLbl = New System.Windows.Forms.Label()
        Me.FileTab = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SelFileBtn = New System.Windows.Forms.Button()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.StandardTab = New System.Windows.Forms.TabPage()
        Me.ReplaceTypeCombo = New System.Windows.Forms.ComboBox()
        Me.RepZoomBtn = New System.Windows.Forms.Button()
        Me.FindZoomBtn = New System.Windows.Forms.Button()
        Me.WholeWordsChk = New System.Windows.Forms.CheckBox()
        Me.CaseSensChk = New System.Windows.Forms.CheckBox()
        Me.ReplaceLbl = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RegExTab = New System.Windows.Forms.TabPage()
        Me.RE_RepZoomBtn = New System.Windows.Forms.Button()
        Me.RE_FindZoomBtn = New System.Windows.Forms.Button()
        Me.RE_SL_Chk = New System.Windows.Forms.CheckBox()
        Me.RE_Multi_Chk = New System.Windows.Forms.CheckBox()
        Me.RE_CS_Chk = New System.Windows.Forms.CheckBox()
        Me.ShowLibBtn = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.FuzzyTab = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FuzzyMatchChk = New System.Windows.Forms.CheckBox()
        Me.FuzzyTolerance = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.BatchTab = New System.Windows.Forms.TabPage()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.BatchLbl = New System.Windows.Forms.Label()
        Me.ScratchPadBtn = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExcludeCombo = New TextCrawler.MyComboBox()
        Me.FilterCombo = New TextCrawler.MyComboBox()
        Me.StartDir = New TextCrawler.MyComboBox()
        Me.SingleFileNameCombo = New TextCrawler.MyComboBox()
        Me.FindText = New TextCrawler.MyComboBox()
        Me.RepText = New TextCrawler.MyComboBox()
        Me.RE_ReplaceCombo = New TextCrawler.MyComboBox()
        Me.RE_FindCombo = New TextCrawler.MyComboBox()
        Me.FuzzyType = New TextCrawler.MyComboBox()
        Me.FuzzyTolCombo = New TextCrawler.MyComboBox()
        Me.FuzzyFindCombo = New TextCrawler.MyComboBox()
        Me.MainMenu1.SuspendLayout()
        Me.StatusBar01.SuspendLayout()
        Me.LowerFrame.SuspendLayout()
        Me.PrevFrame.SuspendLayout()
        Me.CtMenu1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.FolderSrchTab.SuspendLayout()
        Me.FileTab.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.StandardTab.SuspendLayout()
        Me.RegExTab.SuspendLayout()
        Me.FuzzyTab.SuspendLayout()
        Me.BatchTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'LogoPic
        '
        Me.LogoPic.BackColor = System.Drawing.Color.Transparent
        Me.LogoPic.BackgroundImage = CType(resources.GetObject("LogoPic.BackgroundImage"), System.Drawing.Image)
        Me.LogoPic.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.LogoPic.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LogoPic.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogoPic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LogoPic.Location = New System.Drawing.Point(25, 30)
        Me.LogoPic.Name = "LogoPic"
        Me.LogoPic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LogoPic.Size = New System.Drawing.Size(64, 64)
        Me.LogoPic.TabIndex = 4
        '
        'VLabel
        '
        Me.VLabel.BackColor = System.Drawing.Color.Transparent
        Me.VLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.VLabel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.VLabel.Location = New System.Drawing.Point(9, 99)
        Me.VLabel.Name = "VLabel"
        Me.VLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.VLabel.Size = New System.Drawing.Size(97, 17)
        Me.VLabel.TabIndex = 5
        Me.VLabel.Text = "Version 2.x-x"
        Me.VLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mView, Me.mTools, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(790, 24)
        Me.MainMenu1.TabIndex = 32
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mExportMatch, Me.mExportDetail, Me.mdiv0, Me.mOpts, Me.mDiv2, Me.mExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 20)
        Me.mnuFile.Text = "&File"
        '
        'mExportMatch
        '
        Me.mExportMatch.Image = CType(resources.GetObject("mExportMatch.Image"), System.Drawing.Image)
        Me.mExportMatch.Name = "mExportMatch"
        Me.mExportMatch.Size = New System.Drawing.Size(185, 22)
        Me.mExportMatch.Text = "Export Match List..."
        '
        'mExportDetail
        '
        Me.mExportDetail.Image = CType(resources.GetObject("mExportDetail.Image"), System.Drawing.Image)
        Me.mExportDetail.Name = "mExportDetail"
        Me.mExportDetail.Size = New System.Drawing.Size(185, 22)
        Me.mExportDetail.Text = "Export Match Details..."
        '
        'mdiv0
        '
        Me.mdiv0.Name = "mdiv0"
        Me.mdiv0.Size = New System.Drawing.Size(182, 6)
        '
        'mOpts
        '
        Me.mOpts.Image = CType(resources.GetObject("mOpts.Image"), System.Drawing.Image)
        Me.mOpts.Name = "mOpts"
        Me.mOpts.Size = New System.Drawing.Size(185, 22)
        Me.mOpts.Text = "Options..."
        '
        'mDiv2
        '
        Me.mDiv2.Name = "mDiv2"
        Me.mDiv2.Size = New System.Drawing.Size(182, 6)
        '
        'mExit
        '
        Me.mExit.Image = CType(resources.GetObject("mExit.Image"), System.Drawing.Image)
        Me.mExit.Name = "mExit"
        Me.mExit.Size = New System.Drawing.Size(185, 22)
        Me.mExit.Text = "Exit"
        '
        'mView
        '
        Me.mView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mViewExtrWin, Me.mDiv3, Me.mShowAll, Me.mShowNoMatch, Me.ToolStripSeparator4, Me.mAllFound})
        Me.mView.Name = "mView"
        Me.mView.Size = New System.Drawing.Size(41, 20)
        Me.mView.Text = "&View"
        '
        'mViewExtrWin
        '
        Me.mViewExtrWin.Image = CType(resources.GetObject("mViewExtrWin.Image"), System.Drawing.Image)
        Me.mViewExtrWin.Name = "mViewExtrWin"
        Me.mViewExtrWin.Size = New System.Drawing.Size(216, 22)
        Me.mViewExtrWin.Text = "View Scratchpad"
        '
        'mDiv3
        '
        Me.mDiv3.Name = "mDiv3"
        Me.mDiv3.Size = New System.Drawing.Size(213, 6)
        '
        'mShowAll
        '
        Me.mShowAll.Name = "mShowAll"
        Me.mShowAll.Size = New System.Drawing.Size(216, 22)
        Me.mShowAll.Text = "List Files With Matches"
        '
        'mShowNoMatch
        '
        Me.mShowNoMatch.Name = "mShowNoMatch"
        Me.mShowNoMatch.Size = New System.Drawing.Size(216, 22)
        Me.mShowNoMatch.Text = "List Files With No Matches"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(213, 6)
        '
        'mAllFound
        '
        Me.mAllFound.Name = "mAllFound"
        Me.mAllFound.Size = New System.Drawing.Size(216, 22)
        Me.mAllFound.Text = "Preview All Matches Together"
        '
        'mTools
        '
        Me.mTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mRETest, Me.mBatch, Me.CharacterMapToolStripMenuItem})
        Me.mTools.Name = "mTools"
        Me.mTools.Size = New System.Drawing.Size(44, 20)
        Me.mTools.Text = "&Tools"
        '
        'mRETest
        '
        Me.mRETest.Image = CType(resources.GetObject("mRETest.Image"), System.Drawing.Image)
        Me.mRETest.Name = "mRETest"
        Me.mRETest.Size = New System.Drawing.Size(212, 22)
        Me.mRETest.Text = "Regular Expression Tester..."
        '
        'mBatch
        '
        Me.mBatch.Image = CType(resources.GetObject("mBatch.Image"), System.Drawing.Image)
        Me.mBatch.Name = "mBatch"
        Me.mBatch.Size = New System.Drawing.Size(212, 22)
        Me.mBatch.Text = "Batch Editor..."
        '
        'CharacterMapToolStripMenuItem
        '
        Me.CharacterMapToolStripMenuItem.Image = CType(resources.GetObject("CharacterMapToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CharacterMapToolStripMenuItem.Name = "CharacterMapToolStripMenuItem"
        Me.CharacterMapToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.CharacterMapToolStripMenuItem.Text = "Character Map..."
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mInstructions, Me.mDonate, Me.mweb, Me.mweb2, Me.mDiv1, Me.mAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mInstructions
        '
        Me.mInstructions.Image = CType(resources.GetObject("mInstructions.Image"), System.Drawing.Image)
        Me.mInstructions.Name = "mInstructions"
        Me.mInstructions.Size = New System.Drawing.Size(219, 22)
        Me.mInstructions.Text = "Online Manual"
        '
        'mDonate
        '
        Me.mDonate.Image = CType(resources.GetObject("mDonate.Image"), System.Drawing.Image)
        Me.mDonate.Name = "mDonate"
        Me.mDonate.Size = New System.Drawing.Size(219, 22)
        Me.mDonate.Text = "Donate!"
        '
        'mweb
        '
        Me.mweb.Image = CType(resources.GetObject("mweb.Image"), System.Drawing.Image)
        Me.mweb.Name = "mweb"
        Me.mweb.Size = New System.Drawing.Size(219, 22)
        Me.mweb.Text = "Visit TorneTia on the web"
        '
        'mweb2
        '
        Me.mweb2.Name = "mweb2"
        Me.mweb2.Size = New System.Drawing.Size(219, 22)
        Me.mweb2.Text = "Check For Updates..."
        '
        'mDiv1
        '
        Me.mDiv1.Name = "mDiv1"
        Me.mDiv1.Size = New System.Drawing.Size(216, 6)
        '
        'mAbout
        '
        Me.mAbout.Name = "mAbout"
        Me.mAbout.Size = New System.Drawing.Size(219, 22)
        Me.mAbout.Text = "About..."
        '
        'StatusBar01
        '
        Me.StatusBar01.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBar01.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.SelStatusLabel, Me.MarkStatusLbl})
        Me.StatusBar01.Location = New System.Drawing.Point(0, 599)
        Me.StatusBar01.Name = "StatusBar01"
        Me.StatusBar01.Size = New System.Drawing.Size(790, 23)
        Me.StatusBar01.TabIndex = 3
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(45, 18)
        Me.ToolStripStatusLabel1.Text = "Ready."
        '
        'SelStatusLabel
        '
        Me.SelStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.SelStatusLabel.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.SelStatusLabel.ForeColor = System.Drawing.Color.MidnightBlue
        Me.SelStatusLabel.Name = "SelStatusLabel"
        Me.SelStatusLabel.Size = New System.Drawing.Size(15, 18)
        Me.SelStatusLabel.Text = "-"
        Me.SelStatusLabel.Visible = False
        '
        'MarkStatusLbl
        '
        Me.MarkStatusLbl.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.MarkStatusLbl.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.MarkStatusLbl.ForeColor = System.Drawing.Color.DodgerBlue
        Me.MarkStatusLbl.Name = "MarkStatusLbl"
        Me.MarkStatusLbl.Size = New System.Drawing.Size(15, 18)
        Me.MarkStatusLbl.Text = "-"
        Me.MarkStatusLbl.Visible = False
        '
        'LowerFrame
        '
        Me.LowerFrame.BackColor = System.Drawing.SystemColors.Control
        Me.LowerFrame.Controls.Add(Me.StopBtn)
        Me.LowerFrame.Controls.Add(Me.MarkedChk)
        Me.LowerFrame.Controls.Add(Me.ProgressBar1)
        Me.LowerFrame.Controls.Add(Me.ExtrBtn)
        Me.LowerFrame.Controls.Add(Me.FindBtn)
        Me.LowerFrame.Controls.Add(Me.RepBtn)
        Me.LowerFrame.Controls.Add(Me.PrevFrame)
        Me.LowerFrame.Controls.Add(Me.ListView1)
        Me.LowerFrame.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowerFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LowerFrame.Location = New System.Drawing.Point(12, 213)
        Me.LowerFrame.Name = "LowerFrame"
        Me.LowerFrame.Padding = New System.Windows.Forms.Padding(0)
        Me.LowerFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LowerFrame.Size = New System.Drawing.Size(681, 449)
        Me.LowerFrame.TabIndex = 0
        Me.LowerFrame.TabStop = False
        '
        'StopBtn
        '
        Me.StopBtn.AccessibleName = "Stop Scan Button"
        Me.StopBtn.Image = CType(resources.GetObject("StopBtn.Image"), System.Drawing.Image)
        Me.StopBtn.Location = New System.Drawing.Point(13, 16)
        Me.StopBtn.Name = "StopBtn"
        Me.StopBtn.Size = New System.Drawing.Size(200, 30)
        Me.StopBtn.TabIndex = 7
        Me.StopBtn.Text = "Stop"
        Me.StopBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.StopBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.StopBtn.Visible = False
        '
        'MarkedChk
        '
        Me.MarkedChk.BackColor = System.Drawing.SystemColors.Control
        Me.MarkedChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.MarkedChk.Enabled = False
        Me.MarkedChk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarkedChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MarkedChk.Location = New System.Drawing.Point(376, 24)
        Me.MarkedChk.Name = "MarkedChk"
        Me.MarkedChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MarkedChk.Size = New System.Drawing.Size(121, 17)
        Me.MarkedChk.TabIndex = 21
        Me.MarkedChk.Text = "In Marked Files Only"
        Me.MarkedChk.UseVisualStyleBackColor = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.ProgressBar1.ForeColor = System.Drawing.Color.Maroon
        Me.ProgressBar1.Location = New System.Drawing.Point(9, 213)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(661, 12)
        Me.ProgressBar1.TabIndex = 13
        '
        'ExtrBtn
        '
        Me.ExtrBtn.Image = CType(resources.GetObject("ExtrBtn.Image"), System.Drawing.Image)
        Me.ExtrBtn.Location = New System.Drawing.Point(229, 16)
        Me.ExtrBtn.Margin = New System.Windows.Forms.Padding(0)
        Me.ExtrBtn.Name = "ExtrBtn"
        Me.ExtrBtn.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ExtrBtn.Size = New System.Drawing.Size(99, 30)
        Me.ExtrBtn.TabIndex = 8
        Me.ExtrBtn.Text = "Extract"
        Me.ExtrBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'FindBtn
        '
        Me.FindBtn.Image = CType(resources.GetObject("FindBtn.Image"), System.Drawing.Image)
        Me.FindBtn.Location = New System.Drawing.Point(13, 16)
        Me.FindBtn.Name = "FindBtn"
        Me.FindBtn.Size = New System.Drawing.Size(97, 30)
        Me.FindBtn.TabIndex = 5
        Me.FindBtn.Text = "Find"
        Me.FindBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'RepBtn
        '
        Me.RepBtn.Image = CType(resources.GetObject("RepBtn.Image"), System.Drawing.Image)
        Me.RepBtn.Location = New System.Drawing.Point(115, 16)
        Me.RepBtn.Name = "RepBtn"
        Me.RepBtn.Size = New System.Drawing.Size(98, 30)
        Me.RepBtn.TabIndex = 6
        Me.RepBtn.Text = " Replace"
        Me.RepBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'PrevFrame
        '
        Me.PrevFrame.BackColor = System.Drawing.SystemColors.Control
        Me.PrevFrame.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PrevFrame.Controls.Add(Me.LineBackBtn)
        Me.PrevFrame.Controls.Add(Me.LineFwdBtn)
        Me.PrevFrame.Controls.Add(Me.RTB1)
        Me.PrevFrame.Controls.Add(Me.PreviewLbl)
        Me.PrevFrame.Cursor = System.Windows.Forms.Cursors.Default
        Me.PrevFrame.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrevFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrevFrame.Location = New System.Drawing.Point(8, 231)
        Me.PrevFrame.Name = "PrevFrame"
        Me.PrevFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrevFrame.Size = New System.Drawing.Size(665, 193)
        Me.PrevFrame.TabIndex = 6
        Me.PrevFrame.TabStop = True
        '
        'LineBackBtn
        '
        Me.LineBackBtn.AccessibleName = "Previous page of results"
        Me.LineBackBtn.Enabled = False
        Me.LineBackBtn.Location = New System.Drawing.Point(3, 0)
        Me.LineBackBtn.Name = "LineBackBtn"
        Me.LineBackBtn.Size = New System.Drawing.Size(23, 23)
        Me.LineBackBtn.TabIndex = 12
        Me.LineBackBtn.Text = "<"
        Me.LineBackBtn.UseVisualStyleBackColor = True
        '
        'LineFwdBtn
        '
        Me.LineFwdBtn.AccessibleName = "Next Page of results"
        Me.LineFwdBtn.Enabled = False
        Me.LineFwdBtn.Location = New System.Drawing.Point(32, 0)
        Me.LineFwdBtn.Name = "LineFwdBtn"
        Me.LineFwdBtn.Size = New System.Drawing.Size(23, 23)
        Me.LineFwdBtn.TabIndex = 11
        Me.LineFwdBtn.Text = ">"
        Me.LineFwdBtn.UseVisualStyleBackColor = True
        '
        'RTB1
        '
        Me.RTB1.AccessibleName = "Search and replace preview box"
        Me.RTB1.BackColor = System.Drawing.Color.White
        Me.RTB1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB1.CausesValidation = False
        Me.RTB1.DetectUrls = False
        Me.RTB1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTB1.Location = New System.Drawing.Point(3, 25)
        Me.RTB1.Name = "RTB1"
        Me.RTB1.Size = New System.Drawing.Size(657, 161)
        Me.RTB1.TabIndex = 7
        Me.RTB1.Text = ""
        Me.RTB1.WordWrap = False
        '
        'PreviewLbl
        '
        Me.PreviewLbl.AutoEllipsis = True
        Me.PreviewLbl.BackColor = System.Drawing.Color.Blue
        Me.PreviewLbl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PreviewLbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.PreviewLbl.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviewLbl.ForeColor = System.Drawing.Color.White
        Me.PreviewLbl.Location = New System.Drawing.Point(64, 0)
        Me.PreviewLbl.Name = "PreviewLbl"
        Me.PreviewLbl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PreviewLbl.Size = New System.Drawing.Size(593, 25)
        Me.PreviewLbl.TabIndex = 8
        '
        'ListView1
        '
        Me.ListView1.AccessibleName = "Found files list"
        Me.ListView1.AllowColumnReorder = True
        Me.ListView1.BackColor = System.Drawing.SystemColors.Window
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(8, 55)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(665, 157)
        Me.ListView1.TabIndex = 1
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'CharMapBtn
        '
        Me.CharMapBtn.AccessibleName = "Show Character map button"
        Me.CharMapBtn.Image = CType(resources.GetObject("CharMapBtn.Image"), System.Drawing.Image)
        Me.CharMapBtn.Location = New System.Drawing.Point(60, 160)
        Me.CharMapBtn.Name = "CharMapBtn"
        Me.CharMapBtn.Size = New System.Drawing.Size(32, 32)
        Me.CharMapBtn.TabIndex = 3
        Me.CharMapBtn.UseVisualStyleBackColor = True
        '
        'RETestBtn
        '
        Me.RETestBtn.AccessibleName = "Show Regular Expression tool button"
        Me.RETestBtn.Image = CType(resources.GetObject("RETestBtn.Image"), System.Drawing.Image)
        Me.RETestBtn.Location = New System.Drawing.Point(60, 122)
        Me.RETestBtn.Name = "RETestBtn"
        Me.RETestBtn.Size = New System.Drawing.Size(32, 32)
        Me.RETestBtn.TabIndex = 1
        '
        'OptBtn
        '
        Me.OptBtn.AccessibleName = "Show Options Button"
        Me.OptBtn.Image = CType(resources.GetObject("OptBtn.Image"), System.Drawing.Image)
        Me.OptBtn.Location = New System.Drawing.Point(20, 122)
        Me.OptBtn.Name = "OptBtn"
        Me.OptBtn.Size = New System.Drawing.Size(32, 32)
        Me.OptBtn.TabIndex = 0
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'CtMenu1
        '
        Me.CtMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewExecuteFileToolStripMenuItem, Me.OpenWithToolStripMenuItem, Me.OpenWithFooexeToolStripMenuItem, Me.OpenContainingFolderInExplorerToolStripMenuItem, Me.PreviewRepToolStripMenuItem, Me.PrevReplaceScratchToolStripMenuItem, Me.ToolStripSeparator1, Me.MarkAllSelectedToolStripMenuItem, Me.UnmarkAllSelectedToolStripMenuItem, Me.MarkFileToolStripMenuItem, Me.InvertMarkedFilesToolStripMenuItem, Me.ToolStripSeparator0, Me.ToolStripMenuItemCopyFiles, Me.ToolStripMenuItemCopyPath, Me.ToolStripSeparator2, Me.PropertiesToolStripMenuItem})
        Me.CtMenu1.Name = "CtMenu1"
        Me.CtMenu1.Size = New System.Drawing.Size(293, 308)
        '
        'ViewExecuteFileToolStripMenuItem
        '
        Me.ViewExecuteFileToolStripMenuItem.Image = CType(resources.GetObject("ViewExecuteFileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ViewExecuteFileToolStripMenuItem.Name = "ViewExecuteFileToolStripMenuItem"
        Me.ViewExecuteFileToolStripMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.ViewExecuteFileToolStripMenuItem.Text = "View/Execute File"
        '
        'OpenWithToolStripMenuItem
        '
        Me.OpenWithToolStripMenuItem.Image = CType(resources.GetObject("OpenWithToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenWithToolStripMenuItem.Name = "OpenWithToolStripMenuItem"
        Me.OpenWithToolStripMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.OpenWithToolStripMenuItem.Text = "Open With..."
        '
        'OpenWithFooexeToolStripMenuItem
        '
        Me.OpenWithFooexeToolStripMenuItem.Image = CType(resources.GetObject("OpenWithFooexeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenWithFooexeToolStripMenuItem.Name = "OpenWithFooexeToolStripMenuItem"
        Me.OpenWithFooexeToolStripMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.OpenWithFooexeToolStripMenuItem.Text = "Open With (name)"
        '
        'OpenContainingFolderInExplorerToolStripMenuItem
        '
        Me.OpenContainingFolderInExplorerToolStripMenuItem.Image = CType(resources.GetObject("OpenContainingFolderInExplorerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenContainingFolderInExplorerToolStripMenuItem.Name = "OpenContainingFolderInExplorerToolStripMenuItem"
        Me.OpenContainingFolderInExplorerToolStripMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.OpenContainingFolderInExplorerToolStripMenuItem.Text = "Open Containing Folder in Explorer"
        '
        'PreviewRepToolStripMenuItem
        '
        Me.PreviewRepToolStripMenuItem.Image = CType(resources.GetObject("PreviewRepToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PreviewRepToolStripMenuItem.Name = "PreviewRepToolStripMenuItem"
        Me.PreviewRepToolStripMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.PreviewRepToolStripMenuItem.Text = "Preview Replaced Text"
        '
        'PrevReplaceScratchToolStripMenuItem
        '
        Me.PrevReplaceScratchToolStripMenuItem.Image = CType(resources.GetObject("PrevReplaceScratchToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrevReplaceScratchToolStripMenuItem.Name = "PrevReplaceScratchToolStripMenuItem"
        Me.PrevReplaceScratchToolStripMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.PrevReplaceScratchToolStripMenuItem.Text = "Preview File with Replacements in Scratchpad"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(289, 6)
        '
        'MarkAllSelectedToolStripMenuItem
        '
        Me.MarkAllSelectedToolStripMenuItem.Name = "MarkAllSelectedToolStripMenuItem"
        Me.MarkAllSelectedToolStripMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.MarkAllSelectedToolStripMenuItem.Text = "Mark all selected"
        '
        'UnmarkAllSelectedToolStripMenuItem
        '
        Me.UnmarkAllSelectedToolStripMenuItem.Name = "UnmarkAllSelectedToolStripMenuItem"
        Me.UnmarkAllSelectedToolStripMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.UnmarkAllSelectedToolStripMenuItem.Text = "Unmark all selected"
        '
        'MarkFileToolStripMenuItem
        '
        Me.MarkFileToolStripMenuItem.Name = "MarkFileToolStripMenuItem"
        Me.MarkFileToolStripMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.MarkFileToolStripMenuItem.Text = "Mark File"
        '
        'InvertMarkedFilesToolStripMenuItem
        '
        Me.InvertMarkedFilesToolStripMenuItem.Name = "InvertMarkedFilesToolStripMenuItem"
        Me.InvertMarkedFilesToolStripMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.InvertMarkedFilesToolStripMenuItem.Text = "Invert Marked Files"
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        Me.ToolStripSeparator0.Size = New System.Drawing.Size(289, 6)
        '
        'ToolStripMenuItemCopyFiles
        '
        Me.ToolStripMenuItemCopyFiles.Image = CType(resources.GetObject("ToolStripMenuItemCopyFiles.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemCopyFiles.Name = "ToolStripMenuItemCopyFiles"
        Me.ToolStripMenuItemCopyFiles.Size = New System.Drawing.Size(292, 22)
        Me.ToolStripMenuItemCopyFiles.Text = "Copy Selected Files..."
        '
        'ToolStripMenuItemCopyPath
        '
        Me.ToolStripMenuItemCopyPath.Image = CType(resources.GetObject("ToolStripMenuItemCopyPath.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemCopyPath.Name = "ToolStripMenuItemCopyPath"
        Me.ToolStripMenuItemCopyPath.Size = New System.Drawing.Size(292, 22)
        Me.ToolStripMenuItemCopyPath.Text = "Copy Selected Path/File names to Clipboard"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(289, 6)
        '
        'PropertiesToolStripMenuItem
        '
        Me.PropertiesToolStripMenuItem.Image = CType(resources.GetObject("PropertiesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PropertiesToolStripMenuItem.Name = "PropertiesToolStripMenuItem"
        Me.PropertiesToolStripMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.PropertiesToolStripMenuItem.Text = "Properties..."
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.FolderSrchTab)
        Me.TabControl1.Controls.Add(Me.FileTab)
        Me.TabControl1.Location = New System.Drawing.Point(115, 30)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(620, 90)
        Me.TabControl1.TabIndex = 7
        '
        'FolderSrchTab
        '
        Me.FolderSrchTab.Controls.Add(Me.ExcludeCombo)
        Me.FolderSrchTab.Controls.Add(Me.Label6)
        Me.FolderSrchTab.Controls.Add(Me.MultiFolderBtn)
        Me.FolderSrchTab.Controls.Add(Me.FileCacheChk)
        Me.FolderSrchTab.Controls.Add(Me.ScanSubsChk)
        Me.FolderSrchTab.Controls.Add(Me.FilterCombo)
        Me.FolderSrchTab.Controls.Add(Me.StartDir)
        Me.FolderSrchTab.Controls.Add(Me.FolderButton)
        Me.FolderSrchTab.Controls.Add(Me.StLocLbl)
        Me.FolderSrchTab.Controls.Add(Me.ffiltLbl)
        Me.FolderSrchTab.Location = New System.Drawing.Point(4, 23)
        Me.FolderSrchTab.Name = "FolderSrchTab"
        Me.FolderSrchTab.Padding = New System.Windows.Forms.Padding(3)
        Me.FolderSrchTab.Size = New System.Drawing.Size(612, 63)
        Me.FolderSrchTab.TabIndex = 0
        Me.FolderSrchTab.Text = "Input Folder"
        Me.FolderSrchTab.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(0, 36)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(58, 18)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "Exclude:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MultiFolderBtn
        '
        Me.MultiFolderBtn.AccessibleName = "Select multiple folders button"
        Me.MultiFolderBtn.Image = CType(resources.GetObject("MultiFolderBtn.Image"), System.Drawing.Image)
        Me.MultiFolderBtn.Location = New System.Drawing.Point(535, 4)
        Me.MultiFolderBtn.Name = "MultiFolderBtn"
        Me.MultiFolderBtn.Size = New System.Drawing.Size(25, 25)
        Me.MultiFolderBtn.TabIndex = 4
        Me.MultiFolderBtn.UseVisualStyleBackColor = True
        '
        'FileCacheChk
        '
        Me.FileCacheChk.BackColor = System.Drawing.Color.Transparent
        Me.FileCacheChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.FileCacheChk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileCacheChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FileCacheChk.Location = New System.Drawing.Point(396, 35)
        Me.FileCacheChk.Name = "FileCacheChk"
        Me.FileCacheChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FileCacheChk.Size = New System.Drawing.Size(114, 22)
        Me.FileCacheChk.TabIndex = 6
        Me.FileCacheChk.Text = "Cache File List"
        Me.FileCacheChk.UseVisualStyleBackColor = False
        '
        'ScanSubsChk
        '
        Me.ScanSubsChk.BackColor = System.Drawing.Color.Transparent
        Me.ScanSubsChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.ScanSubsChk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScanSubsChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ScanSubsChk.Location = New System.Drawing.Point(279, 35)
        Me.ScanSubsChk.Name = "ScanSubsChk"
        Me.ScanSubsChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScanSubsChk.Size = New System.Drawing.Size(111, 22)
        Me.ScanSubsChk.TabIndex = 5
        Me.ScanSubsChk.Text = "Scan Subfolders"
        Me.ScanSubsChk.UseVisualStyleBackColor = False
        '
        'FolderButton
        '
        Me.FolderButton.AccessibleName = "Folder Select button"
        Me.FolderButton.Image = CType(resources.GetObject("FolderButton.Image"), System.Drawing.Image)
        Me.FolderButton.Location = New System.Drawing.Point(505, 4)
        Me.FolderButton.Name = "FolderButton"
        Me.FolderButton.Size = New System.Drawing.Size(25, 25)
        Me.FolderButton.TabIndex = 3
        '
        'StLocLbl
        '
        Me.StLocLbl.AutoSize = True
        Me.StLocLbl.BackColor = System.Drawing.Color.Transparent
        Me.StLocLbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.StLocLbl.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StLocLbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StLocLbl.Location = New System.Drawing.Point(208, 10)
        Me.StLocLbl.Name = "StLocLbl"
        Me.StLocLbl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StLocLbl.Size = New System.Drawing.Size(77, 14)
        Me.StLocLbl.TabIndex = 43
        Me.StLocLbl.Text = "Start Location:"
        Me.StLocLbl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ffiltLbl
        '
        Me.ffiltLbl.BackColor = System.Drawing.Color.Transparent
        Me.ffiltLbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.ffiltLbl.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ffiltLbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ffiltLbl.Location = New System.Drawing.Point(0, 7)
        Me.ffiltLbl.Name = "ffiltLbl"
        Me.ffiltLbl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ffiltLbl.Size = New System.Drawing.Size(58, 18)
        Me.ffiltLbl.TabIndex = 42
        Me.ffiltLbl.Text = "File Filter:"
        Me.ffiltLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FileTab
        '
        Me.FileTab.Controls.Add(Me.Label1)
        Me.FileTab.Controls.Add(Me.SelFileBtn)
        Me.FileTab.Controls.Add(Me.SingleFileNameCombo)
        Me.FileTab.Location = New System.Drawing.Point(4, 23)
        Me.FileTab.Name = "FileTab"
        Me.FileTab.Padding = New System.Windows.Forms.Padding(3)
        Me.FileTab.Size = New System.Drawing.Size(612, 63)
        Me.FileTab.TabIndex = 1
        Me.FileTab.Text = "Single File"
        Me.FileTab.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(11, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(60, 18)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "Filename:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SelFileBtn
        '
        Me.SelFileBtn.AccessibleName = "Select file button"
        Me.SelFileBtn.Image = CType(resources.GetObject("SelFileBtn.Image"), System.Drawing.Image)
        Me.SelFileBtn.Location = New System.Drawing.Point(547, 11)
        Me.SelFileBtn.Name = "SelFileBtn"
        Me.SelFileBtn.Size = New System.Drawing.Size(27, 28)
        Me.SelFileBtn.TabIndex = 41
        Me.SelFileBtn.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.StandardTab)
        Me.TabControl2.Controls.Add(Me.RegExTab)
        Me.TabControl2.Controls.Add(Me.FuzzyTab)
        Me.TabControl2.Controls.Add(Me.BatchTab)
        Me.TabControl2.Location = New System.Drawing.Point(115, 122)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(624, 89)
        Me.TabControl2.TabIndex = 5
        '
        'StandardTab
        '
        Me.StandardTab.Controls.Add(Me.ReplaceTypeCombo)
        Me.StandardTab.Controls.Add(Me.RepZoomBtn)
        Me.StandardTab.Controls.Add(Me.FindZoomBtn)
        Me.StandardTab.Controls.Add(Me.FindText)
        Me.StandardTab.Controls.Add(Me.WholeWordsChk)
        Me.StandardTab.Controls.Add(Me.CaseSensChk)
        Me.StandardTab.Controls.Add(Me.RepText)
        Me.StandardTab.Controls.Add(Me.ReplaceLbl)
        Me.StandardTab.Controls.Add(Me.Label2)
        Me.StandardTab.Location = New System.Drawing.Point(4, 23)
        Me.StandardTab.Name = "StandardTab"
        Me.StandardTab.Padding = New System.Windows.Forms.Padding(3)
        Me.StandardTab.Size = New System.Drawing.Size(616, 62)
        Me.StandardTab.TabIndex = 0
        Me.StandardTab.Text = "Standard"
        Me.StandardTab.UseVisualStyleBackColor = True
        '
        'ReplaceTypeCombo
        '
        Me.ReplaceTypeCombo.AccessibleName = "Replace options combo box"
        Me.ReplaceTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReplaceTypeCombo.FormattingEnabled = True
        Me.ReplaceTypeCombo.Location = New System.Drawing.Point(249, 31)
        Me.ReplaceTypeCombo.Name = "ReplaceTypeCombo"
        Me.ReplaceTypeCombo.Size = New System.Drawing.Size(120, 22)
        Me.ReplaceTypeCombo.TabIndex = 3
        '
        'RepZoomBtn
        '
        Me.RepZoomBtn.AccessibleName = "Edit Replace Text"
        Me.RepZoomBtn.Image = CType(resources.GetObject("RepZoomBtn.Image"), System.Drawing.Image)
        Me.RepZoomBtn.Location = New System.Drawing.Point(376, 31)
        Me.RepZoomBtn.Name = "RepZoomBtn"
        Me.RepZoomBtn.Size = New System.Drawing.Size(24, 24)
        Me.RepZoomBtn.TabIndex = 4
        Me.RepZoomBtn.UseVisualStyleBackColor = True
        '
        'FindZoomBtn
        '
        Me.FindZoomBtn.AccessibleName = "Edit Find Text"
        Me.FindZoomBtn.Image = CType(resources.GetObject("FindZoomBtn.Image"), System.Drawing.Image)
        Me.FindZoomBtn.Location = New System.Drawing.Point(376, 5)
        Me.FindZoomBtn.Name = "FindZoomBtn"
        Me.FindZoomBtn.Size = New System.Drawing.Size(24, 24)
        Me.FindZoomBtn.TabIndex = 1
        Me.FindZoomBtn.UseVisualStyleBackColor = True
        '
        'WholeWordsChk
        '
        Me.WholeWordsChk.BackColor = System.Drawing.Color.Transparent
        Me.WholeWordsChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.WholeWordsChk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WholeWordsChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WholeWordsChk.Location = New System.Drawing.Point(426, 24)
        Me.WholeWordsChk.Name = "WholeWordsChk"
        Me.WholeWordsChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WholeWordsChk.Size = New System.Drawing.Size(121, 17)
        Me.WholeWordsChk.TabIndex = 6
        Me.WholeWordsChk.Text = "Whole words only"
        Me.WholeWordsChk.UseVisualStyleBackColor = False
        '
        'CaseSensChk
        '
        Me.CaseSensChk.BackColor = System.Drawing.Color.Transparent
        Me.CaseSensChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.CaseSensChk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaseSensChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CaseSensChk.Location = New System.Drawing.Point(426, 5)
        Me.CaseSensChk.Name = "CaseSensChk"
        Me.CaseSensChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CaseSensChk.Size = New System.Drawing.Size(117, 17)
        Me.CaseSensChk.TabIndex = 5
        Me.CaseSensChk.Text = "Case Sensitive"
        Me.CaseSensChk.UseVisualStyleBackColor = False
        '
        'ReplaceLbl
        '
        Me.ReplaceLbl.AutoSize = True
        Me.ReplaceLbl.Location = New System.Drawing.Point(3, 34)
        Me.ReplaceLbl.Name = "ReplaceLbl"
        Me.ReplaceLbl.Size = New System.Drawing.Size(49, 14)
        Me.ReplaceLbl.TabIndex = 34
        Me.ReplaceLbl.Text = "Replace:"
        Me.ReplaceLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 14)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Find:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RegExTab
        '
        Me.RegExTab.Controls.Add(Me.RE_ReplaceCombo)
        Me.RegExTab.Controls.Add(Me.RE_FindCombo)
        Me.RegExTab.Controls.Add(Me.RE_RepZoomBtn)
        Me.RegExTab.Controls.Add(Me.RE_FindZoomBtn)
        Me.RegExTab.Controls.Add(Me.RE_SL_Chk)
        Me.RegExTab.Controls.Add(Me.RE_Multi_Chk)
        Me.RegExTab.Controls.Add(Me.RE_CS_Chk)
        Me.RegExTab.Controls.Add(Me.ShowLibBtn)
        Me.RegExTab.Controls.Add(Me.Label5)
        Me.RegExTab.Controls.Add(Me.Label4)
        Me.RegExTab.Location = New System.Drawing.Point(4, 23)
        Me.RegExTab.Name = "RegExTab"
        Me.RegExTab.Padding = New System.Windows.Forms.Padding(3)
        Me.RegExTab.Size = New System.Drawing.Size(616, 62)
        Me.RegExTab.TabIndex = 2
        Me.RegExTab.Text = "Regular Expression"
        Me.RegExTab.UseVisualStyleBackColor = True
        '
        'RE_RepZoomBtn
        '
        Me.RE_RepZoomBtn.AccessibleName = "Edit Regular expression replace text"
        Me.RE_RepZoomBtn.Image = CType(resources.GetObject("RE_RepZoomBtn.Image"), System.Drawing.Image)
        Me.RE_RepZoomBtn.Location = New System.Drawing.Point(373, 30)
        Me.RE_RepZoomBtn.Name = "RE_RepZoomBtn"
        Me.RE_RepZoomBtn.Size = New System.Drawing.Size(24, 24)
        Me.RE_RepZoomBtn.TabIndex = 18
        Me.RE_RepZoomBtn.UseVisualStyleBackColor = True
        '
        'RE_FindZoomBtn
        '
        Me.RE_FindZoomBtn.AccessibleName = "Edit Regular Expression"
        Me.RE_FindZoomBtn.Image = CType(resources.GetObject("RE_FindZoomBtn.Image"), System.Drawing.Image)
        Me.RE_FindZoomBtn.Location = New System.Drawing.Point(373, 6)
        Me.RE_FindZoomBtn.Name = "RE_FindZoomBtn"
        Me.RE_FindZoomBtn.Size = New System.Drawing.Size(24, 24)
        Me.RE_FindZoomBtn.TabIndex = 17
        Me.RE_FindZoomBtn.UseVisualStyleBackColor = True
        '
        'RE_SL_Chk
        '
        Me.RE_SL_Chk.AutoSize = True
        Me.RE_SL_Chk.BackColor = System.Drawing.Color.Transparent
        Me.RE_SL_Chk.Cursor = System.Windows.Forms.Cursors.Default
        Me.RE_SL_Chk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RE_SL_Chk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RE_SL_Chk.Location = New System.Drawing.Point(435, 35)
        Me.RE_SL_Chk.Name = "RE_SL_Chk"
        Me.RE_SL_Chk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RE_SL_Chk.Size = New System.Drawing.Size(128, 18)
        Me.RE_SL_Chk.TabIndex = 22
        Me.RE_SL_Chk.Text = "Dot Matches Newline"
        Me.RE_SL_Chk.UseVisualStyleBackColor = False
        '
        'RE_Multi_Chk
        '
        Me.RE_Multi_Chk.AutoSize = True
        Me.RE_Multi_Chk.BackColor = System.Drawing.Color.Transparent
        Me.RE_Multi_Chk.Cursor = System.Windows.Forms.Cursors.Default
        Me.RE_Multi_Chk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RE_Multi_Chk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RE_Multi_Chk.Location = New System.Drawing.Point(435, 19)
        Me.RE_Multi_Chk.Name = "RE_Multi_Chk"
        Me.RE_Multi_Chk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RE_Multi_Chk.Size = New System.Drawing.Size(112, 18)
        Me.RE_Multi_Chk.TabIndex = 21
        Me.RE_Multi_Chk.Text = "Multi-line Anchors"
        Me.RE_Multi_Chk.UseVisualStyleBackColor = False
        '
        'RE_CS_Chk
        '
        Me.RE_CS_Chk.BackColor = System.Drawing.Color.Transparent
        Me.RE_CS_Chk.Cursor = System.Windows.Forms.Cursors.Default
        Me.RE_CS_Chk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RE_CS_Chk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RE_CS_Chk.Location = New System.Drawing.Point(435, 3)
        Me.RE_CS_Chk.Name = "RE_CS_Chk"
        Me.RE_CS_Chk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RE_CS_Chk.Size = New System.Drawing.Size(104, 19)
        Me.RE_CS_Chk.TabIndex = 20
        Me.RE_CS_Chk.Text = "Case Sensitive"
        Me.RE_CS_Chk.UseVisualStyleBackColor = False
        '
        'ShowLibBtn
        '
        Me.ShowLibBtn.AccessibleName = "View Regular expression library"
        Me.ShowLibBtn.Image = CType(resources.GetObject("ShowLibBtn.Image"), System.Drawing.Image)
        Me.ShowLibBtn.Location = New System.Drawing.Point(400, 11)
        Me.ShowLibBtn.Name = "ShowLibBtn"
        Me.ShowLibBtn.Size = New System.Drawing.Size(29, 32)
        Me.ShowLibBtn.TabIndex = 19
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 14)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "Reg Ex:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 14)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "Replace:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FuzzyTab
        '
        Me.FuzzyTab.Controls.Add(Me.Label3)
        Me.FuzzyTab.Controls.Add(Me.FuzzyMatchChk)
        Me.FuzzyTab.Controls.Add(Me.FuzzyTolerance)
        Me.FuzzyTab.Controls.Add(Me.Label7)
        Me.FuzzyTab.Controls.Add(Me.FuzzyType)
        Me.FuzzyTab.Controls.Add(Me.FuzzyTolCombo)
        Me.FuzzyTab.Controls.Add(Me.FuzzyFindCombo)
        Me.FuzzyTab.Location = New System.Drawing.Point(4, 23)
        Me.FuzzyTab.Name = "FuzzyTab"
        Me.FuzzyTab.Size = New System.Drawing.Size(616, 62)
        Me.FuzzyTab.TabIndex = 3
        Me.FuzzyTab.Text = "Fuzzy Search"
        Me.FuzzyTab.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(405, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 14)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Algorithm:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FuzzyMatchChk
        '
        Me.FuzzyMatchChk.AutoSize = True
        Me.FuzzyMatchChk.Location = New System.Drawing.Point(150, 34)
        Me.FuzzyMatchChk.Name = "FuzzyMatchChk"
        Me.FuzzyMatchChk.Size = New System.Drawing.Size(184, 18)
        Me.FuzzyMatchChk.TabIndex = 38
        Me.FuzzyMatchChk.Text = "Include Exact Matches in Results"
        Me.FuzzyMatchChk.UseVisualStyleBackColor = True
        '
        'FuzzyTolerance
        '
        Me.FuzzyTolerance.AutoSize = True
        Me.FuzzyTolerance.Location = New System.Drawing.Point(5, 35)
        Me.FuzzyTolerance.Name = "FuzzyTolerance"
        Me.FuzzyTolerance.Size = New System.Drawing.Size(58, 14)
        Me.FuzzyTolerance.TabIndex = 37
        Me.FuzzyTolerance.Text = "Tolerance:"
        Me.FuzzyTolerance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(5, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 14)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "Find Word:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BatchTab
        '
        Me.BatchTab.Controls.Add(Me.Button2)
        Me.BatchTab.Controls.Add(Me.BatchLbl)
        Me.BatchTab.Location = New System.Drawing.Point(4, 23)
        Me.BatchTab.Name = "BatchTab"
        Me.BatchTab.Padding = New System.Windows.Forms.Padding(3)
        Me.BatchTab.Size = New System.Drawing.Size(616, 62)
        Me.BatchTab.TabIndex = 1
        Me.BatchTab.Text = "Batch Commands"
        Me.BatchTab.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.AccessibleName = "Batch editor button"
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(6, 9)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(162, 41)
        Me.Button2.TabIndex = 23
        Me.Button2.Text = "Batch Editor..."
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'BatchLbl
        '
        Me.BatchLbl.BackColor = System.Drawing.Color.Transparent
        Me.BatchLbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.BatchLbl.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BatchLbl.ForeColor = System.Drawing.Color.MidnightBlue
        Me.BatchLbl.Location = New System.Drawing.Point(174, 9)
        Me.BatchLbl.Name = "BatchLbl"
        Me.BatchLbl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BatchLbl.Size = New System.Drawing.Size(392, 38)
        Me.BatchLbl.TabIndex = 30
        Me.BatchLbl.Text = "Nothing Queued."
        '
        'ScratchPadBtn
        '
        Me.ScratchPadBtn.AccessibleName = "Show scratch pad button"
        Me.ScratchPadBtn.Image = CType(resources.GetObject("ScratchPadBtn.Image"), System.Drawing.Image)
        Me.ScratchPadBtn.Location = New System.Drawing.Point(20, 160)
        Me.ScratchPadBtn.Name = "ScratchPadBtn"
        Me.ScratchPadBtn.Size = New System.Drawing.Size(32, 32)
        Me.ScratchPadBtn.TabIndex = 2
        Me.ScratchPadBtn.UseVisualStyleBackColor = True
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(224, 6)
        '
        'ExcludeCombo
        '
        Me.ExcludeCombo.AccessibleName = "Exclusion filter combo box"
        Me.ExcludeCombo.BackColor = System.Drawing.SystemColors.Window
        Me.ExcludeCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExcludeCombo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExcludeCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ExcludeCombo.Location = New System.Drawing.Point(58, 34)
        Me.ExcludeCombo.Name = "ExcludeCombo"
        Me.ExcludeCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExcludeCombo.Size = New System.Drawing.Size(144, 22)
        Me.ExcludeCombo.TabIndex = 1
        '
        'FilterCombo
        '
        Me.FilterCombo.AccessibleName = "File Filter Combo box"
        Me.FilterCombo.BackColor = System.Drawing.SystemColors.Window
        Me.FilterCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.FilterCombo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilterCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FilterCombo.Location = New System.Drawing.Point(58, 6)
        Me.FilterCombo.Name = "FilterCombo"
        Me.FilterCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FilterCombo.Size = New System.Drawing.Size(144, 22)
        Me.FilterCombo.TabIndex = 0
        '
        'StartDir
        '
        Me.StartDir.AccessibleName = "Start location combo box"
        Me.StartDir.AllowDrop = True
        Me.StartDir.BackColor = System.Drawing.SystemColors.Window
        Me.StartDir.Cursor = System.Windows.Forms.Cursors.Default
        Me.StartDir.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDir.ForeColor = System.Drawing.SystemColors.WindowText
        Me.StartDir.Location = New System.Drawing.Point(285, 6)
        Me.StartDir.Name = "StartDir"
        Me.StartDir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartDir.Size = New System.Drawing.Size(217, 22)
        Me.StartDir.TabIndex = 2
        '
        'SingleFileNameCombo
        '
        Me.SingleFileNameCombo.AccessibleName = "Select filename combo"
        Me.SingleFileNameCombo.BackColor = System.Drawing.SystemColors.Window
        Me.SingleFileNameCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.SingleFileNameCombo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SingleFileNameCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SingleFileNameCombo.Location = New System.Drawing.Point(77, 15)
        Me.SingleFileNameCombo.Name = "SingleFileNameCombo"
        Me.SingleFileNameCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SingleFileNameCombo.Size = New System.Drawing.Size(464, 22)
        Me.SingleFileNameCombo.TabIndex = 40
        '
        'FindText
        '
        Me.FindText.AccessibleName = "Standard text find combo box"
        Me.FindText.FormattingEnabled = True
        Me.FindText.Location = New System.Drawing.Point(51, 5)
        Me.FindText.MaxDropDownItems = 15
        Me.FindText.Name = "FindText"
        Me.FindText.Size = New System.Drawing.Size(319, 22)
        Me.FindText.TabIndex = 0
        '
        'RepText
        '
        Me.RepText.AccessibleName = "Standard text replace combo box"
        Me.RepText.BackColor = System.Drawing.SystemColors.Window
        Me.RepText.Cursor = System.Windows.Forms.Cursors.Default
        Me.RepText.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RepText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RepText.Location = New System.Drawing.Point(51, 31)
        Me.RepText.MaxDropDownItems = 15
        Me.RepText.Name = "RepText"
        Me.RepText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RepText.Size = New System.Drawing.Size(186, 22)
        Me.RepText.TabIndex = 2
        '
        'RE_ReplaceCombo
        '
        Me.RE_ReplaceCombo.AccessibleName = "Regular expression replace combo box"
        Me.RE_ReplaceCombo.BackColor = System.Drawing.SystemColors.Window
        Me.RE_ReplaceCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.RE_ReplaceCombo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RE_ReplaceCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RE_ReplaceCombo.Location = New System.Drawing.Point(51, 32)
        Me.RE_ReplaceCombo.MaxDropDownItems = 15
        Me.RE_ReplaceCombo.Name = "RE_ReplaceCombo"
        Me.RE_ReplaceCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RE_ReplaceCombo.Size = New System.Drawing.Size(319, 22)
        Me.RE_ReplaceCombo.TabIndex = 16
        '
        'RE_FindCombo
        '
        Me.RE_FindCombo.AccessibleName = "Regular expression combo box"
        Me.RE_FindCombo.FormattingEnabled = True
        Me.RE_FindCombo.Location = New System.Drawing.Point(51, 6)
        Me.RE_FindCombo.MaxDropDownItems = 15
        Me.RE_FindCombo.Name = "RE_FindCombo"
        Me.RE_FindCombo.Size = New System.Drawing.Size(319, 22)
        Me.RE_FindCombo.TabIndex = 15
        '
        'FuzzyType
        '
        Me.FuzzyType.AccessibleName = "Fuzzy algorithm drop down list"
        Me.FuzzyType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FuzzyType.FormattingEnabled = True
        Me.FuzzyType.Location = New System.Drawing.Point(466, 7)
        Me.FuzzyType.MaxDropDownItems = 15
        Me.FuzzyType.Name = "FuzzyType"
        Me.FuzzyType.Size = New System.Drawing.Size(136, 22)
        Me.FuzzyType.TabIndex = 39
        '
        'FuzzyTolCombo
        '
        Me.FuzzyTolCombo.AccessibleName = "Fuzzy tolerance drop down list"
        Me.FuzzyTolCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FuzzyTolCombo.FormattingEnabled = True
        Me.FuzzyTolCombo.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.FuzzyTolCombo.Location = New System.Drawing.Point(70, 32)
        Me.FuzzyTolCombo.MaxDropDownItems = 15
        Me.FuzzyTolCombo.Name = "FuzzyTolCombo"
        Me.FuzzyTolCombo.Size = New System.Drawing.Size(60, 22)
        Me.FuzzyTolCombo.TabIndex = 36
        '
        'FuzzyFindCombo
        '
        Me.FuzzyFindCombo.AccessibleName = "Fuzzy search combo box"
        Me.FuzzyFindCombo.FormattingEnabled = True
        Me.FuzzyFindCombo.Location = New System.Drawing.Point(70, 7)
        Me.FuzzyFindCombo.MaxDropDownItems = 15
        Me.FuzzyFindCombo.Name = "FuzzyFindCombo"
        Me.FuzzyFindCombo.Size = New System.Drawing.Size(319, 22)
        Me.FuzzyFindCombo.TabIndex = 34
        '
        'RepForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(790, 622)
        Me.Controls.Add(Me.CharMapBtn)
        Me.Controls.Add(Me.ScratchPadBtn)
        Me.Controls.Add(Me.StatusBar01)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.VLabel)
        Me.Controls.Add(Me.LowerFrame)
        Me.Controls.Add(Me.RETestBtn)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.LogoPic)
        Me.Controls.Add(Me.OptBtn)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(11, 37)
        Me.MinimumSize = New System.Drawing.Size(780, 500)
        Me.Name = "RepForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "tc"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.StatusBar01.ResumeLayout(False)
        Me.StatusBar01.PerformLayout()
        Me.LowerFrame.ResumeLayout(False)
        Me.PrevFrame.ResumeLayout(False)
        Me.CtMenu1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.FolderSrchTab.ResumeLayout(False)
        Me.FolderSrchTab.PerformLayout()
        Me.FileTab.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.StandardTab.ResumeLayout(False)
        Me.StandardTab.PerformLayout()
        Me.RegExTab.ResumeLayout(False)
        Me.RegExTab.PerformLayout()
        Me.FuzzyTab.ResumeLayout(False)
        Me.FuzzyTab.PerformLayout()
        Me.BatchTab.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
