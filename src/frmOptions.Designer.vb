<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents CmdApply As System.Windows.Forms.Button
	Public WithEvents CmdCancel As System.Windows.Forms.Button
	Public WithEvents CmdOK As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New PlaceholderResources(GetType(frmOptions))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.DblClick_AppBtn = New System.Windows.Forms.Button
		Me.CmdApply = New System.Windows.Forms.Button
		Me.CmdCancel = New System.Windows.Forms.Button
		Me.CmdOK = New System.Windows.Forms.Button
		Me.TabControl1 = New System.Windows.Forms.TabControl
		Me.TabPage1 = New System.Windows.Forms.TabPage
		Me.Label19 = New System.Windows.Forms.Label
		Me.Label18 = New System.Windows.Forms.Label
		Me.FNExtractChk = New System.Windows.Forms.CheckBox
		Me.Label10 = New System.Windows.Forms.Label
		Me.LineEndTypeCombo = New System.Windows.Forms.ComboBox
		Me.splashChk = New System.Windows.Forms.CheckBox
		Me.BinFileRead = New System.Windows.Forms.CheckBox
		Me.ClearTxtChk = New System.Windows.Forms.CheckBox
		Me.TabPage2 = New System.Windows.Forms.TabPage
		Me.Label20 = New System.Windows.Forms.Label
		Me.PromptConfChk = New System.Windows.Forms.CheckBox
		Me.EncOpts = New System.Windows.Forms.ComboBox
		Me.TimeStampChk = New System.Windows.Forms.CheckBox
		Me.createBakChk = New System.Windows.Forms.CheckBox
		Me.TabPage3 = New System.Windows.Forms.TabPage
		Me.SelHighFontBtn = New System.Windows.Forms.Button
		Me.HighFontLbl = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.SelFontBtn = New System.Windows.Forms.Button
		Me.PrevFontLbl = New System.Windows.Forms.Label
		Me.WordWrapChk = New System.Windows.Forms.CheckBox
		Me.altHiliteBackBtn = New System.Windows.Forms.Button
		Me.Label9 = New System.Windows.Forms.Label
		Me.PrevColorBtn = New System.Windows.Forms.Button
		Me.Label7 = New System.Windows.Forms.Label
		Me.hiliteBackBtn = New System.Windows.Forms.Button
		Me.Label3 = New System.Windows.Forms.Label
		Me.HilitecolorBtn = New System.Windows.Forms.Button
		Me.Label8 = New System.Windows.Forms.Label
		Me.LineNosChk = New System.Windows.Forms.CheckBox
		Me.BetPrevTxt = New System.Windows.Forms.TextBox
		Me.EndPrevTxt = New System.Windows.Forms.TextBox
		Me.HppTxt = New System.Windows.Forms.TextBox
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.TabPage5 = New System.Windows.Forms.TabPage
		Me.ReplaceSpecialChk = New System.Windows.Forms.CheckBox
		Me.IndentChk = New System.Windows.Forms.CheckBox
		Me.CultureInvChk = New System.Windows.Forms.CheckBox
		Me.Label12 = New System.Windows.Forms.Label
		Me.ECMAChk = New System.Windows.Forms.CheckBox
		Me.TabPage4 = New System.Windows.Forms.TabPage
		Me.ClearAllBtn = New System.Windows.Forms.Button
		Me.Button4 = New System.Windows.Forms.Button
		Me.Label11 = New System.Windows.Forms.Label
		Me.LoggingChk = New System.Windows.Forms.CheckBox
		Me.Button3 = New System.Windows.Forms.Button
		Me.MaxComboTxt = New System.Windows.Forms.TextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Button1 = New System.Windows.Forms.Button
		Me.Button2 = New System.Windows.Forms.Button
		Me.cmdClearFindHist = New System.Windows.Forms.Button
		Me.cmdClearRepHist = New System.Windows.Forms.Button
		Me.cmdClearfolderHist = New System.Windows.Forms.Button
		Me.TabPage6 = New System.Windows.Forms.TabPage
		Me.OWAppTxt = New System.Windows.Forms.TextBox
		Me.Label16 = New System.Windows.Forms.Label
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.DblClick_AppParamsTxt = New System.Windows.Forms.TextBox
		Me.RadioButtonOpenDefault = New System.Windows.Forms.RadioButton
		Me.Label15 = New System.Windows.Forms.Label
		Me.RadioButtonOpenProg = New System.Windows.Forms.RadioButton
		Me.DblClick_AppTxt = New System.Windows.Forms.TextBox
		Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
		Me.FontDialog1 = New System.Windows.Forms.FontDialog
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
		Me.TabControl1.SuspendLayout()
		Me.TabPage1.SuspendLayout()
		Me.TabPage2.SuspendLayout()
		Me.TabPage3.SuspendLayout()
		Me.TabPage5.SuspendLayout()
		Me.TabPage4.SuspendLayout()
		Me.TabPage6.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.SuspendLayout()
		'
		'DblClick_AppBtn
		'
		Me.DblClick_AppBtn.AccessibleName = "Select external app button"
		Me.DblClick_AppBtn.Location = New System.Drawing.Point(367, 78)
		Me.DblClick_AppBtn.Name = "DblClick_AppBtn"
		Me.DblClick_AppBtn.Size = New System.Drawing.Size(31, 23)
		Me.DblClick_AppBtn.TabIndex = 3
		Me.DblClick_AppBtn.Text = "..."
		Me.ToolTip1.SetToolTip(Me.DblClick_AppBtn, "Select App")
		Me.DblClick_AppBtn.UseVisualStyleBackColor = True
		'
		'CmdApply
		'
		Me.CmdApply.Location = New System.Drawing.Point(138, 356)
		Me.CmdApply.Name = "CmdApply"
		Me.CmdApply.Size = New System.Drawing.Size(89, 25)
		Me.CmdApply.TabIndex = 2
		Me.CmdApply.Text = "Apply"
		'
		'CmdCancel
		'
		Me.CmdCancel.Location = New System.Drawing.Point(238, 356)
		Me.CmdCancel.Name = "CmdCancel"
		Me.CmdCancel.Size = New System.Drawing.Size(89, 25)
		Me.CmdCancel.TabIndex = 3
		Me.CmdCancel.Text = "Cancel"
		'
		'CmdOK
		'
		Me.CmdOK.Location = New System.Drawing.Point(42, 356)
		Me.CmdOK.Name = "CmdOK"
		Me.CmdOK.Size = New System.Drawing.Size(89, 25)
		Me.CmdOK.TabIndex = 1
		Me.CmdOK.Text = "OK"
		'
		'TabControl1
		'
		Me.TabControl1.Controls.Add(Me.TabPage1)
		Me.TabControl1.Controls.Add(Me.TabPage2)
		Me.TabControl1.Controls.Add(Me.TabPage3)
		Me.TabControl1.Controls.Add(Me.TabPage5)
		Me.TabControl1.Controls.Add(Me.TabPage4)
		Me.TabControl1.Controls.Add(Me.TabPage6)
		Me.TabControl1.Location = New System.Drawing.Point(25, 20)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(475, 316)
		Me.TabControl1.TabIndex = 0
		'
		'TabPage1
		'
		Me.TabPage1.Controls.Add(Me.Label19)
		Me.TabPage1.Controls.Add(Me.Label18)
		Me.TabPage1.Controls.Add(Me.FNExtractChk)
		Me.TabPage1.Controls.Add(Me.Label10)
		Me.TabPage1.Controls.Add(Me.LineEndTypeCombo)
		Me.TabPage1.Controls.Add(Me.splashChk)
		Me.TabPage1.Controls.Add(Me.BinFileRead)
		Me.TabPage1.Controls.Add(Me.ClearTxtChk)
		Me.TabPage1.Location = New System.Drawing.Point(4, 23)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage1.Size = New System.Drawing.Size(467, 289)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "General"
		Me.TabPage1.UseVisualStyleBackColor = True
		'
		'Label19
		'
		Me.Label19.AutoSize = True
		Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.ForeColor = System.Drawing.Color.Black
		Me.Label19.Location = New System.Drawing.Point(10, 136)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(61, 14)
		Me.Label19.TabIndex = 44
		Me.Label19.Text = "Advanced"
		'
		'Label18
		'
		Me.Label18.AutoSize = True
		Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.Color.Black
		Me.Label18.Location = New System.Drawing.Point(10, 59)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(44, 14)
		Me.Label18.TabIndex = 43
		Me.Label18.Text = "Extract"
		'
		'FNExtractChk
		'
		Me.FNExtractChk.AutoSize = True
		Me.FNExtractChk.BackColor = System.Drawing.Color.Transparent
		Me.FNExtractChk.Cursor = System.Windows.Forms.Cursors.Default
		Me.FNExtractChk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FNExtractChk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FNExtractChk.Location = New System.Drawing.Point(13, 99)
		Me.FNExtractChk.Name = "FNExtractChk"
		Me.FNExtractChk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FNExtractChk.Size = New System.Drawing.Size(235, 18)
		Me.FNExtractChk.TabIndex = 2
		Me.FNExtractChk.Text = "Add filenames to scratchpad during Extract"
		Me.FNExtractChk.UseVisualStyleBackColor = False
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.Location = New System.Drawing.Point(10, 180)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(146, 14)
		Me.Label10.TabIndex = 4
		Me.Label10.Text = "Internal Editor Line End Type:"
		'
		'LineEndTypeCombo
		'
		Me.LineEndTypeCombo.AccessibleName = "Internal editor line type list"
		Me.LineEndTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.LineEndTypeCombo.FormattingEnabled = True
		Me.LineEndTypeCombo.Items.AddRange(New Object() {"CRLF", "LF", "CR"})
		Me.LineEndTypeCombo.Location = New System.Drawing.Point(178, 177)
		Me.LineEndTypeCombo.Name = "LineEndTypeCombo"
		Me.LineEndTypeCombo.Size = New System.Drawing.Size(82, 22)
		Me.LineEndTypeCombo.TabIndex = 5
		'
		'splashChk
		'
		Me.splashChk.AutoSize = True
		Me.splashChk.BackColor = System.Drawing.Color.Transparent
		Me.splashChk.Checked = True
		Me.splashChk.CheckState = System.Windows.Forms.CheckState.Checked
		Me.splashChk.Cursor = System.Windows.Forms.Cursors.Default
		Me.splashChk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.splashChk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.splashChk.Location = New System.Drawing.Point(11, 25)
		Me.splashChk.Name = "splashChk"
		Me.splashChk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.splashChk.Size = New System.Drawing.Size(91, 18)
		Me.splashChk.TabIndex = 0
		Me.splashChk.Text = "Show Splash"
		Me.splashChk.UseVisualStyleBackColor = False
		'
		'BinFileRead
		'
		Me.BinFileRead.AutoSize = True
		Me.BinFileRead.BackColor = System.Drawing.Color.Transparent
		Me.BinFileRead.Cursor = System.Windows.Forms.Cursors.Default
		Me.BinFileRead.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BinFileRead.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BinFileRead.Location = New System.Drawing.Point(11, 159)
		Me.BinFileRead.Name = "BinFileRead"
		Me.BinFileRead.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BinFileRead.Size = New System.Drawing.Size(161, 18)
		Me.BinFileRead.TabIndex = 3
		Me.BinFileRead.Text = "Binary File Read/Write Mode"
		Me.BinFileRead.UseVisualStyleBackColor = False
		'
		'ClearTxtChk
		'
		Me.ClearTxtChk.AutoSize = True
		Me.ClearTxtChk.BackColor = System.Drawing.Color.Transparent
		Me.ClearTxtChk.Cursor = System.Windows.Forms.Cursors.Default
		Me.ClearTxtChk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ClearTxtChk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ClearTxtChk.Location = New System.Drawing.Point(13, 76)
		Me.ClearTxtChk.Name = "ClearTxtChk"
		Me.ClearTxtChk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClearTxtChk.Size = New System.Drawing.Size(208, 18)
		Me.ClearTxtChk.TabIndex = 1
		Me.ClearTxtChk.Text = "Clear scratchpad before each extract"
		Me.ClearTxtChk.UseVisualStyleBackColor = False
		'
		'TabPage2
		'
		Me.TabPage2.Controls.Add(Me.Label20)
		Me.TabPage2.Controls.Add(Me.PromptConfChk)
		Me.TabPage2.Controls.Add(Me.EncOpts)
		Me.TabPage2.Controls.Add(Me.TimeStampChk)
		Me.TabPage2.Controls.Add(Me.createBakChk)
		Me.TabPage2.Location = New System.Drawing.Point(4, 23)
		Me.TabPage2.Name = "TabPage2"
		Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage2.Size = New System.Drawing.Size(467, 289)
		Me.TabPage2.TabIndex = 1
		Me.TabPage2.Text = "Replace"
		Me.TabPage2.UseVisualStyleBackColor = True
		'
		'Label20
		'
		Me.Label20.AutoSize = True
		Me.Label20.Location = New System.Drawing.Point(13, 105)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(89, 14)
		Me.Label20.TabIndex = 3
		Me.Label20.Text = "Output Encoding:"
		'
		'PromptConfChk
		'
		Me.PromptConfChk.AutoSize = True
		Me.PromptConfChk.BackColor = System.Drawing.Color.Transparent
		Me.PromptConfChk.Cursor = System.Windows.Forms.Cursors.Default
		Me.PromptConfChk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PromptConfChk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PromptConfChk.Location = New System.Drawing.Point(13, 22)
		Me.PromptConfChk.Name = "PromptConfChk"
		Me.PromptConfChk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PromptConfChk.Size = New System.Drawing.Size(317, 18)
		Me.PromptConfChk.TabIndex = 0
		Me.PromptConfChk.Text = "Display number of replacements and prompt for confirmation"
		Me.PromptConfChk.UseVisualStyleBackColor = False
		'
		'EncOpts
		'
		Me.EncOpts.AccessibleName = "Output encoding list"
		Me.EncOpts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.EncOpts.FormattingEnabled = True
		Me.EncOpts.Location = New System.Drawing.Point(108, 102)
		Me.EncOpts.Name = "EncOpts"
		Me.EncOpts.Size = New System.Drawing.Size(234, 22)
		Me.EncOpts.TabIndex = 4
		'
		'TimeStampChk
		'
		Me.TimeStampChk.BackColor = System.Drawing.Color.Transparent
		Me.TimeStampChk.Cursor = System.Windows.Forms.Cursors.Default
		Me.TimeStampChk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TimeStampChk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TimeStampChk.Location = New System.Drawing.Point(13, 66)
		Me.TimeStampChk.Name = "TimeStampChk"
		Me.TimeStampChk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TimeStampChk.Size = New System.Drawing.Size(249, 22)
		Me.TimeStampChk.TabIndex = 2
		Me.TimeStampChk.Text = "Retain existing Date Modified stamp."
		Me.TimeStampChk.UseVisualStyleBackColor = False
		'
		'createBakChk
		'
		Me.createBakChk.BackColor = System.Drawing.Color.Transparent
		Me.createBakChk.Cursor = System.Windows.Forms.Cursors.Default
		Me.createBakChk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.createBakChk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.createBakChk.Location = New System.Drawing.Point(13, 44)
		Me.createBakChk.Name = "createBakChk"
		Me.createBakChk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.createBakChk.Size = New System.Drawing.Size(249, 22)
		Me.createBakChk.TabIndex = 1
		Me.createBakChk.Text = "Create .BAK (backup) files when replacing."
		Me.createBakChk.UseVisualStyleBackColor = False
		'
		'TabPage3
		'
		Me.TabPage3.Controls.Add(Me.SelHighFontBtn)
		Me.TabPage3.Controls.Add(Me.HighFontLbl)
		Me.TabPage3.Controls.Add(Me.Label13)
		Me.TabPage3.Controls.Add(Me.SelFontBtn)
		Me.TabPage3.Controls.Add(Me.PrevFontLbl)
		Me.TabPage3.Controls.Add(Me.WordWrapChk)
		Me.TabPage3.Controls.Add(Me.altHiliteBackBtn)
		Me.TabPage3.Controls.Add(Me.Label9)
		Me.TabPage3.Controls.Add(Me.PrevColorBtn)
		Me.TabPage3.Controls.Add(Me.Label7)
		Me.TabPage3.Controls.Add(Me.hiliteBackBtn)
		Me.TabPage3.Controls.Add(Me.Label3)
		Me.TabPage3.Controls.Add(Me.HilitecolorBtn)
		Me.TabPage3.Controls.Add(Me.Label8)
		Me.TabPage3.Controls.Add(Me.LineNosChk)
		Me.TabPage3.Controls.Add(Me.BetPrevTxt)
		Me.TabPage3.Controls.Add(Me.EndPrevTxt)
		Me.TabPage3.Controls.Add(Me.HppTxt)
		Me.TabPage3.Controls.Add(Me.Label6)
		Me.TabPage3.Controls.Add(Me.Label5)
		Me.TabPage3.Controls.Add(Me.Label4)
		Me.TabPage3.Location = New System.Drawing.Point(4, 23)
		Me.TabPage3.Name = "TabPage3"
		Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage3.Size = New System.Drawing.Size(467, 289)
		Me.TabPage3.TabIndex = 2
		Me.TabPage3.Text = "Preview"
		Me.TabPage3.UseVisualStyleBackColor = True
		'
		'SelHighFontBtn
		'
		Me.SelHighFontBtn.AccessibleName = "Select hilight font"
		Me.SelHighFontBtn.Image = CType(resources.GetObject("SelHighFontBtn.Image"), System.Drawing.Image)
		Me.SelHighFontBtn.Location = New System.Drawing.Point(125, 187)
		Me.SelHighFontBtn.Name = "SelHighFontBtn"
		Me.SelHighFontBtn.Size = New System.Drawing.Size(28, 21)
		Me.SelHighFontBtn.TabIndex = 7
		Me.SelHighFontBtn.UseVisualStyleBackColor = True
		'
		'HighFontLbl
		'
		Me.HighFontLbl.AutoSize = True
		Me.HighFontLbl.Location = New System.Drawing.Point(156, 190)
		Me.HighFontLbl.Name = "HighFontLbl"
		Me.HighFontLbl.Size = New System.Drawing.Size(74, 14)
		Me.HighFontLbl.TabIndex = 47
		Me.HighFontLbl.Text = "xxx (10 Point)"
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.Color.Transparent
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.Color.Black
		Me.Label13.Location = New System.Drawing.Point(46, 190)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(74, 14)
		Me.Label13.TabIndex = 46
		Me.Label13.Text = "Highlight Font:"
		'
		'SelFontBtn
		'
		Me.SelFontBtn.AccessibleName = "Select preview font"
		Me.SelFontBtn.Image = CType(resources.GetObject("SelFontBtn.Image"), System.Drawing.Image)
		Me.SelFontBtn.Location = New System.Drawing.Point(125, 124)
		Me.SelFontBtn.Name = "SelFontBtn"
		Me.SelFontBtn.Size = New System.Drawing.Size(28, 21)
		Me.SelFontBtn.TabIndex = 5
		Me.SelFontBtn.UseVisualStyleBackColor = True
		'
		'PrevFontLbl
		'
		Me.PrevFontLbl.AutoSize = True
		Me.PrevFontLbl.Location = New System.Drawing.Point(156, 127)
		Me.PrevFontLbl.Name = "PrevFontLbl"
		Me.PrevFontLbl.Size = New System.Drawing.Size(74, 14)
		Me.PrevFontLbl.TabIndex = 44
		Me.PrevFontLbl.Text = "xxx (10 Point)"
		'
		'WordWrapChk
		'
		Me.WordWrapChk.AutoSize = True
		Me.WordWrapChk.Location = New System.Drawing.Point(161, 87)
		Me.WordWrapChk.Name = "WordWrapChk"
		Me.WordWrapChk.Size = New System.Drawing.Size(81, 18)
		Me.WordWrapChk.TabIndex = 4
		Me.WordWrapChk.Text = "Word Wrap"
		Me.WordWrapChk.UseVisualStyleBackColor = True
		'
		'altHiliteBackBtn
		'
		Me.altHiliteBackBtn.AccessibleName = "Highlight background (2)"
		Me.altHiliteBackBtn.Location = New System.Drawing.Point(159, 241)
		Me.altHiliteBackBtn.Name = "altHiliteBackBtn"
		Me.altHiliteBackBtn.Size = New System.Drawing.Size(28, 21)
		Me.altHiliteBackBtn.TabIndex = 10
		Me.altHiliteBackBtn.Text = "2"
		Me.altHiliteBackBtn.UseVisualStyleBackColor = True
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.Color.Transparent
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.Color.Black
		Me.Label9.Location = New System.Drawing.Point(12, 151)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(108, 14)
		Me.Label9.TabIndex = 40
		Me.Label9.Text = "Preview Text Colour:"
		'
		'PrevColorBtn
		'
		Me.PrevColorBtn.AccessibleName = "Select preview colour"
		Me.PrevColorBtn.Location = New System.Drawing.Point(125, 151)
		Me.PrevColorBtn.Name = "PrevColorBtn"
		Me.PrevColorBtn.Size = New System.Drawing.Size(28, 21)
		Me.PrevColorBtn.TabIndex = 6
		Me.PrevColorBtn.UseVisualStyleBackColor = True
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.Color.Black
		Me.Label7.Location = New System.Drawing.Point(12, 244)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(111, 14)
		Me.Label7.TabIndex = 38
		Me.Label7.Text = "Highlight Background:"
		'
		'hiliteBackBtn
		'
		Me.hiliteBackBtn.AccessibleName = "Hlight background (1)"
		Me.hiliteBackBtn.Location = New System.Drawing.Point(125, 241)
		Me.hiliteBackBtn.Name = "hiliteBackBtn"
		Me.hiliteBackBtn.Size = New System.Drawing.Size(28, 21)
		Me.hiliteBackBtn.TabIndex = 9
		Me.hiliteBackBtn.Text = "1"
		Me.hiliteBackBtn.UseVisualStyleBackColor = True
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.Color.Black
		Me.Label3.Location = New System.Drawing.Point(15, 217)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(108, 14)
		Me.Label3.TabIndex = 36
		Me.Label3.Text = "Highlight Text Colour:"
		'
		'HilitecolorBtn
		'
		Me.HilitecolorBtn.AccessibleName = "Select Hilight text color"
		Me.HilitecolorBtn.Location = New System.Drawing.Point(125, 214)
		Me.HilitecolorBtn.Name = "HilitecolorBtn"
		Me.HilitecolorBtn.Size = New System.Drawing.Size(28, 21)
		Me.HilitecolorBtn.TabIndex = 8
		Me.HilitecolorBtn.UseVisualStyleBackColor = True
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.Color.Black
		Me.Label8.Location = New System.Drawing.Point(46, 125)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(74, 14)
		Me.Label8.TabIndex = 34
		Me.Label8.Text = "Preview Font:"
		'
		'LineNosChk
		'
		Me.LineNosChk.AutoSize = True
		Me.LineNosChk.BackColor = System.Drawing.Color.Transparent
		Me.LineNosChk.Cursor = System.Windows.Forms.Cursors.Default
		Me.LineNosChk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LineNosChk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LineNosChk.Location = New System.Drawing.Point(29, 87)
		Me.LineNosChk.Name = "LineNosChk"
		Me.LineNosChk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LineNosChk.Size = New System.Drawing.Size(124, 18)
		Me.LineNosChk.TabIndex = 3
		Me.LineNosChk.Text = "Show Line Numbers"
		Me.LineNosChk.UseVisualStyleBackColor = False
		'
		'BetPrevTxt
		'
		Me.BetPrevTxt.AcceptsReturn = True
		Me.BetPrevTxt.AccessibleName = "Max chars to show between found texts"
		Me.BetPrevTxt.BackColor = System.Drawing.SystemColors.Window
		Me.BetPrevTxt.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.BetPrevTxt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BetPrevTxt.ForeColor = System.Drawing.SystemColors.WindowText
		Me.BetPrevTxt.Location = New System.Drawing.Point(25, 53)
		Me.BetPrevTxt.MaxLength = 0
		Me.BetPrevTxt.Name = "BetPrevTxt"
		Me.BetPrevTxt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BetPrevTxt.Size = New System.Drawing.Size(57, 20)
		Me.BetPrevTxt.TabIndex = 2
		'
		'EndPrevTxt
		'
		Me.EndPrevTxt.AcceptsReturn = True
		Me.EndPrevTxt.AccessibleName = "Max chars to show around text"
		Me.EndPrevTxt.BackColor = System.Drawing.SystemColors.Window
		Me.EndPrevTxt.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.EndPrevTxt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EndPrevTxt.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EndPrevTxt.Location = New System.Drawing.Point(25, 37)
		Me.EndPrevTxt.MaxLength = 0
		Me.EndPrevTxt.Name = "EndPrevTxt"
		Me.EndPrevTxt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EndPrevTxt.Size = New System.Drawing.Size(57, 20)
		Me.EndPrevTxt.TabIndex = 1
		'
		'HppTxt
		'
		Me.HppTxt.AcceptsReturn = True
		Me.HppTxt.AccessibleName = "Max hits per file"
		Me.HppTxt.BackColor = System.Drawing.SystemColors.Window
		Me.HppTxt.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.HppTxt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.HppTxt.ForeColor = System.Drawing.SystemColors.WindowText
		Me.HppTxt.Location = New System.Drawing.Point(25, 21)
		Me.HppTxt.MaxLength = 0
		Me.HppTxt.Name = "HppTxt"
		Me.HppTxt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HppTxt.Size = New System.Drawing.Size(57, 20)
		Me.HppTxt.TabIndex = 0
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(92, 53)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(169, 17)
		Me.Label6.TabIndex = 30
		Me.Label6.Text = "Max chars between found texts"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(90, 37)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(177, 17)
		Me.Label5.TabIndex = 29
		Me.Label5.Text = "Max chars before / after found text"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(90, 21)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(229, 17)
		Me.Label4.TabIndex = 28
		Me.Label4.Text = "Max Number of hits per page / per file"
		'
		'TabPage5
		'
		Me.TabPage5.Controls.Add(Me.ReplaceSpecialChk)
		Me.TabPage5.Controls.Add(Me.IndentChk)
		Me.TabPage5.Controls.Add(Me.CultureInvChk)
		Me.TabPage5.Controls.Add(Me.Label12)
		Me.TabPage5.Controls.Add(Me.ECMAChk)
		Me.TabPage5.Location = New System.Drawing.Point(4, 23)
		Me.TabPage5.Name = "TabPage5"
		Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage5.Size = New System.Drawing.Size(467, 289)
		Me.TabPage5.TabIndex = 4
		Me.TabPage5.Text = "Regular Expressions"
		Me.TabPage5.UseVisualStyleBackColor = True
		'
		'ReplaceSpecialChk
		'
		Me.ReplaceSpecialChk.AutoSize = True
		Me.ReplaceSpecialChk.BackColor = System.Drawing.Color.Transparent
		Me.ReplaceSpecialChk.Cursor = System.Windows.Forms.Cursors.Default
		Me.ReplaceSpecialChk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ReplaceSpecialChk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ReplaceSpecialChk.Location = New System.Drawing.Point(13, 105)
		Me.ReplaceSpecialChk.Name = "ReplaceSpecialChk"
		Me.ReplaceSpecialChk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ReplaceSpecialChk.Size = New System.Drawing.Size(450, 18)
		Me.ReplaceSpecialChk.TabIndex = 3
		Me.ReplaceSpecialChk.Text = "Substitute /r /n and /t with line breaks and tabs in Replace expression. (Use / t" & _
			"o escape)"
		Me.ReplaceSpecialChk.UseVisualStyleBackColor = False
		'
		'IndentChk
		'
		Me.IndentChk.AutoSize = True
		Me.IndentChk.Location = New System.Drawing.Point(13, 84)
		Me.IndentChk.Name = "IndentChk"
		Me.IndentChk.Size = New System.Drawing.Size(271, 18)
		Me.IndentChk.TabIndex = 2
		Me.IndentChk.Text = "Indented RegEx (Linebreaks and Tabs are ignored)"
		Me.IndentChk.UseVisualStyleBackColor = True
		'
		'CultureInvChk
		'
		Me.CultureInvChk.AutoSize = True
		Me.CultureInvChk.Location = New System.Drawing.Point(13, 63)
		Me.CultureInvChk.Name = "CultureInvChk"
		Me.CultureInvChk.Size = New System.Drawing.Size(104, 18)
		Me.CultureInvChk.TabIndex = 1
		Me.CultureInvChk.Text = "Culture Invariant"
		Me.CultureInvChk.UseVisualStyleBackColor = True
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.Color.Black
		Me.Label12.Location = New System.Drawing.Point(10, 18)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(227, 14)
		Me.Label12.TabIndex = 39
		Me.Label12.Text = "Regular Expressions Advanced Settings"
		'
		'ECMAChk
		'
		Me.ECMAChk.AutoSize = True
		Me.ECMAChk.Location = New System.Drawing.Point(13, 42)
		Me.ECMAChk.Name = "ECMAChk"
		Me.ECMAChk.Size = New System.Drawing.Size(174, 18)
		Me.ECMAChk.TabIndex = 0
		Me.ECMAChk.Text = "ECMAScript Compatibility Mode"
		Me.ECMAChk.UseVisualStyleBackColor = True
		'
		'TabPage4
		'
		Me.TabPage4.Controls.Add(Me.ClearAllBtn)
		Me.TabPage4.Controls.Add(Me.Button4)
		Me.TabPage4.Controls.Add(Me.Label11)
		Me.TabPage4.Controls.Add(Me.LoggingChk)
		Me.TabPage4.Controls.Add(Me.Button3)
		Me.TabPage4.Controls.Add(Me.MaxComboTxt)
		Me.TabPage4.Controls.Add(Me.Label2)
		Me.TabPage4.Controls.Add(Me.Label1)
		Me.TabPage4.Controls.Add(Me.Button1)
		Me.TabPage4.Controls.Add(Me.Button2)
		Me.TabPage4.Controls.Add(Me.cmdClearFindHist)
		Me.TabPage4.Controls.Add(Me.cmdClearRepHist)
		Me.TabPage4.Controls.Add(Me.cmdClearfolderHist)
		Me.TabPage4.Location = New System.Drawing.Point(4, 23)
		Me.TabPage4.Name = "TabPage4"
		Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage4.Size = New System.Drawing.Size(467, 289)
		Me.TabPage4.TabIndex = 3
		Me.TabPage4.Text = "History"
		Me.TabPage4.UseVisualStyleBackColor = True
		'
		'ClearAllBtn
		'
		Me.ClearAllBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ClearAllBtn.Location = New System.Drawing.Point(20, 92)
		Me.ClearAllBtn.Name = "ClearAllBtn"
		Me.ClearAllBtn.Size = New System.Drawing.Size(121, 25)
		Me.ClearAllBtn.TabIndex = 2
		Me.ClearAllBtn.Text = "Clear All"
		'
		'Button4
		'
		Me.Button4.Location = New System.Drawing.Point(274, 123)
		Me.Button4.Name = "Button4"
		Me.Button4.Size = New System.Drawing.Size(121, 25)
		Me.Button4.TabIndex = 9
		Me.Button4.Text = "Clear Fuzzy Find"
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.Color.Black
		Me.Label11.Location = New System.Drawing.Point(17, 225)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(52, 14)
		Me.Label11.TabIndex = 33
		Me.Label11.Text = "Logging"
		'
		'LoggingChk
		'
		Me.LoggingChk.AutoSize = True
		Me.LoggingChk.Enabled = False
		Me.LoggingChk.Location = New System.Drawing.Point(20, 242)
		Me.LoggingChk.Name = "LoggingChk"
		Me.LoggingChk.Size = New System.Drawing.Size(99, 18)
		Me.LoggingChk.TabIndex = 10
		Me.LoggingChk.Text = "Enable Logging"
		Me.LoggingChk.UseVisualStyleBackColor = True
		'
		'Button3
		'
		Me.Button3.Location = New System.Drawing.Point(147, 185)
		Me.Button3.Name = "Button3"
		Me.Button3.Size = New System.Drawing.Size(121, 25)
		Me.Button3.TabIndex = 8
		Me.Button3.Text = "Clear Files"
		'
		'MaxComboTxt
		'
		Me.MaxComboTxt.AcceptsReturn = True
		Me.MaxComboTxt.AccessibleName = "Max items in drop-down histories"
		Me.MaxComboTxt.BackColor = System.Drawing.SystemColors.Window
		Me.MaxComboTxt.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.MaxComboTxt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MaxComboTxt.ForeColor = System.Drawing.SystemColors.WindowText
		Me.MaxComboTxt.Location = New System.Drawing.Point(20, 27)
		Me.MaxComboTxt.MaxLength = 0
		Me.MaxComboTxt.Name = "MaxComboTxt"
		Me.MaxComboTxt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MaxComboTxt.Size = New System.Drawing.Size(45, 20)
		Me.MaxComboTxt.TabIndex = 0
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(71, 30)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(190, 14)
		Me.Label2.TabIndex = 1
		Me.Label2.Text = "Maximum items in drop down histories"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.Black
		Me.Label1.Location = New System.Drawing.Point(17, 69)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(89, 14)
		Me.Label1.TabIndex = 21
		Me.Label1.Text = "Clear Histories"
		'
		'Button1
		'
		Me.Button1.Location = New System.Drawing.Point(20, 154)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(121, 25)
		Me.Button1.TabIndex = 4
		Me.Button1.Text = "Clear Reg Ex"
		'
		'Button2
		'
		Me.Button2.Location = New System.Drawing.Point(147, 154)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(121, 25)
		Me.Button2.TabIndex = 7
		Me.Button2.Text = "Clear Reg Ex Replace"
		'
		'cmdClearFindHist
		'
		Me.cmdClearFindHist.Location = New System.Drawing.Point(20, 123)
		Me.cmdClearFindHist.Name = "cmdClearFindHist"
		Me.cmdClearFindHist.Size = New System.Drawing.Size(121, 25)
		Me.cmdClearFindHist.TabIndex = 3
		Me.cmdClearFindHist.Text = "Clear Find"
		'
		'cmdClearRepHist
		'
		Me.cmdClearRepHist.Location = New System.Drawing.Point(147, 123)
		Me.cmdClearRepHist.Name = "cmdClearRepHist"
		Me.cmdClearRepHist.Size = New System.Drawing.Size(121, 25)
		Me.cmdClearRepHist.TabIndex = 6
		Me.cmdClearRepHist.Text = "Clear Replace"
		'
		'cmdClearfolderHist
		'
		Me.cmdClearfolderHist.Location = New System.Drawing.Point(20, 185)
		Me.cmdClearfolderHist.Name = "cmdClearfolderHist"
		Me.cmdClearfolderHist.Size = New System.Drawing.Size(121, 25)
		Me.cmdClearfolderHist.TabIndex = 5
		Me.cmdClearfolderHist.Text = "Clear Folders"
		'
		'TabPage6
		'
		Me.TabPage6.Controls.Add(Me.OWAppTxt)
		Me.TabPage6.Controls.Add(Me.Label16)
		Me.TabPage6.Controls.Add(Me.GroupBox1)
		Me.TabPage6.Location = New System.Drawing.Point(4, 23)
		Me.TabPage6.Name = "TabPage6"
		Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage6.Size = New System.Drawing.Size(467, 289)
		Me.TabPage6.TabIndex = 5
		Me.TabPage6.Text = "External Programs"
		Me.TabPage6.UseVisualStyleBackColor = True
		'
		'OWAppTxt
		'
		Me.OWAppTxt.Location = New System.Drawing.Point(32, 254)
		Me.OWAppTxt.Name = "OWAppTxt"
		Me.OWAppTxt.ReadOnly = True
		Me.OWAppTxt.Size = New System.Drawing.Size(413, 20)
		Me.OWAppTxt.TabIndex = 0
		'
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.Color.Black
		Me.Label16.Location = New System.Drawing.Point(29, 237)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(244, 14)
		Me.Label16.TabIndex = 47
		Me.Label16.Text = "Current Right-Click 'Open With' Application:"
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.Label17)
		Me.GroupBox1.Controls.Add(Me.Label14)
		Me.GroupBox1.Controls.Add(Me.DblClick_AppParamsTxt)
		Me.GroupBox1.Controls.Add(Me.RadioButtonOpenDefault)
		Me.GroupBox1.Controls.Add(Me.Label15)
		Me.GroupBox1.Controls.Add(Me.RadioButtonOpenProg)
		Me.GroupBox1.Controls.Add(Me.DblClick_AppBtn)
		Me.GroupBox1.Controls.Add(Me.DblClick_AppTxt)
		Me.GroupBox1.Location = New System.Drawing.Point(13, 9)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(432, 216)
		Me.GroupBox1.TabIndex = 46
		Me.GroupBox1.TabStop = False
		'
		'Label17
		'
		Me.Label17.ForeColor = System.Drawing.Color.DimGray
		Me.Label17.Location = New System.Drawing.Point(35, 142)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(363, 51)
		Me.Label17.TabIndex = 5
		Me.Label17.Text = "You can insert values into the parameters using the following:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[File] - Filename" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Line" & _
			"] - Line number of first search hit" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.Color.Black
		Me.Label14.Location = New System.Drawing.Point(16, 16)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(180, 14)
		Me.Label14.TabIndex = 40
		Me.Label14.Text = "File List Double-Click Behaviour"
		'
		'DblClick_AppParamsTxt
		'
		Me.DblClick_AppParamsTxt.AccessibleName = "Additional command line parameters"
		Me.DblClick_AppParamsTxt.Location = New System.Drawing.Point(38, 119)
		Me.DblClick_AppParamsTxt.Name = "DblClick_AppParamsTxt"
		Me.DblClick_AppParamsTxt.Size = New System.Drawing.Size(323, 20)
		Me.DblClick_AppParamsTxt.TabIndex = 4
		'
		'RadioButtonOpenDefault
		'
		Me.RadioButtonOpenDefault.AutoSize = True
		Me.RadioButtonOpenDefault.Checked = True
		Me.RadioButtonOpenDefault.Location = New System.Drawing.Point(19, 33)
		Me.RadioButtonOpenDefault.Name = "RadioButtonOpenDefault"
		Me.RadioButtonOpenDefault.Size = New System.Drawing.Size(167, 18)
		Me.RadioButtonOpenDefault.TabIndex = 0
		Me.RadioButtonOpenDefault.TabStop = True
		Me.RadioButtonOpenDefault.Text = "Open Using Windows Default"
		Me.RadioButtonOpenDefault.UseVisualStyleBackColor = True
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.Location = New System.Drawing.Point(35, 102)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(188, 14)
		Me.Label15.TabIndex = 44
		Me.Label15.Text = "Additional Command Line Parameters:"
		'
		'RadioButtonOpenProg
		'
		Me.RadioButtonOpenProg.AutoSize = True
		Me.RadioButtonOpenProg.Location = New System.Drawing.Point(19, 57)
		Me.RadioButtonOpenProg.Name = "RadioButtonOpenProg"
		Me.RadioButtonOpenProg.Size = New System.Drawing.Size(188, 18)
		Me.RadioButtonOpenProg.TabIndex = 1
		Me.RadioButtonOpenProg.Text = "Open Using Specified Application:"
		Me.RadioButtonOpenProg.UseVisualStyleBackColor = True
		'
		'DblClick_AppTxt
		'
		Me.DblClick_AppTxt.AccessibleName = "External app name"
		Me.DblClick_AppTxt.Location = New System.Drawing.Point(38, 79)
		Me.DblClick_AppTxt.Name = "DblClick_AppTxt"
		Me.DblClick_AppTxt.Size = New System.Drawing.Size(323, 20)
		Me.DblClick_AppTxt.TabIndex = 2
		'
		'OpenFileDialog1
		'
		Me.OpenFileDialog1.FileName = "OpenFileDialog1"
		'
		'frmOptions
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(526, 407)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.CmdApply)
		Me.Controls.Add(Me.CmdCancel)
		Me.Controls.Add(Me.CmdOK)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(171, 100)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmOptions"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Options"
		Me.TabControl1.ResumeLayout(False)
		Me.TabPage1.ResumeLayout(False)
		Me.TabPage1.PerformLayout()
		Me.TabPage2.ResumeLayout(False)
		Me.TabPage2.PerformLayout()
		Me.TabPage3.ResumeLayout(False)
		Me.TabPage3.PerformLayout()
		Me.TabPage5.ResumeLayout(False)
		Me.TabPage5.PerformLayout()
		Me.TabPage4.ResumeLayout(False)
		Me.TabPage4.PerformLayout()
		Me.TabPage6.ResumeLayout(False)
		Me.TabPage6.PerformLayout()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents ClearTxtChk As System.Windows.Forms.CheckBox
	Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
	Public WithEvents TimeStampChk As System.Windows.Forms.CheckBox
	Public WithEvents createBakChk As System.Windows.Forms.CheckBox
	Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents LineNosChk As System.Windows.Forms.CheckBox
	Public WithEvents BetPrevTxt As System.Windows.Forms.TextBox
	Public WithEvents EndPrevTxt As System.Windows.Forms.TextBox
	Public WithEvents HppTxt As System.Windows.Forms.TextBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
	Public WithEvents cmdClearFindHist As System.Windows.Forms.Button
	Public WithEvents cmdClearRepHist As System.Windows.Forms.Button
	Public WithEvents cmdClearfolderHist As System.Windows.Forms.Button
	Friend WithEvents EncOpts As System.Windows.Forms.ComboBox
	Public WithEvents PromptConfChk As System.Windows.Forms.CheckBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Button1 As System.Windows.Forms.Button
	Public WithEvents Button2 As System.Windows.Forms.Button
	Public WithEvents MaxComboTxt As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
	Friend WithEvents HilitecolorBtn As System.Windows.Forms.Button
	Public WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents PrevColorBtn As System.Windows.Forms.Button
	Public WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents hiliteBackBtn As System.Windows.Forms.Button
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Button3 As System.Windows.Forms.Button
	Friend WithEvents altHiliteBackBtn As System.Windows.Forms.Button
	Friend WithEvents WordWrapChk As System.Windows.Forms.CheckBox
	Public WithEvents BinFileRead As System.Windows.Forms.CheckBox
	Friend WithEvents LoggingChk As System.Windows.Forms.CheckBox
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents PrevFontLbl As System.Windows.Forms.Label
	Friend WithEvents SelFontBtn As System.Windows.Forms.Button
	Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
	Friend WithEvents SelHighFontBtn As System.Windows.Forms.Button
	Friend WithEvents HighFontLbl As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents splashChk As System.Windows.Forms.CheckBox
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents LineEndTypeCombo As System.Windows.Forms.ComboBox
	Public WithEvents ClearAllBtn As System.Windows.Forms.Button
	Public WithEvents Button4 As System.Windows.Forms.Button
	Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
	Friend WithEvents IndentChk As System.Windows.Forms.CheckBox
	Friend WithEvents CultureInvChk As System.Windows.Forms.CheckBox
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents ECMAChk As System.Windows.Forms.CheckBox
	Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
	Friend WithEvents RadioButtonOpenProg As System.Windows.Forms.RadioButton
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents RadioButtonOpenDefault As System.Windows.Forms.RadioButton
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents DblClick_AppParamsTxt As System.Windows.Forms.TextBox
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents DblClick_AppBtn As System.Windows.Forms.Button
	Friend WithEvents DblClick_AppTxt As System.Windows.Forms.TextBox
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents OWAppTxt As System.Windows.Forms.TextBox
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Public WithEvents FNExtractChk As System.Windows.Forms.CheckBox
	Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents ReplaceSpecialChk As System.Windows.Forms.CheckBox
	Friend WithEvents Label20 As System.Windows.Forms.Label
#End Region 
End Class
