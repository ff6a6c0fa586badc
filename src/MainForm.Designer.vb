<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New PlaceholderResources(GetType(MainForm))
        Me._toolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.tlpTop = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbSelectNumber = New System.Windows.Forms.ComboBox()
        Me.txtRegExpression = New System.Windows.Forms.TextBox()
        Me.txtFind = New EnterSubmitComboBox()
        Me.lblRegExpression = New System.Windows.Forms.Label()
        Me.btnReplaceLarge = New System.Windows.Forms.Button()
        Me.btnFindLarge = New System.Windows.Forms.Button()
        Me.lblFind = New System.Windows.Forms.Label()
        Me.cmbActionType = New System.Windows.Forms.ComboBox()
        Me.txtReplace = New EnterSubmitComboBox()
        Me.lblFindDescr = New System.Windows.Forms.Label()
        Me.lblActionType = New System.Windows.Forms.Label()
        Me.lblReplace = New System.Windows.Forms.Label()
        Me.txtFindDescr = New System.Windows.Forms.TextBox()
        Me.btnSavedSearches = New System.Windows.Forms.Button()
        Me.lblItemsCount = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.btnDuplicate = New System.Windows.Forms.Button()
        Me.btnSelectNone = New System.Windows.Forms.Button()
        Me.cbMatchCase = New System.Windows.Forms.CheckBox()
        Me.cbWordBegining = New System.Windows.Forms.CheckBox()
        Me.cbAllVariations = New System.Windows.Forms.CheckBox()
        Me.cbWholeWord = New System.Windows.Forms.CheckBox()
        Me.cbSkipControl = New System.Windows.Forms.CheckBox()
        Me.cbMatchCharacters = New System.Windows.Forms.CheckBox()
        Me.lvTasks = New System.Windows.Forms.ListView()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.lblTasks = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.sfdSave = New System.Windows.Forms.SaveFileDialog()
        Me.ofdLoad = New System.Windows.Forms.OpenFileDialog()
        Me.btnFindReplace = New System.Windows.Forms.Button()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.flpActionButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.flpMenu = New System.Windows.Forms.FlowLayoutPanel()
        Me.flpCheckboxes = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlSeparatorTop = New System.Windows.Forms.Panel()
        Me.pnlSeparatorBottom = New System.Windows.Forms.Panel()
        Me.btnSelectInverse = New System.Windows.Forms.Button()
        Me.tlpTop.SuspendLayout()
        Me.tlpMain.SuspendLayout()
        Me.flpActionButtons.SuspendLayout()
        Me.flpMenu.SuspendLayout()
        Me.flpCheckboxes.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpTop
        '
        Me.tlpTop.AutoSize = True
        Me.tlpTop.ColumnCount = 6
        Me.tlpMain.SetColumnSpan(Me.tlpTop, 1)
        Me.tlpTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpTop.Controls.Add(Me.cmbSelectNumber, 2, 2)
        Me.tlpTop.Controls.Add(Me.txtRegExpression, 1, 3)
        Me.tlpTop.Controls.Add(Me.txtFind, 1, 1)
        Me.tlpTop.Controls.Add(Me.lblRegExpression, 0, 3)
        Me.tlpTop.Controls.Add(Me.btnReplaceLarge, 3, 2)
        Me.tlpTop.Controls.Add(Me.btnFindLarge, 3, 1)
        Me.tlpTop.Controls.Add(Me.lblFind, 0, 1)
        Me.tlpTop.Controls.Add(Me.cmbActionType, 1, 0)
        Me.tlpTop.Controls.Add(Me.txtReplace, 1, 2)
        Me.tlpTop.Controls.Add(Me.lblFindDescr, 0, 4)
        Me.tlpTop.Controls.Add(Me.lblActionType, 0, 0)
        Me.tlpTop.Controls.Add(Me.lblReplace, 0, 2)
        Me.tlpTop.Controls.Add(Me.txtFindDescr, 1, 4)
        Me.tlpTop.Controls.Add(Me.btnSavedSearches, 4, 1)
        Me.tlpTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpTop.Location = New System.Drawing.Point(157, 292)
        Me.tlpTop.Name = "tlpTop"
        Me.tlpTop.RowCount = 5
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpTop.Size = New System.Drawing.Size(833, 148)
        Me.tlpTop.TabIndex = 77
        '
        'cmbSelectNumber
        '
        Me.cmbSelectNumber.AccessibleName = "Replacement variation"
        Me.cmbSelectNumber.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmbSelectNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSelectNumber.FormattingEnabled = True
        Me.cmbSelectNumber.Location = New System.Drawing.Point(544, 63)
        Me.cmbSelectNumber.Name = "cmbSelectNumber"
        Me.cmbSelectNumber.Size = New System.Drawing.Size(221, 24)
        Me.cmbSelectNumber.TabIndex = 73
        '
        'txtRegExpression
        '
        Me.tlpTop.SetColumnSpan(Me.txtRegExpression, 2)
        Me.txtRegExpression.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRegExpression.Location = New System.Drawing.Point(87, 93)
        Me.txtRegExpression.Name = "txtRegExpression"
        Me.txtRegExpression.Size = New System.Drawing.Size(678, 23)
        Me.txtRegExpression.TabIndex = 1
        '
        'txtFind
        '
        Me.txtFind.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.tlpTop.SetColumnSpan(Me.txtFind, 2)
        Me.txtFind.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFind.FormattingEnabled = True
        Me.txtFind.Location = New System.Drawing.Point(87, 33)
        Me.txtFind.Name = "txtFind"
        Me.txtFind.Size = New System.Drawing.Size(678, 24)
        Me.txtFind.TabIndex = 7
        '
        'lblRegExpression
        '
        Me.lblRegExpression.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblRegExpression.AutoSize = True
        Me.lblRegExpression.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRegExpression.Location = New System.Drawing.Point(3, 96)
        Me.lblRegExpression.Name = "lblRegExpression"
        Me.lblRegExpression.Size = New System.Drawing.Size(78, 16)
        Me.lblRegExpression.TabIndex = 72
        Me.lblRegExpression.Text = "Expression:"
        Me.lblRegExpression.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnReplaceLarge
        '
        Me.btnReplaceLarge.AccessibleName = "Edit replacement text"
        Me.btnReplaceLarge.Image = CType(resources.GetObject("btnReplaceLarge.Image"), System.Drawing.Image)
        Me.btnReplaceLarge.Location = New System.Drawing.Point(771, 63)
        Me.btnReplaceLarge.Name = "btnReplaceLarge"
        Me.btnReplaceLarge.Size = New System.Drawing.Size(24, 24)
        Me.btnReplaceLarge.TabIndex = 10
        Me.btnReplaceLarge.UseVisualStyleBackColor = True
        '
        'btnFindLarge
        '
        Me.btnFindLarge.AccessibleName = "Edit find text"
        Me.btnFindLarge.Image = CType(resources.GetObject("btnFindLarge.Image"), System.Drawing.Image)
        Me.btnFindLarge.Location = New System.Drawing.Point(771, 33)
        Me.btnFindLarge.Name = "btnFindLarge"
        Me.btnFindLarge.Size = New System.Drawing.Size(24, 24)
        Me.btnFindLarge.TabIndex = 9
        Me.btnFindLarge.UseVisualStyleBackColor = True
        '
        'lblFind
        '
        Me.lblFind.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblFind.AutoSize = True
        Me.lblFind.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFind.Location = New System.Drawing.Point(28, 37)
        Me.lblFind.Name = "lblFind"
        Me.lblFind.Size = New System.Drawing.Size(53, 16)
        Me.lblFind.TabIndex = 59
        Me.lblFind.Text = "Find:"
        Me.lblFind.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbActionType
        '
        Me.cmbActionType.AccessibleName = "Action type"
        Me.tlpTop.SetColumnSpan(Me.cmbActionType, 2)
        Me.cmbActionType.Dock = System.Windows.Forms.DockStyle.Top
        Me.cmbActionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbActionType.FormattingEnabled = True
        Me.cmbActionType.Location = New System.Drawing.Point(87, 3)
        Me.cmbActionType.Name = "cmbActionType"
        Me.cmbActionType.Size = New System.Drawing.Size(678, 24)
        Me.cmbActionType.TabIndex = 6
        '
        'txtReplace
        '
        Me.txtReplace.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.txtReplace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtReplace.FormattingEnabled = True
        Me.txtReplace.Location = New System.Drawing.Point(87, 63)
        Me.txtReplace.Name = "txtReplace"
        Me.txtReplace.Size = New System.Drawing.Size(451, 24)
        Me.txtReplace.TabIndex = 8
        '
        'lblFindDescr
        '
        Me.lblFindDescr.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblFindDescr.AutoSize = True
        Me.lblFindDescr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFindDescr.Location = New System.Drawing.Point(9, 125)
        Me.lblFindDescr.Name = "lblFindDescr"
        Me.lblFindDescr.Size = New System.Drawing.Size(72, 16)
        Me.lblFindDescr.TabIndex = 61
        Me.lblFindDescr.Text = "Note:"
        Me.lblFindDescr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblActionType
        '
        Me.lblActionType.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblActionType.AutoSize = True
        Me.lblActionType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblActionType.Location = New System.Drawing.Point(5, 7)
        Me.lblActionType.Name = "lblActionType"
        Me.lblActionType.Size = New System.Drawing.Size(76, 16)
        Me.lblActionType.TabIndex = 68
        Me.lblActionType.Text = "Action:"
        Me.lblActionType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblReplace
        '
        Me.lblReplace.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblReplace.AutoSize = True
        Me.lblReplace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReplace.Location = New System.Drawing.Point(17, 67)
        Me.lblReplace.Name = "lblReplace"
        Me.lblReplace.Size = New System.Drawing.Size(64, 16)
        Me.lblReplace.TabIndex = 60
        Me.lblReplace.Text = "Replace:"
        Me.lblReplace.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFindDescr
        '
        Me.tlpTop.SetColumnSpan(Me.txtFindDescr, 2)
        Me.txtFindDescr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFindDescr.Location = New System.Drawing.Point(87, 122)
        Me.txtFindDescr.Name = "txtFindDescr"
        Me.txtFindDescr.Size = New System.Drawing.Size(678, 23)
        Me.txtFindDescr.TabIndex = 12
        '
        'btnSavedSearches
        '
        Me.btnSavedSearches.AccessibleName = "Saved searches"
        Me.btnSavedSearches.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnSavedSearches.Image = CType(resources.GetObject("btnSavedSearches.Image"), System.Drawing.Image)
        Me.btnSavedSearches.Location = New System.Drawing.Point(801, 45)
        Me.btnSavedSearches.Name = "btnSavedSearches"
        Me.tlpTop.SetRowSpan(Me.btnSavedSearches, 2)
        Me.btnSavedSearches.Size = New System.Drawing.Size(29, 30)
        Me.btnSavedSearches.TabIndex = 11
        '
        'lblItemsCount
        '
        Me.lblItemsCount.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblItemsCount.AutoSize = True
        Me.lblItemsCount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemsCount.ForeColor = System.Drawing.Color.DimGray
        Me.lblItemsCount.Location = New System.Drawing.Point(408, 11)
        Me.lblItemsCount.Name = "lblItemsCount"
        Me.lblItemsCount.Size = New System.Drawing.Size(95, 16)
        Me.lblItemsCount.TabIndex = 75
        Me.lblItemsCount.Text = "0 records"
        '
        'btnSearch
        '
        Me.btnSearch.AccessibleName = "Search in task list"
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Image = CType(resources.GetObject("btnSearch.Image"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(1131, 58)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(32, 32)
        Me.btnSearch.TabIndex = 5
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'btnDuplicate
        '
        Me.btnDuplicate.AccessibleName = "Duplicate"
        Me.btnDuplicate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDuplicate.AutoSize = True
        Me.btnDuplicate.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnDuplicate.Enabled = False
        Me.btnDuplicate.Image = CType(resources.GetObject("btnDuplicate.Image"), System.Drawing.Image)
        Me.btnDuplicate.Location = New System.Drawing.Point(3, 192)
        Me.btnDuplicate.Name = "btnDuplicate"
        Me.btnDuplicate.Size = New System.Drawing.Size(148, 26)
        Me.btnDuplicate.TabIndex = 3
        Me.btnDuplicate.Text = "Duplicate"
        Me.btnDuplicate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'btnSelectNone
        '
        Me.btnSelectNone.AccessibleName = "Clear selection"
        Me.btnSelectNone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectNone.AutoSize = True
        Me.btnSelectNone.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSelectNone.Image = CType(resources.GetObject("btnSelectNone.Image"), System.Drawing.Image)
        Me.btnSelectNone.Location = New System.Drawing.Point(3, 256)
        Me.btnSelectNone.Name = "btnSelectNone"
        Me.btnSelectNone.Size = New System.Drawing.Size(148, 26)
        Me.btnSelectNone.TabIndex = 4
        Me.btnSelectNone.Text = "Clear selection"
        Me.btnSelectNone.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'cbMatchCase
        '
        Me.cbMatchCase.AutoSize = True
        Me.cbMatchCase.BackColor = System.Drawing.Color.Transparent
        Me.cbMatchCase.Checked = True
        Me.cbMatchCase.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbMatchCase.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbMatchCase.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMatchCase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbMatchCase.Location = New System.Drawing.Point(3, 3)
        Me.cbMatchCase.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.cbMatchCase.Name = "cbMatchCase"
        Me.cbMatchCase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbMatchCase.Size = New System.Drawing.Size(153, 20)
        Me.cbMatchCase.TabIndex = 0
        Me.cbMatchCase.Text = "Match case"
        Me.cbMatchCase.UseVisualStyleBackColor = False
        '
        'cbWordBegining
        '
        Me.cbWordBegining.AutoSize = True
        Me.cbWordBegining.BackColor = System.Drawing.Color.Transparent
        Me.cbWordBegining.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbWordBegining.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbWordBegining.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbWordBegining.Location = New System.Drawing.Point(3, 118)
        Me.cbWordBegining.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.cbWordBegining.Name = "cbWordBegining"
        Me.cbWordBegining.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbWordBegining.Size = New System.Drawing.Size(124, 20)
        Me.cbWordBegining.TabIndex = 5
        Me.cbWordBegining.Text = "Word beginning"
        Me.cbWordBegining.UseVisualStyleBackColor = False
        '
        'cbAllVariations
        '
        Me.cbAllVariations.AutoSize = True
        Me.cbAllVariations.BackColor = System.Drawing.Color.Transparent
        Me.cbAllVariations.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbAllVariations.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAllVariations.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbAllVariations.Location = New System.Drawing.Point(3, 95)
        Me.cbAllVariations.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.cbAllVariations.Name = "cbAllVariations"
        Me.cbAllVariations.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbAllVariations.Size = New System.Drawing.Size(141, 20)
        Me.cbAllVariations.TabIndex = 4
        Me.cbAllVariations.Text = "All variations"
        Me.cbAllVariations.UseVisualStyleBackColor = False
        '
        'cbWholeWord
        '
        Me.cbWholeWord.AutoSize = True
        Me.cbWholeWord.BackColor = System.Drawing.Color.Transparent
        Me.cbWholeWord.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbWholeWord.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbWholeWord.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbWholeWord.Location = New System.Drawing.Point(3, 72)
        Me.cbWholeWord.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.cbWholeWord.Name = "cbWholeWord"
        Me.cbWholeWord.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbWholeWord.Size = New System.Drawing.Size(161, 20)
        Me.cbWholeWord.TabIndex = 3
        Me.cbWholeWord.Text = "Whole word"
        Me.cbWholeWord.UseVisualStyleBackColor = False
        '
        'cbSkipControl
        '
        Me.cbSkipControl.AutoSize = True
        Me.cbSkipControl.BackColor = System.Drawing.Color.Transparent
        Me.cbSkipControl.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbSkipControl.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSkipControl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbSkipControl.Location = New System.Drawing.Point(3, 49)
        Me.cbSkipControl.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.cbSkipControl.Name = "cbSkipControl"
        Me.cbSkipControl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbSkipControl.Size = New System.Drawing.Size(148, 20)
        Me.cbSkipControl.TabIndex = 2
        Me.cbSkipControl.Text = "Skip control characters"
        Me.cbSkipControl.UseVisualStyleBackColor = False
        '
        'cbMatchCharacters
        '
        Me.cbMatchCharacters.AutoSize = True
        Me.cbMatchCharacters.BackColor = System.Drawing.Color.Transparent
        Me.cbMatchCharacters.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbMatchCharacters.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMatchCharacters.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbMatchCharacters.Location = New System.Drawing.Point(3, 26)
        Me.cbMatchCharacters.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.cbMatchCharacters.Name = "cbMatchCharacters"
        Me.cbMatchCharacters.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbMatchCharacters.Size = New System.Drawing.Size(148, 20)
        Me.cbMatchCharacters.TabIndex = 1
        Me.cbMatchCharacters.Text = "Match characters"
        Me.cbMatchCharacters.UseVisualStyleBackColor = False
        '
        'lvTasks
        '
        Me.lvTasks.CheckBoxes = True
        Me.tlpMain.SetColumnSpan(Me.lvTasks, 3)
        Me.lvTasks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvTasks.FullRowSelect = True
        Me.lvTasks.HideSelection = False
        Me.lvTasks.Location = New System.Drawing.Point(157, 96)
        Me.lvTasks.Name = "lvTasks"
        Me.tlpMain.SetRowSpan(Me.lvTasks, 7)
        Me.lvTasks.Size = New System.Drawing.Size(1006, 190)
        Me.lvTasks.TabIndex = 53
        Me.lvTasks.UseCompatibleStateImageBehavior = False
        Me.lvTasks.View = System.Windows.Forms.View.Details
        '
        'btnDown
        '
        Me.btnDown.AccessibleName = "Move down"
        Me.btnDown.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDown.AutoSize = True
        Me.btnDown.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnDown.Enabled = False
        Me.btnDown.Image = CType(resources.GetObject("btnDown.Image"), System.Drawing.Image)
        Me.btnDown.Location = New System.Drawing.Point(3, 128)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(148, 26)
        Me.btnDown.TabIndex = 1
        Me.btnDown.Text = "Move down"
        Me.btnDown.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'btnUp
        '
        Me.btnUp.AccessibleName = "Move up"
        Me.btnUp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUp.AutoSize = True
        Me.btnUp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnUp.Enabled = False
        Me.btnUp.Image = CType(resources.GetObject("btnUp.Image"), System.Drawing.Image)
        Me.btnUp.Location = New System.Drawing.Point(3, 96)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(148, 26)
        Me.btnUp.TabIndex = 0
        Me.btnUp.Text = "Move up"
        Me.btnUp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'btnRemove
        '
        Me.btnRemove.AccessibleName = "Remove"
        Me.btnRemove.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemove.AutoSize = True
        Me.btnRemove.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnRemove.Enabled = False
        Me.btnRemove.Image = CType(resources.GetObject("btnRemove.Image"), System.Drawing.Image)
        Me.btnRemove.Location = New System.Drawing.Point(3, 160)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(148, 26)
        Me.btnRemove.TabIndex = 2
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'lblTasks
        '
        Me.lblTasks.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTasks.AutoSize = True
        Me.lblTasks.BackColor = System.Drawing.SystemColors.Control
        Me.tlpMain.SetColumnSpan(Me.lblTasks, 2)
        Me.lblTasks.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTasks.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTasks.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTasks.Location = New System.Drawing.Point(157, 77)
        Me.lblTasks.Name = "lblTasks"
        Me.lblTasks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTasks.Size = New System.Drawing.Size(210, 16)
        Me.lblTasks.TabIndex = 12
        Me.lblTasks.Text = "Tasks:"
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.AutoSize = True
        Me.tlpMain.SetColumnSpan(Me.btnAdd, 2)
        Me.btnAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAdd.Image = CType(ImageResources.Bitmap01, System.Drawing.Image)
        Me.btnAdd.Location = New System.Drawing.Point(157, 446)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(184, 30)
        Me.btnAdd.TabIndex = 58
        Me.btnAdd.Text = "Add / Update task"
        Me.btnAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnImport
        '
        Me.btnImport.AccessibleName = "Import"
        Me.btnImport.Image = CType(resources.GetObject("btnImport.Image"), System.Drawing.Image)
        Me.btnImport.Location = New System.Drawing.Point(305, 3)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(97, 33)
        Me.btnImport.TabIndex = 3
        Me.btnImport.Text = "Import"
        Me.btnImport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'btnLoad
        '
        Me.btnLoad.AccessibleName = "Load"
        Me.btnLoad.Image = CType(resources.GetObject("btnLoad.Image"), System.Drawing.Image)
        Me.btnLoad.Location = New System.Drawing.Point(99, 3)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(97, 33)
        Me.btnLoad.TabIndex = 1
        Me.btnLoad.Text = "Load"
        Me.btnLoad.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'btnClear
        '
        Me.btnClear.AccessibleName = "New"
        Me.btnClear.Image = CType(resources.GetObject("btnClear.Image"), System.Drawing.Image)
        Me.btnClear.Location = New System.Drawing.Point(3, 3)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(90, 33)
        Me.btnClear.TabIndex = 0
        Me.btnClear.Text = "New"
        Me.btnClear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'btnSave
        '
        Me.btnSave.AccessibleName = "Save"
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.Location = New System.Drawing.Point(202, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(97, 33)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'ofdLoad
        '
        Me.ofdLoad.FileName = "OpenFileDialog1"
        '
        'btnFindReplace
        '
        Me.btnFindReplace.AccessibleName = "Find and replace"
        Me.btnFindReplace.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFindReplace.Location = New System.Drawing.Point(1123, 3)
        Me.btnFindReplace.Name = "btnFindReplace"
        Me.btnFindReplace.Size = New System.Drawing.Size(40, 40)
        Me.btnFindReplace.TabIndex = 0
        '
        'tlpMain
        '
        Me.tlpMain.AutoSize = True
        Me.tlpMain.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpMain.ColumnCount = 4
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMain.Controls.Add(Me.flpActionButtons, 0, 13)
        Me.tlpMain.Controls.Add(Me.flpMenu, 0, 0)
        Me.tlpMain.Controls.Add(Me.flpCheckboxes, 2, 10)
        Me.tlpMain.Controls.Add(Me.btnFindReplace, 3, 0)
        Me.tlpMain.Controls.Add(Me.tlpTop, 1, 10)
        Me.tlpMain.Controls.Add(Me.btnUp, 0, 3)
        Me.tlpMain.Controls.Add(Me.btnDown, 0, 4)
        Me.tlpMain.Controls.Add(Me.btnSearch, 3, 2)
        Me.tlpMain.Controls.Add(Me.lvTasks, 1, 3)
        Me.tlpMain.Controls.Add(Me.lblTasks, 1, 2)
        Me.tlpMain.Controls.Add(Me.btnSelectNone, 0, 8)
        Me.tlpMain.Controls.Add(Me.btnDuplicate, 0, 6)
        Me.tlpMain.Controls.Add(Me.btnRemove, 0, 5)
        Me.tlpMain.Controls.Add(Me.btnAdd, 1, 11)
        Me.tlpMain.Controls.Add(Me.pnlSeparatorTop, 0, 1)
        Me.tlpMain.Controls.Add(Me.pnlSeparatorBottom, 0, 12)
        Me.tlpMain.Controls.Add(Me.btnSelectInverse, 0, 7)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(8, 8)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 14
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMain.Size = New System.Drawing.Size(1166, 537)
        Me.tlpMain.TabIndex = 54
        '
        'flpActionButtons
        '
        Me.flpActionButtons.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.flpActionButtons.AutoSize = True
        Me.flpActionButtons.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpMain.SetColumnSpan(Me.flpActionButtons, 4)
        Me.flpActionButtons.Controls.Add(Me.btnOk)
        Me.flpActionButtons.Controls.Add(Me.btnCancel)
        Me.flpActionButtons.Location = New System.Drawing.Point(461, 491)
        Me.flpActionButtons.Name = "flpActionButtons"
        Me.flpActionButtons.Size = New System.Drawing.Size(244, 43)
        Me.flpActionButtons.TabIndex = 55
        '
        'btnOk
        '
        Me.btnOk.AccessibleName = "OK"
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.Location = New System.Drawing.Point(3, 3)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(116, 37)
        Me.btnOk.TabIndex = 2
        Me.btnOk.Text = "OK"
        Me.btnOk.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleName = "Cancel"
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(125, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(116, 37)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'flpMenu
        '
        Me.flpMenu.AutoSize = True
        Me.flpMenu.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpMain.SetColumnSpan(Me.flpMenu, 3)
        Me.flpMenu.Controls.Add(Me.btnClear)
        Me.flpMenu.Controls.Add(Me.btnLoad)
        Me.flpMenu.Controls.Add(Me.btnSave)
        Me.flpMenu.Controls.Add(Me.btnImport)
        Me.flpMenu.Controls.Add(Me.lblItemsCount)
        Me.flpMenu.Location = New System.Drawing.Point(3, 3)
        Me.flpMenu.Name = "flpMenu"
        Me.flpMenu.Size = New System.Drawing.Size(506, 39)
        Me.flpMenu.TabIndex = 55
        Me.flpMenu.WrapContents = False
        '
        'flpCheckboxes
        '
        Me.flpCheckboxes.AutoSize = True
        Me.flpCheckboxes.Controls.Add(Me.cbMatchCase)
        Me.flpCheckboxes.Controls.Add(Me.cbMatchCharacters)
        Me.flpCheckboxes.Controls.Add(Me.cbSkipControl)
        Me.flpCheckboxes.Controls.Add(Me.cbWholeWord)
        Me.flpCheckboxes.Controls.Add(Me.cbAllVariations)
        Me.flpCheckboxes.Controls.Add(Me.cbWordBegining)
        Me.flpCheckboxes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpCheckboxes.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpCheckboxes.Location = New System.Drawing.Point(996, 292)
        Me.flpCheckboxes.Name = "flpCheckboxes"
        Me.flpCheckboxes.Size = New System.Drawing.Size(167, 148)
        Me.flpCheckboxes.TabIndex = 75
        '
        'pnlSeparatorTop
        '
        Me.pnlSeparatorTop.BackColor = System.Drawing.Color.SteelBlue
        Me.tlpMain.SetColumnSpan(Me.pnlSeparatorTop, 4)
        Me.pnlSeparatorTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSeparatorTop.Location = New System.Drawing.Point(3, 49)
        Me.pnlSeparatorTop.Name = "pnlSeparatorTop"
        Me.pnlSeparatorTop.Size = New System.Drawing.Size(1160, 3)
        Me.pnlSeparatorTop.TabIndex = 78
        '
        'pnlSeparatorBottom
        '
        Me.pnlSeparatorBottom.BackColor = System.Drawing.Color.SteelBlue
        Me.tlpMain.SetColumnSpan(Me.pnlSeparatorBottom, 4)
        Me.pnlSeparatorBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSeparatorBottom.Location = New System.Drawing.Point(3, 482)
        Me.pnlSeparatorBottom.Name = "pnlSeparatorBottom"
        Me.pnlSeparatorBottom.Size = New System.Drawing.Size(1160, 3)
        Me.pnlSeparatorBottom.TabIndex = 79
        '
        'btnSelectInverse
        '
        Me.btnSelectInverse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectInverse.AutoSize = True
        Me.btnSelectInverse.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSelectInverse.Image = CType(resources.GetObject("btnSelectInverse.Image"), System.Drawing.Image)
        Me.btnSelectInverse.Location = New System.Drawing.Point(3, 224)
        Me.btnSelectInverse.Name = "btnSelectInverse"
        Me.btnSelectInverse.Size = New System.Drawing.Size(148, 26)
        Me.btnSelectInverse.TabIndex = 80
        Me.btnSelectInverse.Text = "Invert checks"
        Me.btnSelectInverse.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSelectInverse.UseVisualStyleBackColor = True
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(1182, 553)
        Me.Controls.Add(Me.tlpMain)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MinimumSize = New System.Drawing.Size(700, 400)
        Me.Name = "MainForm"
        Me.Padding = New System.Windows.Forms.Padding(8)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Task list"
        Me.tlpTop.ResumeLayout(False)
        Me.tlpTop.PerformLayout()
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        Me.flpActionButtons.ResumeLayout(False)
        Me.flpMenu.ResumeLayout(False)
        Me.flpMenu.PerformLayout()
        Me.flpCheckboxes.ResumeLayout(False)
        Me.flpCheckboxes.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public _toolTip As System.Windows.Forms.ToolTip
    Public WithEvents btnDown As System.Windows.Forms.Button
    Public WithEvents btnUp As System.Windows.Forms.Button
    Public WithEvents btnRemove As System.Windows.Forms.Button
    Public WithEvents btnSave As System.Windows.Forms.Button
    Public WithEvents btnClear As System.Windows.Forms.Button
    Public WithEvents lblTasks As System.Windows.Forms.Label
    Friend WithEvents txtReplace As EnterSubmitComboBox
    Friend WithEvents txtFind As EnterSubmitComboBox
    Friend WithEvents btnReplaceLarge As System.Windows.Forms.Button
    Friend WithEvents btnFindLarge As System.Windows.Forms.Button
    Public WithEvents btnSavedSearches As System.Windows.Forms.Button
    Friend WithEvents lvTasks As System.Windows.Forms.ListView
    Public WithEvents cbWholeWord As System.Windows.Forms.CheckBox
    Public WithEvents cbAllVariations As System.Windows.Forms.CheckBox
    Public WithEvents cbWordBegining As System.Windows.Forms.CheckBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lblReplace As System.Windows.Forms.Label
    Friend WithEvents lblFind As System.Windows.Forms.Label
    Public WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents sfdSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ofdLoad As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtFindDescr As System.Windows.Forms.TextBox
    Friend WithEvents lblFindDescr As System.Windows.Forms.Label
    Public WithEvents cbSkipControl As System.Windows.Forms.CheckBox
    Public WithEvents cbMatchCase As System.Windows.Forms.CheckBox
    Public WithEvents cbMatchCharacters As System.Windows.Forms.CheckBox
    Friend WithEvents txtRegExpression As System.Windows.Forms.TextBox
    Friend WithEvents lblActionType As System.Windows.Forms.Label
    Friend WithEvents cmbActionType As System.Windows.Forms.ComboBox
    Friend WithEvents lblRegExpression As System.Windows.Forms.Label
    Public WithEvents btnSelectNone As System.Windows.Forms.Button
    Public WithEvents btnDuplicate As System.Windows.Forms.Button
    Friend WithEvents btnFindReplace As System.Windows.Forms.Button
    Public WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents lblItemsCount As System.Windows.Forms.Label
    Friend WithEvents tlpTop As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents flpCheckboxes As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents flpMenu As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents flpActionButtons As System.Windows.Forms.FlowLayoutPanel
    Public WithEvents btnOk As System.Windows.Forms.Button
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlSeparatorTop As System.Windows.Forms.Panel
    Friend WithEvents pnlSeparatorBottom As System.Windows.Forms.Panel
    Friend WithEvents btnSelectInverse As System.Windows.Forms.Button
    Friend WithEvents cmbSelectNumber As System.Windows.Forms.ComboBox
End Class
