<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm2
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New PlaceholderResources(GetType(MainForm2))
        Me.Hints = New System.Windows.Forms.ToolTip(Me.components)
        Me.Editor = New System.Windows.Forms.RichTextBox()
        Me.EditMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenuSeparatorBottom = New System.Windows.Forms.ToolStripSeparator()
        Me.UndoMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenuSeparatorTop = New System.Windows.Forms.ToolStripSeparator()
        Me.FindMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenuSeparatorMiddle = New System.Windows.Forms.ToolStripSeparator()
        Me.UpperCaseMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LowerCaseMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.ToolBar = New System.Windows.Forms.ToolStrip()
        Me.ClearButton = New System.Windows.Forms.ToolStripButton()
        Me.PasteButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolBarSeparatorRight = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolBarSeparatorMiddle = New System.Windows.Forms.ToolStripSeparator()
        Me.FindButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolBarSeparatorLeft = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseButton = New System.Windows.Forms.ToolStripButton()
        Me.ButtonPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.OperationBox = New System.Windows.Forms.ComboBox()
        Me.RunButton = New System.Windows.Forms.Button()
        Me.EditMenu.SuspendLayout()
        Me.StatusBar.SuspendLayout()
        Me.ToolBar.SuspendLayout()
        Me.ButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Hints
        '
        Me.Hints.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'Editor
        '
        Me.Editor.AcceptsTab = True
        Me.Editor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Editor.ContextMenuStrip = Me.EditMenu
        Me.Editor.DetectUrls = False
        Me.Editor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Editor.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Editor.HideSelection = False
        Me.Editor.Location = New System.Drawing.Point(0, 31)
        Me.Editor.Name = StringResolver.ResolveString(918894220)
        Me.Editor.ShowSelectionMargin = True
        Me.Editor.Size = New System.Drawing.Size(715, 401)
        Me.Editor.TabIndex = 5
        Me.Editor.Text = ""
        Me.Editor.WordWrap = False
        '
        'EditMenu
        '
        Me.EditMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.EditMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutMenuItem, Me.CopyMenuItem, Me.PasteMenuItem, Me.SelectAllMenuItem, Me.EditMenuSeparatorBottom, Me.UndoMenuItem, Me.RedoMenuItem, Me.EditMenuSeparatorTop, Me.FindMenuItem, Me.ClearMenuItem, Me.EditMenuSeparatorMiddle, Me.UpperCaseMenuItem, Me.LowerCaseMenuItem})
        Me.EditMenu.Name = StringResolver.ResolveString(918894239)
        Me.EditMenu.Size = New System.Drawing.Size(280, 262)
        '
        'CutMenuItem
        '
        Me.CutMenuItem.Name = StringResolver.ResolveString(918894247)
        Me.CutMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutMenuItem.Size = New System.Drawing.Size(279, 24)
        Me.CutMenuItem.Text = StringResolver.ResolveString(918894284)
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Name = StringResolver.ResolveString(918894274)
        Me.CopyMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyMenuItem.Size = New System.Drawing.Size(279, 24)
        Me.CopyMenuItem.Text = StringResolver.ResolveString(918926240)
        '
        'PasteMenuItem
        '
        Me.PasteMenuItem.Name = StringResolver.ResolveString(918894310)
        Me.PasteMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteMenuItem.Size = New System.Drawing.Size(279, 24)
        Me.PasteMenuItem.Text = StringResolver.ResolveString(918894089)
        '
        'SelectAllMenuItem
        '
        Me.SelectAllMenuItem.Name = StringResolver.ResolveString(918894109)
        Me.SelectAllMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllMenuItem.Size = New System.Drawing.Size(279, 24)
        Me.SelectAllMenuItem.Text = StringResolver.ResolveString(918894116)
        '
        'EditMenuSeparatorBottom
        '
        Me.EditMenuSeparatorBottom.Name = StringResolver.ResolveString(918930162)
        Me.EditMenuSeparatorBottom.Size = New System.Drawing.Size(276, 6)
        '
        'UndoMenuItem
        '
        Me.UndoMenuItem.Name = StringResolver.ResolveString(918894131)
        Me.UndoMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoMenuItem.Size = New System.Drawing.Size(279, 24)
        Me.UndoMenuItem.Text = StringResolver.ResolveString(918894150)
        '
        'RedoMenuItem
        '
        Me.RedoMenuItem.Name = StringResolver.ResolveString(918894171)
        Me.RedoMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.RedoMenuItem.Size = New System.Drawing.Size(279, 24)
        Me.RedoMenuItem.Text = StringResolver.ResolveString(918894190)
        '
        'EditMenuSeparatorTop
        '
        Me.EditMenuSeparatorTop.Name = StringResolver.ResolveString(918945246)
        Me.EditMenuSeparatorTop.Size = New System.Drawing.Size(276, 6)
        '
        'FindMenuItem
        '
        Me.FindMenuItem.Name = StringResolver.ResolveString(918894179)
        Me.FindMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FindMenuItem.Size = New System.Drawing.Size(279, 24)
        Me.FindMenuItem.Text = StringResolver.ResolveString(918894471)
        '
        'ClearMenuItem
        '
        Me.ClearMenuItem.Name = StringResolver.ResolveString(918894489)
        Me.ClearMenuItem.Size = New System.Drawing.Size(279, 24)
        Me.ClearMenuItem.Text = StringResolver.ResolveString(918894524)
        '
        'EditMenuSeparatorMiddle
        '
        Me.EditMenuSeparatorMiddle.Name = StringResolver.ResolveString(918933091)
        Me.EditMenuSeparatorMiddle.Size = New System.Drawing.Size(276, 6)
        '
        'UpperCaseMenuItem
        '
        Me.UpperCaseMenuItem.Name = StringResolver.ResolveString(918894540)
        Me.UpperCaseMenuItem.Size = New System.Drawing.Size(279, 24)
        Me.UpperCaseMenuItem.Text = StringResolver.ResolveString(918894587)
        '
        'LowerCaseMenuItem
        '
        Me.LowerCaseMenuItem.Name = StringResolver.ResolveString(918894360)
        Me.LowerCaseMenuItem.Size = New System.Drawing.Size(279, 24)
        Me.LowerCaseMenuItem.Text = StringResolver.ResolveString(918894407)
        '
        'StatusBar
        '
        Me.StatusBar.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBar.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel, Me.ProgressBar})
        Me.StatusBar.Location = New System.Drawing.Point(0, 465)
        Me.StatusBar.Name = StringResolver.ResolveString(918894436)
        Me.StatusBar.Size = New System.Drawing.Size(715, 22)
        Me.StatusBar.TabIndex = 0
        '
        'StatusLabel
        '
        Me.StatusLabel.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.Name = StringResolver.ResolveString(918944051)
        Me.StatusLabel.Size = New System.Drawing.Size(13, 16)
        Me.StatusLabel.Text = StringResolver.ResolveString(918944117)
        '
        'ProgressBar
        '
        Me.ProgressBar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ProgressBar.Name = StringResolver.ResolveString(918894451)
        Me.ProgressBar.Size = New System.Drawing.Size(100, 16)
        Me.ProgressBar.Visible = False
        '
        'ToolBar
        '
        Me.ToolBar.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearButton, Me.PasteButton, Me.ToolBarSeparatorRight, Me.SaveButton, Me.ToolBarSeparatorMiddle, Me.FindButton, Me.ToolBarSeparatorLeft, Me.CloseButton})
        Me.ToolBar.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar.Name = StringResolver.ResolveString(918892695)
        Me.ToolBar.Size = New System.Drawing.Size(715, 31)
        Me.ToolBar.TabIndex = 6
        Me.ToolBar.Text = StringResolver.ResolveString(918892695)
        '
        'ClearButton
        '
        Me.ClearButton.Image = CType(resources.GetObject(StringResolver.ResolveString(918892710)), System.Drawing.Image)
        Me.ClearButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ClearButton.Name = StringResolver.ResolveString(918892721)
        Me.ClearButton.Size = New System.Drawing.Size(67, 28)
        Me.ClearButton.Text = StringResolver.ResolveString(918894056)
        '
        'PasteButton
        '
        Me.PasteButton.Image = CType(resources.GetObject(StringResolver.ResolveString(918892738)), System.Drawing.Image)
        Me.PasteButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PasteButton.Name = StringResolver.ResolveString(918892781)
        Me.PasteButton.Size = New System.Drawing.Size(67, 24)
        Me.PasteButton.Text = StringResolver.ResolveString(918894089)
        '
        'ToolBarSeparatorRight
        '
        Me.ToolBarSeparatorRight.Name = StringResolver.ResolveString(918935328)
        Me.ToolBarSeparatorRight.Size = New System.Drawing.Size(6, 27)
        '
        'SaveButton
        '
        Me.SaveButton.Image = CType(resources.GetObject(StringResolver.ResolveString(918921787)), System.Drawing.Image)
        Me.SaveButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveButton.Name = StringResolver.ResolveString(918921799)
        Me.SaveButton.Size = New System.Drawing.Size(73, 24)
        Me.SaveButton.Text = StringResolver.ResolveString(918921817)
        '
        'ToolBarSeparatorMiddle
        '
        Me.ToolBarSeparatorMiddle.Name = StringResolver.ResolveString(918933490)
        Me.ToolBarSeparatorMiddle.Size = New System.Drawing.Size(6, 27)
        '
        'FindButton
        '
        Me.FindButton.Image = CType(resources.GetObject(StringResolver.ResolveString(918922765)), System.Drawing.Image)
        Me.FindButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FindButton.Name = StringResolver.ResolveString(918922777)
        Me.FindButton.Size = New System.Drawing.Size(61, 24)
        Me.FindButton.Text = StringResolver.ResolveString(918913854)
        '
        'ToolBarSeparatorLeft
        '
        Me.ToolBarSeparatorLeft.Name = StringResolver.ResolveString(918930283)
        Me.ToolBarSeparatorLeft.Size = New System.Drawing.Size(6, 27)
        '
        'CloseButton
        '
        Me.CloseButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CloseButton.Image = CType(resources.GetObject(StringResolver.ResolveString(918892798)), System.Drawing.Image)
        Me.CloseButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CloseButton.Name = StringResolver.ResolveString(918892554)
        Me.CloseButton.Size = New System.Drawing.Size(65, 24)
        Me.CloseButton.Text = StringResolver.ResolveString(918892572)
        '
        'ButtonPanel
        '
        Me.ButtonPanel.AutoSize = True
        Me.ButtonPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonPanel.Controls.Add(Me.OperationBox)
        Me.ButtonPanel.Controls.Add(Me.RunButton)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 432)
        Me.ButtonPanel.Name = StringResolver.ResolveString(918922181)
        Me.ButtonPanel.Size = New System.Drawing.Size(715, 33)
        Me.ButtonPanel.TabIndex = 7
        '
        'OperationBox
        '
        Me.OperationBox.AccessibleDescription = StringResolver.ResolveString(918892561)
        Me.OperationBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OperationBox.FormattingEnabled = True
        Me.OperationBox.Location = New System.Drawing.Point(3, 3)
        Me.OperationBox.Name = StringResolver.ResolveString(918892606)
        Me.OperationBox.Size = New System.Drawing.Size(513, 24)
        Me.OperationBox.TabIndex = 1
        '
        'RunButton
        '
        Me.RunButton.AutoSize = True
        Me.RunButton.Location = New System.Drawing.Point(522, 3)
        Me.RunButton.Name = StringResolver.ResolveString(918892619)
        Me.RunButton.Size = New System.Drawing.Size(110, 27)
        Me.RunButton.TabIndex = 0
        Me.RunButton.Text = StringResolver.ResolveString(918892634)
        Me.RunButton.UseVisualStyleBackColor = True
        '
        'MainForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(715, 487)
        Me.Controls.Add(Me.Editor)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.ToolBar)
        Me.Controls.Add(Me.StatusBar)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject(StringResolver.ResolveString(918924519)), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.MinimumSize = New System.Drawing.Size(430, 412)
        Me.Name = StringResolver.ResolveString(918892645)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = StringResolver.ResolveString(918892657)
        Me.EditMenu.ResumeLayout(False)
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.ToolBar.ResumeLayout(False)
        Me.ToolBar.PerformLayout()
        Me.ButtonPanel.ResumeLayout(False)
        Me.ButtonPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public Hints As System.Windows.Forms.ToolTip
    Public WithEvents Editor As System.Windows.Forms.RichTextBox
    Public WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents SaveDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents ClearButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CloseButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolBarSeparatorLeft As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolBarSeparatorMiddle As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FindButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PasteButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolBarSeparatorRight As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMenuSeparatorTop As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FindMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMenuSeparatorMiddle As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UpperCaseMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LowerCaseMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMenuSeparatorBottom As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UndoMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents OperationBox As System.Windows.Forms.ComboBox
    Friend WithEvents RunButton As System.Windows.Forms.Button
End Class
