<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindReplaceForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New PlaceholderResources(GetType(FindReplaceForm))
        Me.HelpTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.AutoSearchCheck = New System.Windows.Forms.CheckBox()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.InputTextBox = New System.Windows.Forms.RichTextBox()
        Me.MatchCaseCheck = New System.Windows.Forms.CheckBox()
        Me.ReplaceOutputBox = New System.Windows.Forms.RichTextBox()
        Me.PreviewTextBox = New System.Windows.Forms.RichTextBox()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.FindCaption = New System.Windows.Forms.Label()
        Me.ReplaceCaption = New System.Windows.Forms.Label()
        Me.FileCaption = New System.Windows.Forms.Label()
        Me.ResultLabel = New System.Windows.Forms.Label()
        Me.FileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ModeTabs = New System.Windows.Forms.TabControl()
        Me.FindTab = New System.Windows.Forms.TabPage()
        Me.FileTab = New System.Windows.Forms.TabPage()
        Me.FileTextBox = New System.Windows.Forms.RichTextBox()
        Me.ReplaceTab = New System.Windows.Forms.TabPage()
        Me.ResultTab = New System.Windows.Forms.TabPage()
        Me.ResultTextBox = New System.Windows.Forms.RichTextBox()
        Me.OptionsButton = New System.Windows.Forms.Button()
        Me.WholeWordCheck = New System.Windows.Forms.CheckBox()
        Me.RegexCheck = New System.Windows.Forms.CheckBox()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.PatternEditButton = New System.Windows.Forms.Button()
        Me.TextEditButton = New System.Windows.Forms.Button()
        Me.PasteButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.MainSplitter = New System.Windows.Forms.SplitContainer()
        Me.MainLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ReplacementBox = New EnterSubmitComboBox()
        Me.PatternBox = New EnterSubmitComboBox()
        Me.ModeTabs.SuspendLayout()
        Me.FindTab.SuspendLayout()
        Me.FileTab.SuspendLayout()
        Me.ReplaceTab.SuspendLayout()
        Me.ResultTab.SuspendLayout()
        CType(Me.MainSplitter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainSplitter.Panel1.SuspendLayout()
        Me.MainSplitter.Panel2.SuspendLayout()
        Me.MainSplitter.SuspendLayout()
        Me.MainLayout.SuspendLayout()
        Me.ButtonLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'BrowseButton
        '
        Me.BrowseButton.AutoSize = True
        Me.BrowseButton.Location = New System.Drawing.Point(126, 118)
        Me.BrowseButton.Name = StringResolver.ResolveString(918940065)
        Me.BrowseButton.Size = New System.Drawing.Size(73, 24)
        Me.BrowseButton.TabIndex = 9
        Me.BrowseButton.Text = StringResolver.ResolveString(918940083)
        Me.HelpTips.SetToolTip(Me.BrowseButton, StringResolver.ResolveString(918940096))
        '
        'AutoSearchCheck
        '
        Me.AutoSearchCheck.AutoSize = True
        Me.AutoSearchCheck.BackColor = System.Drawing.SystemColors.Control
        Me.AutoSearchCheck.Checked = True
        Me.AutoSearchCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AutoSearchCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.AutoSearchCheck.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoSearchCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AutoSearchCheck.Location = New System.Drawing.Point(3, 87)
        Me.AutoSearchCheck.Name = StringResolver.ResolveString(918940139)
        Me.AutoSearchCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AutoSearchCheck.Size = New System.Drawing.Size(104, 18)
        Me.AutoSearchCheck.TabIndex = 8
        Me.AutoSearchCheck.Text = StringResolver.ResolveString(918940155)
        Me.AutoSearchCheck.UseVisualStyleBackColor = False
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Location = New System.Drawing.Point(3, 3)
        Me.CloseButton.Name = StringResolver.ResolveString(918939910)
        Me.CloseButton.Size = New System.Drawing.Size(155, 32)
        Me.CloseButton.TabIndex = 13
        Me.CloseButton.Text = StringResolver.ResolveString(918922077)
        '
        'InputTextBox
        '
        Me.InputTextBox.AcceptsTab = True
        Me.InputTextBox.AccessibleName = StringResolver.ResolveString(918939929)
        Me.InputTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InputTextBox.CausesValidation = False
        Me.InputTextBox.DetectUrls = False
        Me.InputTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InputTextBox.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputTextBox.HideSelection = False
        Me.InputTextBox.Location = New System.Drawing.Point(0, 0)
        Me.InputTextBox.Name = StringResolver.ResolveString(918939941)
        Me.InputTextBox.Size = New System.Drawing.Size(742, 157)
        Me.InputTextBox.TabIndex = 11
        Me.InputTextBox.Text = ""
        '
        'MatchCaseCheck
        '
        Me.MatchCaseCheck.AutoSize = True
        Me.MatchCaseCheck.BackColor = System.Drawing.SystemColors.Control
        Me.MatchCaseCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.MatchCaseCheck.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MatchCaseCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MatchCaseCheck.Location = New System.Drawing.Point(126, 3)
        Me.MatchCaseCheck.Name = StringResolver.ResolveString(918939960)
        Me.MatchCaseCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MatchCaseCheck.Size = New System.Drawing.Size(98, 18)
        Me.MatchCaseCheck.TabIndex = 0
        Me.MatchCaseCheck.Text = StringResolver.ResolveString(918923248)
        Me.MatchCaseCheck.UseVisualStyleBackColor = False
        '
        'ReplaceOutputBox
        '
        Me.ReplaceOutputBox.BackColor = System.Drawing.SystemColors.Window
        Me.ReplaceOutputBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ReplaceOutputBox.DetectUrls = False
        Me.ReplaceOutputBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReplaceOutputBox.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReplaceOutputBox.Location = New System.Drawing.Point(3, 3)
        Me.ReplaceOutputBox.Name = StringResolver.ResolveString(918939978)
        Me.ReplaceOutputBox.Size = New System.Drawing.Size(728, 223)
        Me.ReplaceOutputBox.TabIndex = 6
        Me.ReplaceOutputBox.Text = ""
        '
        'PreviewTextBox
        '
        Me.PreviewTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.PreviewTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PreviewTextBox.DetectUrls = False
        Me.PreviewTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PreviewTextBox.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviewTextBox.Location = New System.Drawing.Point(3, 3)
        Me.PreviewTextBox.Name = StringResolver.ResolveString(918939999)
        Me.PreviewTextBox.ReadOnly = True
        Me.PreviewTextBox.Size = New System.Drawing.Size(728, 223)
        Me.PreviewTextBox.TabIndex = 5
        Me.PreviewTextBox.Text = ""
        '
        'SearchButton
        '
        Me.SearchButton.AutoSize = True
        Me.SearchButton.Location = New System.Drawing.Point(126, 87)
        Me.SearchButton.Name = StringResolver.ResolveString(918939988)
        Me.SearchButton.Size = New System.Drawing.Size(72, 25)
        Me.SearchButton.TabIndex = 8
        Me.SearchButton.Text = StringResolver.ResolveString(918940004)
        '
        'FindCaption
        '
        Me.FindCaption.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.FindCaption.AutoSize = True
        Me.FindCaption.BackColor = System.Drawing.SystemColors.Control
        Me.FindCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.FindCaption.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FindCaption.ForeColor = System.Drawing.Color.SteelBlue
        Me.FindCaption.Location = New System.Drawing.Point(41, 62)
        Me.FindCaption.Name = StringResolver.ResolveString(918915169)
        Me.FindCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FindCaption.Size = New System.Drawing.Size(79, 14)
        Me.FindCaption.TabIndex = 14
        Me.FindCaption.Text = StringResolver.ResolveString(918940023)
        Me.FindCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ReplaceCaption
        '
        Me.ReplaceCaption.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ReplaceCaption.AutoSize = True
        Me.ReplaceCaption.BackColor = System.Drawing.SystemColors.Control
        Me.ReplaceCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.ReplaceCaption.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReplaceCaption.ForeColor = System.Drawing.Color.SteelBlue
        Me.ReplaceCaption.Location = New System.Drawing.Point(3, 123)
        Me.ReplaceCaption.Name = StringResolver.ResolveString(918913495)
        Me.ReplaceCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ReplaceCaption.Size = New System.Drawing.Size(60, 14)
        Me.ReplaceCaption.TabIndex = 13
        Me.ReplaceCaption.Text = StringResolver.ResolveString(918940291)
        Me.ReplaceCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FileCaption
        '
        Me.FileCaption.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.FileCaption.AutoSize = True
        Me.FileCaption.BackColor = System.Drawing.SystemColors.Control
        Me.FileCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.FileCaption.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileCaption.ForeColor = System.Drawing.Color.SteelBlue
        Me.FileCaption.Location = New System.Drawing.Point(3, 32)
        Me.FileCaption.Name = StringResolver.ResolveString(918913028)
        Me.FileCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FileCaption.Size = New System.Drawing.Size(117, 14)
        Me.FileCaption.TabIndex = 12
        Me.FileCaption.Text = StringResolver.ResolveString(918940306)
        Me.FileCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ResultLabel
        '
        Me.ResultLabel.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ResultLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ResultLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultLabel.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultLabel.ForeColor = System.Drawing.Color.Black
        Me.ResultLabel.Location = New System.Drawing.Point(347, 87)
        Me.ResultLabel.Margin = New System.Windows.Forms.Padding(3)
        Me.ResultLabel.Name = StringResolver.ResolveString(918940344)
        Me.ResultLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MainLayout.SetRowSpan(Me.ResultLabel, 2)
        Me.ResultLabel.Size = New System.Drawing.Size(332, 55)
        Me.ResultLabel.TabIndex = 11
        Me.ResultLabel.Text = StringResolver.ResolveString(918925794)
        '
        'FileDialog
        '
        Me.FileDialog.FileName = StringResolver.ResolveString(918921835)
        '
        'ModeTabs
        '
        Me.ModeTabs.Controls.Add(Me.FindTab)
        Me.ModeTabs.Controls.Add(Me.FileTab)
        Me.ModeTabs.Controls.Add(Me.ReplaceTab)
        Me.ModeTabs.Controls.Add(Me.ResultTab)
        Me.ModeTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ModeTabs.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModeTabs.Location = New System.Drawing.Point(0, 0)
        Me.ModeTabs.Name = StringResolver.ResolveString(918940361)
        Me.ModeTabs.SelectedIndex = 0
        Me.ModeTabs.Size = New System.Drawing.Size(742, 256)
        Me.ModeTabs.TabIndex = 12
        '
        'FindTab
        '
        Me.FindTab.Controls.Add(Me.PreviewTextBox)
        Me.FindTab.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FindTab.Location = New System.Drawing.Point(4, 23)
        Me.FindTab.Name = StringResolver.ResolveString(918940375)
        Me.FindTab.Padding = New System.Windows.Forms.Padding(3)
        Me.FindTab.Size = New System.Drawing.Size(734, 229)
        Me.FindTab.TabIndex = 0
        Me.FindTab.Text = StringResolver.ResolveString(918940392)
        Me.FindTab.UseVisualStyleBackColor = True
        '
        'FileTab
        '
        Me.FileTab.Controls.Add(Me.FileTextBox)
        Me.FileTab.Location = New System.Drawing.Point(4, 23)
        Me.FileTab.Name = StringResolver.ResolveString(918940170)
        Me.FileTab.Padding = New System.Windows.Forms.Padding(3)
        Me.FileTab.Size = New System.Drawing.Size(734, 229)
        Me.FileTab.TabIndex = 1
        Me.FileTab.Text = StringResolver.ResolveString(918940187)
        Me.FileTab.UseVisualStyleBackColor = True
        '
        'FileTextBox
        '
        Me.FileTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FileTextBox.DetectUrls = False
        Me.FileTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FileTextBox.Location = New System.Drawing.Point(3, 3)
        Me.FileTextBox.Name = StringResolver.ResolveString(918940198)
        Me.FileTextBox.Size = New System.Drawing.Size(728, 223)
        Me.FileTextBox.TabIndex = 0
        Me.FileTextBox.Text = ""
        '
        'ReplaceTab
        '
        Me.ReplaceTab.Controls.Add(Me.ReplaceOutputBox)
        Me.ReplaceTab.Location = New System.Drawing.Point(4, 23)
        Me.ReplaceTab.Name = StringResolver.ResolveString(918940212)
        Me.ReplaceTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ReplaceTab.Size = New System.Drawing.Size(734, 229)
        Me.ReplaceTab.TabIndex = 2
        Me.ReplaceTab.Text = StringResolver.ResolveString(918940229)
        Me.ReplaceTab.UseVisualStyleBackColor = True
        '
        'ResultTab
        '
        Me.ResultTab.Controls.Add(Me.ResultTextBox)
        Me.ResultTab.Location = New System.Drawing.Point(4, 23)
        Me.ResultTab.Name = StringResolver.ResolveString(918940242)
        Me.ResultTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ResultTab.Size = New System.Drawing.Size(734, 229)
        Me.ResultTab.TabIndex = 3
        Me.ResultTab.Text = StringResolver.ResolveString(918940259)
        Me.ResultTab.UseVisualStyleBackColor = True
        '
        'ResultTextBox
        '
        Me.ResultTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.ResultTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ResultTextBox.DetectUrls = False
        Me.ResultTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultTextBox.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultTextBox.Location = New System.Drawing.Point(3, 3)
        Me.ResultTextBox.Name = StringResolver.ResolveString(918940545)
        Me.ResultTextBox.Size = New System.Drawing.Size(728, 223)
        Me.ResultTextBox.TabIndex = 7
        Me.ResultTextBox.Text = ""
        '
        'OptionsButton
        '
        Me.OptionsButton.AccessibleName = StringResolver.ResolveString(918940589)
        Me.OptionsButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OptionsButton.Image = CType(resources.GetObject(StringResolver.ResolveString(918922890)), System.Drawing.Image)
        Me.OptionsButton.Location = New System.Drawing.Point(715, 39)
        Me.OptionsButton.Name = StringResolver.ResolveString(918922899)
        Me.MainLayout.SetRowSpan(Me.OptionsButton, 2)
        Me.OptionsButton.Size = New System.Drawing.Size(30, 30)
        Me.OptionsButton.TabIndex = 7
        '
        'WholeWordCheck
        '
        Me.WholeWordCheck.AutoSize = True
        Me.WholeWordCheck.BackColor = System.Drawing.Color.Transparent
        Me.MainLayout.SetColumnSpan(Me.WholeWordCheck, 3)
        Me.WholeWordCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.WholeWordCheck.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WholeWordCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WholeWordCheck.Location = New System.Drawing.Point(347, 3)
        Me.WholeWordCheck.Name = StringResolver.ResolveString(918923087)
        Me.WholeWordCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WholeWordCheck.Size = New System.Drawing.Size(128, 18)
        Me.WholeWordCheck.TabIndex = 2
        Me.WholeWordCheck.Text = StringResolver.ResolveString(918923103)
        Me.WholeWordCheck.UseVisualStyleBackColor = False
        '
        'RegexCheck
        '
        Me.RegexCheck.AutoSize = True
        Me.RegexCheck.BackColor = System.Drawing.Color.Transparent
        Me.RegexCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.RegexCheck.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegexCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RegexCheck.Location = New System.Drawing.Point(230, 3)
        Me.RegexCheck.Name = StringResolver.ResolveString(918923035)
        Me.RegexCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RegexCheck.Size = New System.Drawing.Size(111, 18)
        Me.RegexCheck.TabIndex = 1
        Me.RegexCheck.Text = StringResolver.ResolveString(918923048)
        Me.RegexCheck.UseVisualStyleBackColor = False
        '
        'StatusLabel
        '
        Me.StatusLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.StatusLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.StatusLabel.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.SteelBlue
        Me.StatusLabel.Location = New System.Drawing.Point(67, 5)
        Me.StatusLabel.Name = StringResolver.ResolveString(918922745)
        Me.StatusLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusLabel.Size = New System.Drawing.Size(53, 14)
        Me.StatusLabel.TabIndex = 43
        Me.StatusLabel.Text = StringResolver.ResolveString(918940613)
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PatternEditButton
        '
        Me.PatternEditButton.AccessibleName = StringResolver.ResolveString(918940630)
        Me.PatternEditButton.Image = CType(resources.GetObject(StringResolver.ResolveString(918922336)), System.Drawing.Image)
        Me.PatternEditButton.Location = New System.Drawing.Point(685, 27)
        Me.PatternEditButton.Name = StringResolver.ResolveString(918922629)
        Me.PatternEditButton.Size = New System.Drawing.Size(24, 24)
        Me.PatternEditButton.TabIndex = 5
        Me.PatternEditButton.UseVisualStyleBackColor = True
        '
        'TextEditButton
        '
        Me.TextEditButton.AccessibleName = StringResolver.ResolveString(918940657)
        Me.TextEditButton.Location = New System.Drawing.Point(685, 57)
        Me.TextEditButton.Name = StringResolver.ResolveString(918922319)
        Me.TextEditButton.Size = New System.Drawing.Size(24, 24)
        Me.TextEditButton.TabIndex = 6
        Me.TextEditButton.UseVisualStyleBackColor = True
        '
        'PasteButton
        '
        Me.PasteButton.AccessibleName = StringResolver.ResolveString(918940434)
        Me.PasteButton.Image = CType(resources.GetObject(StringResolver.ResolveString(918940474)), System.Drawing.Image)
        Me.PasteButton.Location = New System.Drawing.Point(230, 118)
        Me.PasteButton.Name = StringResolver.ResolveString(918940481)
        Me.PasteButton.Size = New System.Drawing.Size(28, 22)
        Me.PasteButton.TabIndex = 10
        Me.PasteButton.UseVisualStyleBackColor = True
        '
        'OkButton
        '
        Me.OkButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.OkButton.Image = CType(resources.GetObject(StringResolver.ResolveString(918940526)), System.Drawing.Image)
        Me.OkButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.OkButton.Location = New System.Drawing.Point(164, 3)
        Me.OkButton.Name = StringResolver.ResolveString(918940535)
        Me.OkButton.Size = New System.Drawing.Size(155, 32)
        Me.OkButton.TabIndex = 14
        Me.OkButton.Text = StringResolver.ResolveString(918942854)
        Me.OkButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'MainSplitter
        '
        Me.MainSplitter.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainLayout.SetColumnSpan(Me.MainSplitter, 6)
        Me.MainSplitter.Location = New System.Drawing.Point(3, 148)
        Me.MainSplitter.Name = StringResolver.ResolveString(918942871)
        Me.MainSplitter.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'MainSplitter.Panel1
        '
        Me.MainSplitter.Panel1.Controls.Add(Me.InputTextBox)
        '
        'MainSplitter.Panel2
        '
        Me.MainSplitter.Panel2.Controls.Add(Me.ModeTabs)
        Me.MainSplitter.Size = New System.Drawing.Size(742, 417)
        Me.MainSplitter.SplitterDistance = 157
        Me.MainSplitter.TabIndex = 44
        '
        'MainLayout
        '
        Me.MainLayout.AutoSize = True
        Me.MainLayout.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MainLayout.BackColor = System.Drawing.Color.Transparent
        Me.MainLayout.ColumnCount = 6
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MainLayout.Controls.Add(Me.ButtonLayout, 0, 6)
        Me.MainLayout.Controls.Add(Me.MainSplitter, 0, 5)
        Me.MainLayout.Controls.Add(Me.StatusLabel, 0, 0)
        Me.MainLayout.Controls.Add(Me.FileCaption, 0, 1)
        Me.MainLayout.Controls.Add(Me.FindCaption, 0, 2)
        Me.MainLayout.Controls.Add(Me.PasteButton, 2, 4)
        Me.MainLayout.Controls.Add(Me.MatchCaseCheck, 1, 0)
        Me.MainLayout.Controls.Add(Me.BrowseButton, 1, 4)
        Me.MainLayout.Controls.Add(Me.ReplacementBox, 1, 2)
        Me.MainLayout.Controls.Add(Me.ReplaceCaption, 0, 4)
        Me.MainLayout.Controls.Add(Me.AutoSearchCheck, 0, 3)
        Me.MainLayout.Controls.Add(Me.RegexCheck, 2, 0)
        Me.MainLayout.Controls.Add(Me.SearchButton, 1, 3)
        Me.MainLayout.Controls.Add(Me.PatternBox, 1, 1)
        Me.MainLayout.Controls.Add(Me.WholeWordCheck, 3, 0)
        Me.MainLayout.Controls.Add(Me.OptionsButton, 5, 1)
        Me.MainLayout.Controls.Add(Me.TextEditButton, 4, 2)
        Me.MainLayout.Controls.Add(Me.PatternEditButton, 4, 1)
        Me.MainLayout.Controls.Add(Me.ResultLabel, 3, 3)
        Me.MainLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainLayout.Location = New System.Drawing.Point(4, 4)
        Me.MainLayout.Name = StringResolver.ResolveString(918942881)
        Me.MainLayout.RowCount = 7
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayout.Size = New System.Drawing.Size(748, 612)
        Me.MainLayout.TabIndex = 45
        '
        'ButtonLayout
        '
        Me.ButtonLayout.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ButtonLayout.AutoSize = True
        Me.ButtonLayout.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonLayout.ColumnCount = 2
        Me.MainLayout.SetColumnSpan(Me.ButtonLayout, 6)
        Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonLayout.Controls.Add(Me.CloseButton, 0, 0)
        Me.ButtonLayout.Controls.Add(Me.OkButton, 1, 0)
        Me.ButtonLayout.Location = New System.Drawing.Point(213, 571)
        Me.ButtonLayout.Name = StringResolver.ResolveString(918942897)
        Me.ButtonLayout.RowCount = 1
        Me.ButtonLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ButtonLayout.Size = New System.Drawing.Size(322, 38)
        Me.ButtonLayout.TabIndex = 46
        '
        'ReplacementBox
        '
        Me.ReplacementBox.AccessibleName = StringResolver.ResolveString(918942942)
        Me.MainLayout.SetColumnSpan(Me.ReplacementBox, 3)
        Me.ReplacementBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReplacementBox.FormattingEnabled = True
        Me.ReplacementBox.Location = New System.Drawing.Point(126, 57)
        Me.ReplacementBox.Name = StringResolver.ResolveString(918942954)
        Me.ReplacementBox.Size = New System.Drawing.Size(553, 22)
        Me.ReplacementBox.TabIndex = 4
        '
        'PatternBox
        '
        Me.PatternBox.AccessibleName = StringResolver.ResolveString(918942974)
        Me.MainLayout.SetColumnSpan(Me.PatternBox, 3)
        Me.PatternBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PatternBox.FormattingEnabled = True
        Me.PatternBox.Location = New System.Drawing.Point(126, 27)
        Me.PatternBox.Name = StringResolver.ResolveString(918942751)
        Me.PatternBox.Size = New System.Drawing.Size(553, 22)
        Me.PatternBox.TabIndex = 3
        '
        'FindReplaceForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(756, 620)
        Me.Controls.Add(Me.MainLayout)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject(StringResolver.ResolveString(918924519)), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MinimumSize = New System.Drawing.Size(627, 548)
        Me.Name = StringResolver.ResolveString(918942739)
        Me.Padding = New System.Windows.Forms.Padding(4)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringResolver.ResolveString(918942752)
        Me.ModeTabs.ResumeLayout(False)
        Me.FindTab.ResumeLayout(False)
        Me.FileTab.ResumeLayout(False)
        Me.ReplaceTab.ResumeLayout(False)
        Me.ResultTab.ResumeLayout(False)
        Me.MainSplitter.Panel1.ResumeLayout(False)
        Me.MainSplitter.Panel2.ResumeLayout(False)
        CType(Me.MainSplitter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainSplitter.ResumeLayout(False)
        Me.MainLayout.ResumeLayout(False)
        Me.MainLayout.PerformLayout()
        Me.ButtonLayout.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public HelpTips As System.Windows.Forms.ToolTip
    Public WithEvents AutoSearchCheck As System.Windows.Forms.CheckBox
    Public WithEvents CloseButton As System.Windows.Forms.Button
    Public WithEvents InputTextBox As System.Windows.Forms.RichTextBox
    Public WithEvents MatchCaseCheck As System.Windows.Forms.CheckBox
    Public WithEvents ReplaceOutputBox As System.Windows.Forms.RichTextBox
    Public WithEvents PreviewTextBox As System.Windows.Forms.RichTextBox
    Public WithEvents BrowseButton As System.Windows.Forms.Button
    Public WithEvents SearchButton As System.Windows.Forms.Button
    Public WithEvents FindCaption As System.Windows.Forms.Label
    Public WithEvents ReplaceCaption As System.Windows.Forms.Label
    Public WithEvents FileCaption As System.Windows.Forms.Label
    Public WithEvents ResultLabel As System.Windows.Forms.Label
    Friend WithEvents FileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ModeTabs As System.Windows.Forms.TabControl
    Friend WithEvents FindTab As System.Windows.Forms.TabPage
    Friend WithEvents FileTab As System.Windows.Forms.TabPage
    Friend WithEvents FileTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents ReplaceTab As System.Windows.Forms.TabPage
    Public WithEvents OptionsButton As System.Windows.Forms.Button
    Friend WithEvents ResultTab As System.Windows.Forms.TabPage
    Public WithEvents ResultTextBox As System.Windows.Forms.RichTextBox
    Public WithEvents WholeWordCheck As System.Windows.Forms.CheckBox
    Public WithEvents RegexCheck As System.Windows.Forms.CheckBox
    Public WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents PatternEditButton As System.Windows.Forms.Button
    Friend WithEvents TextEditButton As System.Windows.Forms.Button
    Friend WithEvents PatternBox As EnterSubmitComboBox
    Friend WithEvents ReplacementBox As EnterSubmitComboBox
    Friend WithEvents PasteButton As System.Windows.Forms.Button
    Public WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents MainSplitter As System.Windows.Forms.SplitContainer
    Friend WithEvents MainLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonLayout As System.Windows.Forms.TableLayoutPanel
End Class
