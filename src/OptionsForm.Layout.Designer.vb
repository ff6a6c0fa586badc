Partial Friend NotInheritable Class OptionsForm
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent() Handles MyBase.Load
        Me._componentsContainer = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New PlaceholderResources(GetType(OptionsForm))
        Me._helpToolTip = New System.Windows.Forms.ToolTip(Me._componentsContainer)
        Me.AddShortcutButton = New System.Windows.Forms.Button()
        Me.ResetLayoutButton = New System.Windows.Forms.Button()
        Me.AddColumnButton = New System.Windows.Forms.Button()
        Me.RemoveRowButton = New System.Windows.Forms.Button()
        Me.GetPrimaryButton = New System.Windows.Forms.Button()
        Me.GetSecondaryButton = New System.Windows.Forms.Button()
        Me.GetTertiaryButton = New System.Windows.Forms.Button()
        Me.MainTabs = New System.Windows.Forms.TabControl()
        Me.GeneralTab = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.StatusBarLabel = New System.Windows.Forms.Label()
        Me.WordWrapCheck = New System.Windows.Forms.CheckBox()
        Me.ShowToolbarCheck = New System.Windows.Forms.CheckBox()
        Me.ExtractStyleUnderline = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.AutoHideCheck = New System.Windows.Forms.CheckBox()
        Me.ExtractStyleCapsRadioButtonREADONLY = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.RegexLengthLabel = New System.Windows.Forms.Label()
        Me.ExportStyleOnlyContinuous = New System.Windows.Forms.Button()
        Me.ExportStyleContinuousComboBox = New System.Windows.Forms.Label()
        Me.RegexCalcButton = New System.Windows.Forms.Label()
        Me.EncodingComboBox = New System.Windows.Forms.ComboBox()
        Me.LineNumbersLabel = New System.Windows.Forms.Label()
        Me.ExportDefaultExtractMode = New System.Windows.Forms.CheckBox()
        Me.Label32 = New System.Windows.Forms.TextBox()
        Me.AdvancedTab = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DarkModeCheck = New System.Windows.Forms.CheckBox()
        Me.AutoSaveCheck = New System.Windows.Forms.CheckBox()
        Me.EnableLoggingCheck = New System.Windows.Forms.CheckBox()
        Me.MinimizeLabel = New System.Windows.Forms.Label()
        Me.ThemeComboBox = New System.Windows.Forms.ComboBox()
        Me.ExportProtectDocument = New System.Windows.Forms.CheckBox()
        Me.PrivacyTab = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.MarginToleranceSpinBox = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.BackColorLabel = New System.Windows.Forms.Label()
        Me.ZoomLabel = New System.Windows.Forms.Label()
        Me.BorderLabel = New System.Windows.Forms.Label()
        Me.ForeColorLabel = New System.Windows.Forms.Label()
        Me.SaveThemeButton = New System.Windows.Forms.Button()
        Me.DeleteThemeButton = New System.Windows.Forms.Button()
        Me.ThemeNameLabel = New System.Windows.Forms.Label()
        Me.ResetColorsButton = New System.Windows.Forms.Button()
        Me.ImportButton = New System.Windows.Forms.Button()
        Me.BrowseFontButton = New System.Windows.Forms.Button()
        Me.PreviewButton = New System.Windows.Forms.Button()
        Me.ThemeStatusLabel = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Label()
        Me.SizeLabel = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.NumericUpDown()
        Me.ShowHiddenCheck = New System.Windows.Forms.CheckBox()
        Me.RegexLabel = New System.Windows.Forms.Label()
        Me.TextExtractRegexComboBox = New System.Windows.Forms.NumericUpDown()
        Me.TextExtractStyleRadioButtonREADONLY = New System.Windows.Forms.NumericUpDown()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.PathLabel = New System.Windows.Forms.Label()
        Me.ExtrasTab = New System.Windows.Forms.TabPage()
        Me.ExtrasFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.UpdateLabel = New System.Windows.Forms.Label()
        Me.StartupCheck = New System.Windows.Forms.CheckBox()
        Me.CheckForUpdatesCheck = New System.Windows.Forms.CheckBox()
        Me.ConfirmExitCheck = New System.Windows.Forms.CheckBox()
        Me.ShowStatusBarCheck = New System.Windows.Forms.CheckBox()
        Me.ColorsTab = New System.Windows.Forms.TabPage()
        Me.ColorsFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.ColorsHeaderLabel = New System.Windows.Forms.Label()
        Me.ColorsSpinBox = New System.Windows.Forms.NumericUpDown()
        Me.ColorPreviewLabel = New System.Windows.Forms.Label()
        Me.FontLabel = New System.Windows.Forms.Label()
        Me.ClearHistoryButton = New System.Windows.Forms.Button()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.RestoreButton = New System.Windows.Forms.Button()
        Me.ChooseFontButton = New System.Windows.Forms.Button()
        Me.ChooseColorButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.ExportButton = New System.Windows.Forms.Button()
        Me.MoreColorsButton = New System.Windows.Forms.Button()
        Me.ShortcutsTab = New System.Windows.Forms.TabPage()
        Me.ShortcutsLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.ShortcutKeysLabel = New System.Windows.Forms.Label()
        Me.LightThemeLabel = New System.Windows.Forms.Label()
        Me.ShortcutResultTextBox = New System.Windows.Forms.TextBox()
        Me.SearchTextBox = New System.Windows.Forms.TextBox()
        Me.ShortcutResultLabel = New System.Windows.Forms.Label()
        Me.DarkThemeRadio = New System.Windows.Forms.RadioButton()
        Me.SearchLabel = New System.Windows.Forms.Label()
        Me.ShortcutKeysTextBox = New System.Windows.Forms.TextBox()
        Me.LightThemeRadio = New System.Windows.Forms.RadioButton()
        Me.ShortcutLabel = New System.Windows.Forms.Label()
        Me.ShortcutTextBox = New System.Windows.Forms.TextBox()
        Me.ColorPicker = New System.Windows.Forms.ColorDialog()
        Me.FontPicker = New System.Windows.Forms.FontDialog()
        Me.ImportFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.TextExtractStyleTextFlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.TextExtractModeTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.MainTabs.SuspendLayout()
        Me.GeneralTab.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.AdvancedTab.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.PrivacyTab.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        CType(Me.MarginToleranceSpinBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextExtractRegexComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextExtractStyleRadioButtonREADONLY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExtrasTab.SuspendLayout()
        Me.ExtrasFlowPanel.SuspendLayout()
        Me.ColorsTab.SuspendLayout()
        Me.ColorsFlowPanel.SuspendLayout()
        CType(Me.ColorsSpinBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ShortcutsTab.SuspendLayout()
        Me.ShortcutsLayoutPanel.SuspendLayout()
        Me.TextExtractStyleTextFlowLayoutPanel.SuspendLayout()
        Me.TextExtractModeTableLayoutPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'AddShortcutButton
        '
        Me.AddShortcutButton.AccessibleName = StringResolver.ResolveString(918894881)
        Me.AddShortcutButton.AutoSize = True
        Me.AddShortcutButton.Location = New System.Drawing.Point(553, 65)
        Me.AddShortcutButton.Name = StringResolver.ResolveString(918894912)
        Me.AddShortcutButton.Size = New System.Drawing.Size(31, 27)
        Me.AddShortcutButton.TabIndex = 3
        Me.AddShortcutButton.Text = StringResolver.ResolveString(918914664)
        Me._helpToolTip.SetToolTip(Me.AddShortcutButton, StringResolver.ResolveString(918894954))
        Me.AddShortcutButton.UseVisualStyleBackColor = True
        '
        'ResetLayoutButton
        '
        Me.ResetLayoutButton.AccessibleName = StringResolver.ResolveString(918894969)
        Me.ResetLayoutButton.AutoSize = True
        Me.ResetLayoutButton.Location = New System.Drawing.Point(553, 222)
        Me.ResetLayoutButton.Name = StringResolver.ResolveString(918895276)
        Me.ResetLayoutButton.Size = New System.Drawing.Size(31, 27)
        Me.ResetLayoutButton.TabIndex = 1
        Me.ResetLayoutButton.Text = StringResolver.ResolveString(918914664)
        Me._helpToolTip.SetToolTip(Me.ResetLayoutButton, StringResolver.ResolveString(918894954))
        Me.ResetLayoutButton.UseVisualStyleBackColor = True
        '
        'AddColumnButton
        '
        Me.AddColumnButton.AccessibleName = StringResolver.ResolveString(918895285)
        Me.AddColumnButton.AutoSize = True
        Me.AddColumnButton.Location = New System.Drawing.Point(553, 269)
        Me.AddColumnButton.Name = StringResolver.ResolveString(918895320)
        Me.AddColumnButton.Size = New System.Drawing.Size(31, 27)
        Me.AddColumnButton.TabIndex = 3
        Me.AddColumnButton.Text = StringResolver.ResolveString(918914664)
        Me._helpToolTip.SetToolTip(Me.AddColumnButton, StringResolver.ResolveString(918894954))
        Me.AddColumnButton.UseVisualStyleBackColor = True
        '
        'RemoveRowButton
        '
        Me.RemoveRowButton.AccessibleName = StringResolver.ResolveString(918894881)
        Me.RemoveRowButton.AutoSize = True
        Me.RemoveRowButton.Enabled = False
        Me.RemoveRowButton.Location = New System.Drawing.Point(553, 322)
        Me.RemoveRowButton.Name = StringResolver.ResolveString(918895335)
        Me.RemoveRowButton.Size = New System.Drawing.Size(31, 27)
        Me.RemoveRowButton.TabIndex = 58
        Me.RemoveRowButton.Text = StringResolver.ResolveString(918914664)
        Me._helpToolTip.SetToolTip(Me.RemoveRowButton, StringResolver.ResolveString(918894954))
        Me.RemoveRowButton.UseVisualStyleBackColor = True
        '
        'GetPrimaryButton
        '
        Me.GetPrimaryButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GetPrimaryButton.AutoSize = True
        Me.GetPrimaryButton.Location = New System.Drawing.Point(198, 3)
        Me.GetPrimaryButton.Name = StringResolver.ResolveString(918895350)
        Me.GetPrimaryButton.Size = New System.Drawing.Size(89, 27)
        Me.GetPrimaryButton.TabIndex = 1
        Me.GetPrimaryButton.Text = StringResolver.ResolveString(918895111)
        '
        'GetSecondaryButton
        '
        Me.GetSecondaryButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GetSecondaryButton.AutoSize = True
        Me.GetSecondaryButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.GetSecondaryButton.Location = New System.Drawing.Point(103, 3)
        Me.GetSecondaryButton.Name = StringResolver.ResolveString(918895131)
        Me.GetSecondaryButton.Size = New System.Drawing.Size(89, 27)
        Me.GetSecondaryButton.TabIndex = 2
        Me.GetSecondaryButton.Text = StringResolver.ResolveString(918926289)
        '
        'GetTertiaryButton
        '
        Me.GetTertiaryButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GetTertiaryButton.AutoSize = True
        Me.GetTertiaryButton.Location = New System.Drawing.Point(8, 3)
        Me.GetTertiaryButton.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me.GetTertiaryButton.Name = StringResolver.ResolveString(918895147)
        Me.GetTertiaryButton.Size = New System.Drawing.Size(89, 27)
        Me.GetTertiaryButton.TabIndex = 0
        Me.GetTertiaryButton.Text = StringResolver.ResolveString(918914899)
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.GeneralTab)
        Me.MainTabs.Controls.Add(Me.AdvancedTab)
        Me.MainTabs.Controls.Add(Me.PrivacyTab)
        Me.MainTabs.Controls.Add(Me.ExtrasTab)
        Me.MainTabs.Controls.Add(Me.ColorsTab)
        Me.MainTabs.Controls.Add(Me.ShortcutsTab)
        Me.MainTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTabs.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainTabs.Location = New System.Drawing.Point(3, 3)
        Me.MainTabs.Name = StringResolver.ResolveString(918940361)
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(611, 476)
        Me.MainTabs.TabIndex = 0
        '
        'GeneralTab
        '
        Me.GeneralTab.AutoScroll = True
        Me.GeneralTab.Controls.Add(Me.TableLayoutPanel10)
        Me.GeneralTab.Location = New System.Drawing.Point(4, 23)
        Me.GeneralTab.Name = StringResolver.ResolveString(918940375)
        Me.GeneralTab.Padding = New System.Windows.Forms.Padding(8)
        Me.GeneralTab.Size = New System.Drawing.Size(603, 449)
        Me.GeneralTab.TabIndex = 0
        Me.GeneralTab.Text = StringResolver.ResolveString(918895167)
        Me.GeneralTab.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.AutoSize = True
        Me.TableLayoutPanel10.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel10.ColumnCount = 2
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel10.Controls.Add(Me.StatusBarLabel, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.WordWrapCheck, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.ShowToolbarCheck, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.ExtractStyleUnderline, 0, 13)
        Me.TableLayoutPanel10.Controls.Add(Me.Label7, 0, 12)
        Me.TableLayoutPanel10.Controls.Add(Me.AutoHideCheck, 0, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.ExtractStyleCapsRadioButtonREADONLY, 0, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel5, 0, 10)
        Me.TableLayoutPanel10.Controls.Add(Me.RegexCalcButton, 0, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.EncodingComboBox, 0, 9)
        Me.TableLayoutPanel10.Controls.Add(Me.LineNumbersLabel, 0, 8)
        Me.TableLayoutPanel10.Controls.Add(Me.ExportDefaultExtractMode, 0, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.RemoveRowButton, 1, 14)
        Me.TableLayoutPanel10.Controls.Add(Me.Label32, 0, 14)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(8, 8)
        Me.TableLayoutPanel10.Name = StringResolver.ResolveString(918913756)
        Me.TableLayoutPanel10.RowCount = 16
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(587, 433)
        Me.TableLayoutPanel10.TabIndex = 59
        '
        'StatusBarLabel
        '
        Me.StatusBarLabel.AutoSize = True
        Me.StatusBarLabel.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBarLabel.ForeColor = System.Drawing.Color.Black
        Me.StatusBarLabel.Location = New System.Drawing.Point(3, 0)
        Me.StatusBarLabel.Name = StringResolver.ResolveString(918895153)
        Me.StatusBarLabel.Padding = New System.Windows.Forms.Padding(0, 4, 4, 4)
        Me.StatusBarLabel.Size = New System.Drawing.Size(100, 22)
        Me.StatusBarLabel.TabIndex = 43
        Me.StatusBarLabel.Text = StringResolver.ResolveString(918895171)
        '
        'WordWrapCheck
        '
        Me.WordWrapCheck.AutoSize = True
        Me.WordWrapCheck.BackColor = System.Drawing.Color.Transparent
        Me.WordWrapCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.WordWrapCheck.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WordWrapCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WordWrapCheck.Location = New System.Drawing.Point(3, 25)
        Me.WordWrapCheck.Name = StringResolver.ResolveString(918895213)
        Me.WordWrapCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WordWrapCheck.Size = New System.Drawing.Size(178, 18)
        Me.WordWrapCheck.TabIndex = 0
        Me.WordWrapCheck.Text = StringResolver.ResolveString(918895229)
        Me.WordWrapCheck.UseVisualStyleBackColor = False
        '
        'ShowToolbarCheck
        '
        Me.ShowToolbarCheck.AutoSize = True
        Me.ShowToolbarCheck.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel10.SetColumnSpan(Me.ShowToolbarCheck, 2)
        Me.ShowToolbarCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.ShowToolbarCheck.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowToolbarCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShowToolbarCheck.Location = New System.Drawing.Point(3, 49)
        Me.ShowToolbarCheck.Name = StringResolver.ResolveString(918895513)
        Me.ShowToolbarCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowToolbarCheck.Size = New System.Drawing.Size(235, 18)
        Me.ShowToolbarCheck.TabIndex = 2
        Me.ShowToolbarCheck.Text = StringResolver.ResolveString(918895526)
        Me.ShowToolbarCheck.UseVisualStyleBackColor = False
        '
        'ExtractStyleUnderline
        '
        Me.ExtractStyleUnderline.AutoSize = True
        Me.ExtractStyleUnderline.Location = New System.Drawing.Point(3, 298)
        Me.ExtractStyleUnderline.Name = StringResolver.ResolveString(918895573)
        Me.ExtractStyleUnderline.Size = New System.Drawing.Size(137, 18)
        Me.ExtractStyleUnderline.TabIndex = 55
        Me.ExtractStyleUnderline.Text = StringResolver.ResolveString(918895588)
        Me.ExtractStyleUnderline.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(3, 277)
        Me.Label7.Name = StringResolver.ResolveString(918934046)
        Me.Label7.Padding = New System.Windows.Forms.Padding(0, 0, 0, 4)
        Me.Label7.Size = New System.Drawing.Size(52, 18)
        Me.Label7.TabIndex = 56
        Me.Label7.Text = StringResolver.ResolveString(918895367)
        '
        'AutoHideCheck
        '
        Me.AutoHideCheck.AutoSize = True
        Me.AutoHideCheck.Location = New System.Drawing.Point(3, 97)
        Me.AutoHideCheck.Name = StringResolver.ResolveString(918895385)
        Me.AutoHideCheck.Size = New System.Drawing.Size(214, 18)
        Me.AutoHideCheck.TabIndex = 3
        Me.AutoHideCheck.Text = StringResolver.ResolveString(918895399)
        Me.AutoHideCheck.UseVisualStyleBackColor = True
        '
        'ExtractStyleCapsRadioButtonREADONLY
        '
        Me.ExtractStyleCapsRadioButtonREADONLY.AutoSize = True
        Me.ExtractStyleCapsRadioButtonREADONLY.BackColor = System.Drawing.Color.Transparent
        Me.ExtractStyleCapsRadioButtonREADONLY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExtractStyleCapsRadioButtonREADONLY.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtractStyleCapsRadioButtonREADONLY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExtractStyleCapsRadioButtonREADONLY.Location = New System.Drawing.Point(3, 121)
        Me.ExtractStyleCapsRadioButtonREADONLY.Name = StringResolver.ResolveString(918895453)
        Me.ExtractStyleCapsRadioButtonREADONLY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExtractStyleCapsRadioButtonREADONLY.Size = New System.Drawing.Size(198, 18)
        Me.ExtractStyleCapsRadioButtonREADONLY.TabIndex = 1
        Me.ExtractStyleCapsRadioButtonREADONLY.Text = StringResolver.ResolveString(918895468)
        Me.ExtractStyleCapsRadioButtonREADONLY.UseVisualStyleBackColor = False
        Me.ExtractStyleCapsRadioButtonREADONLY.Visible = False
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.AutoSize = True
        Me.TableLayoutPanel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel10.SetColumnSpan(Me.TableLayoutPanel5, 2)
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.Controls.Add(Me.RegexLengthLabel, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.ExportStyleOnlyContinuous, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.ExportStyleContinuousComboBox, 2, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 224)
        Me.TableLayoutPanel5.Name = StringResolver.ResolveString(918917093)
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(172, 30)
        Me.TableLayoutPanel5.TabIndex = 54
        '
        'RegexLengthLabel
        '
        Me.RegexLengthLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.RegexLengthLabel.AutoSize = True
        Me.RegexLengthLabel.BackColor = System.Drawing.Color.Transparent
        Me.RegexLengthLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.RegexLengthLabel.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegexLengthLabel.ForeColor = System.Drawing.Color.Black
        Me.RegexLengthLabel.Location = New System.Drawing.Point(3, 8)
        Me.RegexLengthLabel.Name = StringResolver.ResolveString(918881411)
        Me.RegexLengthLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RegexLengthLabel.Size = New System.Drawing.Size(56, 14)
        Me.RegexLengthLabel.TabIndex = 34
        Me.RegexLengthLabel.Text = StringResolver.ResolveString(918881429)
        Me.RegexLengthLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ExportStyleOnlyContinuous
        '
        Me.ExportStyleOnlyContinuous.AccessibleName = StringResolver.ResolveString(918881443)
        Me.ExportStyleOnlyContinuous.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ExportStyleOnlyContinuous.AutoSize = True
        Me.ExportStyleOnlyContinuous.Image = CType(resources.GetObject(StringResolver.ResolveString(918881482)), System.Drawing.Image)
        Me.ExportStyleOnlyContinuous.Location = New System.Drawing.Point(65, 3)
        Me.ExportStyleOnlyContinuous.Name = StringResolver.ResolveString(918881517)
        Me.ExportStyleOnlyContinuous.Size = New System.Drawing.Size(24, 24)
        Me.ExportStyleOnlyContinuous.TabIndex = 5
        Me.ExportStyleOnlyContinuous.UseVisualStyleBackColor = True
        '
        'ExportStyleContinuousComboBox
        '
        Me.ExportStyleContinuousComboBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ExportStyleContinuousComboBox.AutoSize = True
        Me.ExportStyleContinuousComboBox.Location = New System.Drawing.Point(95, 8)
        Me.ExportStyleContinuousComboBox.Name = StringResolver.ResolveString(918881526)
        Me.ExportStyleContinuousComboBox.Size = New System.Drawing.Size(74, 14)
        Me.ExportStyleContinuousComboBox.TabIndex = 44
        Me.ExportStyleContinuousComboBox.Text = StringResolver.ResolveString(918881282)
        '
        'RegexCalcButton
        '
        Me.RegexCalcButton.AutoSize = True
        Me.RegexCalcButton.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegexCalcButton.ForeColor = System.Drawing.Color.Black
        Me.RegexCalcButton.Location = New System.Drawing.Point(3, 162)
        Me.RegexCalcButton.Name = StringResolver.ResolveString(918881325)
        Me.RegexCalcButton.Padding = New System.Windows.Forms.Padding(0, 0, 0, 4)
        Me.RegexCalcButton.Size = New System.Drawing.Size(39, 18)
        Me.RegexCalcButton.TabIndex = 44
        Me.RegexCalcButton.Text = StringResolver.ResolveString(918881343)
        '
        'EncodingComboBox
        '
        Me.EncodingComboBox.AccessibleName = StringResolver.ResolveString(918881330)
        Me.EncodingComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.EncodingComboBox.FormattingEnabled = True
        Me.EncodingComboBox.Items.AddRange(New Object() {StringResolver.ResolveString(918881389), StringResolver.ResolveString(918881378), StringResolver.ResolveString(918881401)})
        Me.EncodingComboBox.Location = New System.Drawing.Point(3, 197)
        Me.EncodingComboBox.Name = StringResolver.ResolveString(918881392)
        Me.EncodingComboBox.Size = New System.Drawing.Size(184, 22)
        Me.EncodingComboBox.TabIndex = 4
        '
        'LineNumbersLabel
        '
        Me.LineNumbersLabel.AutoSize = True
        Me.LineNumbersLabel.Location = New System.Drawing.Point(3, 180)
        Me.LineNumbersLabel.Name = StringResolver.ResolveString(918931989)
        Me.LineNumbersLabel.Size = New System.Drawing.Size(145, 14)
        Me.LineNumbersLabel.TabIndex = 4
        Me.LineNumbersLabel.Text = StringResolver.ResolveString(918881689)
        '
        'ExportDefaultExtractMode
        '
        Me.ExportDefaultExtractMode.AutoSize = True
        Me.ExportDefaultExtractMode.Location = New System.Drawing.Point(3, 73)
        Me.ExportDefaultExtractMode.Name = StringResolver.ResolveString(918881716)
        Me.ExportDefaultExtractMode.Size = New System.Drawing.Size(209, 18)
        Me.ExportDefaultExtractMode.TabIndex = 59
        Me.ExportDefaultExtractMode.Text = StringResolver.ResolveString(918881730)
        Me.ExportDefaultExtractMode.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AccessibleName = StringResolver.ResolveString(918881783)
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.Enabled = False
        Me.Label32.Location = New System.Drawing.Point(3, 322)
        Me.Label32.Name = StringResolver.ResolveString(918881567)
        Me.Label32.Size = New System.Drawing.Size(544, 20)
        Me.Label32.TabIndex = 57
        '
        'AdvancedTab
        '
        Me.AdvancedTab.Controls.Add(Me.FlowLayoutPanel1)
        Me.AdvancedTab.Location = New System.Drawing.Point(4, 23)
        Me.AdvancedTab.Name = StringResolver.ResolveString(918940170)
        Me.AdvancedTab.Padding = New System.Windows.Forms.Padding(8)
        Me.AdvancedTab.Size = New System.Drawing.Size(603, 449)
        Me.AdvancedTab.TabIndex = 1
        Me.AdvancedTab.Text = StringResolver.ResolveString(918881582)
        Me.AdvancedTab.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Label6)
        Me.FlowLayoutPanel1.Controls.Add(Me.DarkModeCheck)
        Me.FlowLayoutPanel1.Controls.Add(Me.AutoSaveCheck)
        Me.FlowLayoutPanel1.Controls.Add(Me.EnableLoggingCheck)
        Me.FlowLayoutPanel1.Controls.Add(Me.MinimizeLabel)
        Me.FlowLayoutPanel1.Controls.Add(Me.ThemeComboBox)
        Me.FlowLayoutPanel1.Controls.Add(Me.ExportProtectDocument)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(8, 8)
        Me.FlowLayoutPanel1.Name = StringResolver.ResolveString(918922181)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(587, 433)
        Me.FlowLayoutPanel1.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 4)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4)
        Me.Label6.Name = StringResolver.ResolveString(918881569)
        Me.Label6.Size = New System.Drawing.Size(89, 14)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = StringResolver.ResolveString(918881587)
        '
        'DarkModeCheck
        '
        Me.DarkModeCheck.AutoSize = True
        Me.DarkModeCheck.BackColor = System.Drawing.Color.Transparent
        Me.DarkModeCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.DarkModeCheck.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DarkModeCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DarkModeCheck.Location = New System.Drawing.Point(3, 25)
        Me.DarkModeCheck.Name = StringResolver.ResolveString(918881630)
        Me.DarkModeCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DarkModeCheck.Size = New System.Drawing.Size(317, 18)
        Me.DarkModeCheck.TabIndex = 0
        Me.DarkModeCheck.Text = StringResolver.ResolveString(918881642)
        Me.DarkModeCheck.UseVisualStyleBackColor = False
        '
        'AutoSaveCheck
        '
        Me.AutoSaveCheck.AutoSize = True
        Me.AutoSaveCheck.BackColor = System.Drawing.Color.Transparent
        Me.AutoSaveCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.AutoSaveCheck.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoSaveCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AutoSaveCheck.Location = New System.Drawing.Point(3, 49)
        Me.AutoSaveCheck.Name = StringResolver.ResolveString(918881961)
        Me.AutoSaveCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AutoSaveCheck.Size = New System.Drawing.Size(222, 18)
        Me.AutoSaveCheck.TabIndex = 1
        Me.AutoSaveCheck.Text = StringResolver.ResolveString(918881974)
        Me.AutoSaveCheck.UseVisualStyleBackColor = False
        '
        'EnableLoggingCheck
        '
        Me.EnableLoggingCheck.AutoSize = True
        Me.EnableLoggingCheck.BackColor = System.Drawing.Color.Transparent
        Me.EnableLoggingCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.EnableLoggingCheck.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnableLoggingCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EnableLoggingCheck.Location = New System.Drawing.Point(3, 73)
        Me.EnableLoggingCheck.Name = StringResolver.ResolveString(918882023)
        Me.EnableLoggingCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnableLoggingCheck.Size = New System.Drawing.Size(199, 18)
        Me.EnableLoggingCheck.TabIndex = 2
        Me.EnableLoggingCheck.Text = StringResolver.ResolveString(918882036)
        Me.EnableLoggingCheck.UseVisualStyleBackColor = False
        '
        'MinimizeLabel
        '
        Me.MinimizeLabel.AutoSize = True
        Me.MinimizeLabel.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimizeLabel.Location = New System.Drawing.Point(3, 102)
        Me.MinimizeLabel.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.MinimizeLabel.Name = StringResolver.ResolveString(918881833)
        Me.MinimizeLabel.Size = New System.Drawing.Size(97, 14)
        Me.MinimizeLabel.TabIndex = 3
        Me.MinimizeLabel.Text = StringResolver.ResolveString(918881851)
        '
        'ThemeComboBox
        '
        Me.ThemeComboBox.AccessibleName = StringResolver.ResolveString(918881861)
        Me.ThemeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ThemeComboBox.FormattingEnabled = True
        Me.ThemeComboBox.Location = New System.Drawing.Point(3, 119)
        Me.ThemeComboBox.Name = StringResolver.ResolveString(918881898)
        Me.ThemeComboBox.Size = New System.Drawing.Size(234, 22)
        Me.ThemeComboBox.TabIndex = 4
        '
        'ExportProtectDocument
        '
        Me.ExportProtectDocument.AutoSize = True
        Me.ExportProtectDocument.Location = New System.Drawing.Point(3, 146)
        Me.ExportProtectDocument.Name = StringResolver.ResolveString(918881916)
        Me.ExportProtectDocument.Size = New System.Drawing.Size(283, 18)
        Me.ExportProtectDocument.TabIndex = 5
        Me.ExportProtectDocument.Text = StringResolver.ResolveString(918882185)
        Me.ExportProtectDocument.UseVisualStyleBackColor = True
        '
        'PrivacyTab
        '
        Me.PrivacyTab.Controls.Add(Me.TableLayoutPanel9)
        Me.PrivacyTab.Location = New System.Drawing.Point(4, 23)
        Me.PrivacyTab.Name = StringResolver.ResolveString(918940212)
        Me.PrivacyTab.Padding = New System.Windows.Forms.Padding(8)
        Me.PrivacyTab.Size = New System.Drawing.Size(603, 449)
        Me.PrivacyTab.TabIndex = 2
        Me.PrivacyTab.Text = StringResolver.ResolveString(918882254)
        Me.PrivacyTab.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.MarginToleranceSpinBox, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel4, 0, 7)
        Me.TableLayoutPanel9.Controls.Add(Me.Button6, 0, 6)
        Me.TableLayoutPanel9.Controls.Add(Me.SizeLabel, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label25, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.ShowHiddenCheck, 0, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.RegexLabel, 1, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.TextExtractRegexComboBox, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.TextExtractStyleRadioButtonREADONLY, 0, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.DescriptionLabel, 1, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.PathLabel, 1, 1)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(8, 8)
        Me.TableLayoutPanel9.Name = StringResolver.ResolveString(918934790)
        Me.TableLayoutPanel9.RowCount = 8
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(587, 433)
        Me.TableLayoutPanel9.TabIndex = 55
        '
        'MarginToleranceSpinBox
        '
        Me.MarginToleranceSpinBox.AccessibleName = StringResolver.ResolveString(918882240)
        Me.MarginToleranceSpinBox.Location = New System.Drawing.Point(3, 3)
        Me.MarginToleranceSpinBox.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.MarginToleranceSpinBox.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.MarginToleranceSpinBox.Name = StringResolver.ResolveString(918882302)
        Me.MarginToleranceSpinBox.Size = New System.Drawing.Size(60, 20)
        Me.MarginToleranceSpinBox.TabIndex = 0
        Me.MarginToleranceSpinBox.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel9.SetColumnSpan(Me.TableLayoutPanel4, 2)
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.Controls.Add(Me.StatusLabel, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.BackColorLabel, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.ZoomLabel, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.BorderLabel, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.ForeColorLabel, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.SaveThemeButton, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.DeleteThemeButton, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.ThemeNameLabel, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.ResetColorsButton, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.ImportButton, 2, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.BrowseFontButton, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.PreviewButton, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.ThemeStatusLabel, 2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label36, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Button5, 1, 2)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 171)
        Me.TableLayoutPanel4.Name = StringResolver.ResolveString(918882289)
        Me.TableLayoutPanel4.RowCount = 6
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(290, 183)
        Me.TableLayoutPanel4.TabIndex = 53
        '
        'StatusLabel
        '
        Me.StatusLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.StatusLabel.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.Black
        Me.StatusLabel.Location = New System.Drawing.Point(101, 8)
        Me.StatusLabel.Name = StringResolver.ResolveString(918931698)
        Me.StatusLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusLabel.Size = New System.Drawing.Size(74, 14)
        Me.StatusLabel.TabIndex = 34
        Me.StatusLabel.Text = StringResolver.ResolveString(918882048)
        '
        'BackColorLabel
        '
        Me.BackColorLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.BackColorLabel.AutoSize = True
        Me.BackColorLabel.BackColor = System.Drawing.Color.Transparent
        Me.BackColorLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.BackColorLabel.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackColorLabel.ForeColor = System.Drawing.Color.Black
        Me.BackColorLabel.Location = New System.Drawing.Point(68, 38)
        Me.BackColorLabel.Name = StringResolver.ResolveString(918934322)
        Me.BackColorLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BackColorLabel.Size = New System.Drawing.Size(107, 14)
        Me.BackColorLabel.TabIndex = 40
        Me.BackColorLabel.Text = StringResolver.ResolveString(918882092)
        '
        'ZoomLabel
        '
        Me.ZoomLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ZoomLabel.AutoSize = True
        Me.ZoomLabel.BackColor = System.Drawing.Color.Transparent
        Me.ZoomLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ZoomLabel.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoomLabel.ForeColor = System.Drawing.Color.Black
        Me.ZoomLabel.Location = New System.Drawing.Point(101, 98)
        Me.ZoomLabel.Name = StringResolver.ResolveString(918882097)
        Me.ZoomLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ZoomLabel.Size = New System.Drawing.Size(74, 14)
        Me.ZoomLabel.TabIndex = 46
        Me.ZoomLabel.Text = StringResolver.ResolveString(918882115)
        '
        'BorderLabel
        '
        Me.BorderLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.BorderLabel.AutoSize = True
        Me.BorderLabel.BackColor = System.Drawing.Color.Transparent
        Me.BorderLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.BorderLabel.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BorderLabel.ForeColor = System.Drawing.Color.Black
        Me.BorderLabel.Location = New System.Drawing.Point(68, 128)
        Me.BorderLabel.Name = StringResolver.ResolveString(918915169)
        Me.BorderLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BorderLabel.Size = New System.Drawing.Size(107, 14)
        Me.BorderLabel.TabIndex = 36
        Me.BorderLabel.Text = StringResolver.ResolveString(918882157)
        '
        'ForeColorLabel
        '
        Me.ForeColorLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ForeColorLabel.AutoSize = True
        Me.ForeColorLabel.BackColor = System.Drawing.Color.Transparent
        Me.ForeColorLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColorLabel.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColorLabel.ForeColor = System.Drawing.Color.Black
        Me.ForeColorLabel.Location = New System.Drawing.Point(64, 159)
        Me.ForeColorLabel.Name = StringResolver.ResolveString(918934845)
        Me.ForeColorLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ForeColorLabel.Size = New System.Drawing.Size(111, 14)
        Me.ForeColorLabel.TabIndex = 38
        Me.ForeColorLabel.Text = StringResolver.ResolveString(918882160)
        '
        'SaveThemeButton
        '
        Me.SaveThemeButton.AccessibleName = StringResolver.ResolveString(918880404)
        Me.SaveThemeButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SaveThemeButton.AutoSize = True
        Me.SaveThemeButton.Image = CType(resources.GetObject(StringResolver.ResolveString(918880442)), System.Drawing.Image)
        Me.SaveThemeButton.Location = New System.Drawing.Point(182, 3)
        Me.SaveThemeButton.Name = StringResolver.ResolveString(918880451)
        Me.SaveThemeButton.Size = New System.Drawing.Size(24, 24)
        Me.SaveThemeButton.TabIndex = 5
        Me.SaveThemeButton.UseVisualStyleBackColor = True
        '
        'DeleteThemeButton
        '
        Me.DeleteThemeButton.AccessibleName = StringResolver.ResolveString(918880466)
        Me.DeleteThemeButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.DeleteThemeButton.AutoSize = True
        Me.DeleteThemeButton.Image = CType(resources.GetObject(StringResolver.ResolveString(918880504)), System.Drawing.Image)
        Me.DeleteThemeButton.Location = New System.Drawing.Point(182, 93)
        Me.DeleteThemeButton.Name = StringResolver.ResolveString(918880285)
        Me.DeleteThemeButton.Size = New System.Drawing.Size(24, 24)
        Me.DeleteThemeButton.TabIndex = 7
        Me.DeleteThemeButton.UseVisualStyleBackColor = True
        '
        'ThemeNameLabel
        '
        Me.ThemeNameLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ThemeNameLabel.AutoSize = True
        Me.ThemeNameLabel.Location = New System.Drawing.Point(213, 8)
        Me.ThemeNameLabel.Name = StringResolver.ResolveString(918880296)
        Me.ThemeNameLabel.Size = New System.Drawing.Size(74, 14)
        Me.ThemeNameLabel.TabIndex = 44
        Me.ThemeNameLabel.Text = StringResolver.ResolveString(918881282)
        '
        'ResetColorsButton
        '
        Me.ResetColorsButton.AccessibleName = StringResolver.ResolveString(918880310)
        Me.ResetColorsButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ResetColorsButton.AutoSize = True
        Me.ResetColorsButton.Location = New System.Drawing.Point(182, 33)
        Me.ResetColorsButton.Name = StringResolver.ResolveString(918880346)
        Me.ResetColorsButton.Size = New System.Drawing.Size(24, 24)
        Me.ResetColorsButton.TabIndex = 6
        Me.ResetColorsButton.UseVisualStyleBackColor = True
        '
        'ImportButton
        '
        Me.ImportButton.AccessibleName = StringResolver.ResolveString(918880359)
        Me.ImportButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ImportButton.AutoSize = True
        Me.ImportButton.Location = New System.Drawing.Point(213, 153)
        Me.ImportButton.Name = StringResolver.ResolveString(918880648)
        Me.ImportButton.Size = New System.Drawing.Size(26, 27)
        Me.ImportButton.TabIndex = 10
        Me.ImportButton.Text = StringResolver.ResolveString(918935114)
        Me.ImportButton.UseVisualStyleBackColor = True
        '
        'BrowseFontButton
        '
        Me.BrowseFontButton.AccessibleName = StringResolver.ResolveString(918880657)
        Me.BrowseFontButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BrowseFontButton.AutoSize = True
        Me.BrowseFontButton.Location = New System.Drawing.Point(182, 123)
        Me.BrowseFontButton.Name = StringResolver.ResolveString(918880689)
        Me.BrowseFontButton.Size = New System.Drawing.Size(24, 24)
        Me.BrowseFontButton.TabIndex = 8
        Me.BrowseFontButton.UseVisualStyleBackColor = True
        '
        'PreviewButton
        '
        Me.PreviewButton.AccessibleName = StringResolver.ResolveString(918880732)
        Me.PreviewButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PreviewButton.AutoSize = True
        Me.PreviewButton.Location = New System.Drawing.Point(181, 153)
        Me.PreviewButton.Name = StringResolver.ResolveString(918880736)
        Me.PreviewButton.Size = New System.Drawing.Size(26, 27)
        Me.PreviewButton.TabIndex = 9
        Me.PreviewButton.Text = StringResolver.ResolveString(918935090)
        Me.PreviewButton.UseVisualStyleBackColor = True
        '
        'ThemeStatusLabel
        '
        Me.ThemeStatusLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ThemeStatusLabel.AutoSize = True
        Me.ThemeStatusLabel.Location = New System.Drawing.Point(213, 98)
        Me.ThemeStatusLabel.Name = StringResolver.ResolveString(918880524)
        Me.ThemeStatusLabel.Size = New System.Drawing.Size(74, 14)
        Me.ThemeStatusLabel.TabIndex = 47
        Me.ThemeStatusLabel.Text = StringResolver.ResolveString(918881282)
        '
        'Label36
        '
        Me.Label36.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(3, 68)
        Me.Label36.Name = StringResolver.ResolveString(918880538)
        Me.Label36.Size = New System.Drawing.Size(172, 14)
        Me.Label36.TabIndex = 48
        Me.Label36.Text = StringResolver.ResolveString(918880556)
        '
        'Button5
        '
        Me.Button5.AccessibleName = StringResolver.ResolveString(918880310)
        Me.Button5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button5.AutoSize = True
        Me.Button5.Location = New System.Drawing.Point(182, 63)
        Me.Button5.Name = StringResolver.ResolveString(918880581)
        Me.Button5.Size = New System.Drawing.Size(24, 24)
        Me.Button5.TabIndex = 49
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.AutoSize = True
        Me.Button6.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(3, 148)
        Me.Button6.Name = StringResolver.ResolveString(918880620)
        Me.Button6.Size = New System.Drawing.Size(127, 14)
        Me.Button6.TabIndex = 54
        Me.Button6.Text = StringResolver.ResolveString(918880638)
        '
        'SizeLabel
        '
        Me.SizeLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.SizeLabel.AutoSize = True
        Me.SizeLabel.BackColor = System.Drawing.Color.Transparent
        Me.SizeLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SizeLabel.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SizeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SizeLabel.Location = New System.Drawing.Point(136, 6)
        Me.SizeLabel.Name = StringResolver.ResolveString(918922745)
        Me.SizeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeLabel.Size = New System.Drawing.Size(188, 14)
        Me.SizeLabel.TabIndex = 28
        Me.SizeLabel.Text = StringResolver.ResolveString(918880897)
        '
        'Label25
        '
        Me.Label25.AccessibleName = StringResolver.ResolveString(918880948)
        Me.Label25.Location = New System.Drawing.Point(3, 29)
        Me.Label25.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Label25.Name = StringResolver.ResolveString(918881003)
        Me.Label25.Size = New System.Drawing.Size(60, 20)
        Me.Label25.TabIndex = 1
        '
        'ShowHiddenCheck
        '
        Me.ShowHiddenCheck.AutoSize = True
        Me.ShowHiddenCheck.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel9.SetColumnSpan(Me.ShowHiddenCheck, 2)
        Me.ShowHiddenCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.ShowHiddenCheck.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowHiddenCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShowHiddenCheck.Location = New System.Drawing.Point(3, 107)
        Me.ShowHiddenCheck.Name = StringResolver.ResolveString(918881018)
        Me.ShowHiddenCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowHiddenCheck.Size = New System.Drawing.Size(124, 18)
        Me.ShowHiddenCheck.TabIndex = 4
        Me.ShowHiddenCheck.Text = StringResolver.ResolveString(918880777)
        Me.ShowHiddenCheck.UseVisualStyleBackColor = False
        '
        'RegexLabel
        '
        Me.RegexLabel.AccessibleName = StringResolver.ResolveString(918880785)
        Me.RegexLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.RegexLabel.AutoSize = True
        Me.RegexLabel.BackColor = System.Drawing.Color.Transparent
        Me.RegexLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.RegexLabel.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegexLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RegexLabel.Location = New System.Drawing.Point(136, 84)
        Me.RegexLabel.Name = StringResolver.ResolveString(918880803)
        Me.RegexLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RegexLabel.Size = New System.Drawing.Size(215, 14)
        Me.RegexLabel.TabIndex = 52
        Me.RegexLabel.Text = StringResolver.ResolveString(918880845)
        '
        'TextExtractRegexComboBox
        '
        Me.TextExtractRegexComboBox.AccessibleName = StringResolver.ResolveString(918880891)
        Me.TextExtractRegexComboBox.Location = New System.Drawing.Point(3, 55)
        Me.TextExtractRegexComboBox.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.TextExtractRegexComboBox.Name = StringResolver.ResolveString(918881175)
        Me.TextExtractRegexComboBox.Size = New System.Drawing.Size(60, 20)
        Me.TextExtractRegexComboBox.TabIndex = 2
        '
        'TextExtractStyleRadioButtonREADONLY
        '
        Me.TextExtractStyleRadioButtonREADONLY.AccessibleName = StringResolver.ResolveString(918881190)
        Me.TextExtractStyleRadioButtonREADONLY.Location = New System.Drawing.Point(3, 81)
        Me.TextExtractStyleRadioButtonREADONLY.Name = StringResolver.ResolveString(918881262)
        Me.TextExtractStyleRadioButtonREADONLY.Size = New System.Drawing.Size(60, 20)
        Me.TextExtractStyleRadioButtonREADONLY.TabIndex = 3
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AccessibleName = ""
        Me.DescriptionLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.DescriptionLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.DescriptionLabel.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DescriptionLabel.Location = New System.Drawing.Point(136, 58)
        Me.DescriptionLabel.Name = StringResolver.ResolveString(918931054)
        Me.DescriptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DescriptionLabel.Size = New System.Drawing.Size(162, 14)
        Me.DescriptionLabel.TabIndex = 30
        Me.DescriptionLabel.Text = StringResolver.ResolveString(918880891)
        '
        'PathLabel
        '
        Me.PathLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PathLabel.AutoSize = True
        Me.PathLabel.BackColor = System.Drawing.Color.Transparent
        Me.PathLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.PathLabel.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PathLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PathLabel.Location = New System.Drawing.Point(136, 32)
        Me.PathLabel.Name = StringResolver.ResolveString(918941697)
        Me.PathLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PathLabel.Size = New System.Drawing.Size(177, 14)
        Me.PathLabel.TabIndex = 29
        Me.PathLabel.Text = StringResolver.ResolveString(918881272)
        '
        'ExtrasTab
        '
        Me.ExtrasTab.Controls.Add(Me.ExtrasFlowPanel)
        Me.ExtrasTab.Location = New System.Drawing.Point(4, 23)
        Me.ExtrasTab.Name = StringResolver.ResolveString(918881070)
        Me.ExtrasTab.Padding = New System.Windows.Forms.Padding(8)
        Me.ExtrasTab.Size = New System.Drawing.Size(603, 449)
        Me.ExtrasTab.TabIndex = 4
        Me.ExtrasTab.Text = StringResolver.ResolveString(918881087)
        Me.ExtrasTab.UseVisualStyleBackColor = True
        '
        'ExtrasFlowPanel
        '
        Me.ExtrasFlowPanel.AutoScroll = True
        Me.ExtrasFlowPanel.AutoSize = True
        Me.ExtrasFlowPanel.Controls.Add(Me.UpdateLabel)
        Me.ExtrasFlowPanel.Controls.Add(Me.StartupCheck)
        Me.ExtrasFlowPanel.Controls.Add(Me.CheckForUpdatesCheck)
        Me.ExtrasFlowPanel.Controls.Add(Me.ConfirmExitCheck)
        Me.ExtrasFlowPanel.Controls.Add(Me.ShowStatusBarCheck)
        Me.ExtrasFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExtrasFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.ExtrasFlowPanel.Location = New System.Drawing.Point(8, 8)
        Me.ExtrasFlowPanel.Name = StringResolver.ResolveString(918913535)
        Me.ExtrasFlowPanel.Size = New System.Drawing.Size(587, 433)
        Me.ExtrasFlowPanel.TabIndex = 40
        '
        'UpdateLabel
        '
        Me.UpdateLabel.AutoSize = True
        Me.UpdateLabel.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateLabel.ForeColor = System.Drawing.Color.Black
        Me.UpdateLabel.Location = New System.Drawing.Point(3, 0)
        Me.UpdateLabel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 4)
        Me.UpdateLabel.Name = StringResolver.ResolveString(918933861)
        Me.UpdateLabel.Size = New System.Drawing.Size(227, 14)
        Me.UpdateLabel.TabIndex = 39
        Me.UpdateLabel.Text = StringResolver.ResolveString(918881093)
        '
        'StartupCheck
        '
        Me.StartupCheck.AutoSize = True
        Me.StartupCheck.Location = New System.Drawing.Point(3, 21)
        Me.StartupCheck.Name = StringResolver.ResolveString(918881145)
        Me.StartupCheck.Size = New System.Drawing.Size(174, 18)
        Me.StartupCheck.TabIndex = 0
        Me.StartupCheck.Text = StringResolver.ResolveString(918883467)
        Me.StartupCheck.UseVisualStyleBackColor = True
        '
        'CheckForUpdatesCheck
        '
        Me.CheckForUpdatesCheck.AutoSize = True
        Me.CheckForUpdatesCheck.Location = New System.Drawing.Point(3, 45)
        Me.CheckForUpdatesCheck.Name = StringResolver.ResolveString(918883495)
        Me.CheckForUpdatesCheck.Size = New System.Drawing.Size(104, 18)
        Me.CheckForUpdatesCheck.TabIndex = 1
        Me.CheckForUpdatesCheck.Text = StringResolver.ResolveString(918883507)
        Me.CheckForUpdatesCheck.UseVisualStyleBackColor = True
        '
        'ConfirmExitCheck
        '
        Me.ConfirmExitCheck.AutoSize = True
        Me.ConfirmExitCheck.Location = New System.Drawing.Point(3, 69)
        Me.ConfirmExitCheck.Name = StringResolver.ResolveString(918883547)
        Me.ConfirmExitCheck.Size = New System.Drawing.Size(270, 18)
        Me.ConfirmExitCheck.TabIndex = 2
        Me.ConfirmExitCheck.Text = StringResolver.ResolveString(918883563)
        Me.ConfirmExitCheck.UseVisualStyleBackColor = True
        '
        'ShowStatusBarCheck
        '
        Me.ShowStatusBarCheck.AutoSize = True
        Me.ShowStatusBarCheck.BackColor = System.Drawing.Color.Transparent
        Me.ShowStatusBarCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.ShowStatusBarCheck.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowStatusBarCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShowStatusBarCheck.Location = New System.Drawing.Point(3, 93)
        Me.ShowStatusBarCheck.Name = StringResolver.ResolveString(918883348)
        Me.ShowStatusBarCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowStatusBarCheck.Size = New System.Drawing.Size(450, 18)
        Me.ShowStatusBarCheck.TabIndex = 3
        Me.ShowStatusBarCheck.Text = StringResolver.ResolveString(918883388)
        Me.ShowStatusBarCheck.UseVisualStyleBackColor = False
        '
        'ColorsTab
        '
        Me.ColorsTab.Controls.Add(Me.ColorsFlowPanel)
        Me.ColorsTab.Location = New System.Drawing.Point(4, 23)
        Me.ColorsTab.Name = StringResolver.ResolveString(918940242)
        Me.ColorsTab.Padding = New System.Windows.Forms.Padding(8)
        Me.ColorsTab.Size = New System.Drawing.Size(603, 449)
        Me.ColorsTab.TabIndex = 3
        Me.ColorsTab.Text = StringResolver.ResolveString(918883739)
        Me.ColorsTab.UseVisualStyleBackColor = True
        '
        'ColorsFlowPanel
        '
        Me.ColorsFlowPanel.Controls.Add(Me.ColorsHeaderLabel)
        Me.ColorsFlowPanel.Controls.Add(Me.ColorsSpinBox)
        Me.ColorsFlowPanel.Controls.Add(Me.ColorPreviewLabel)
        Me.ColorsFlowPanel.Controls.Add(Me.FontLabel)
        Me.ColorsFlowPanel.Controls.Add(Me.ClearHistoryButton)
        Me.ColorsFlowPanel.Controls.Add(Me.ApplyButton)
        Me.ColorsFlowPanel.Controls.Add(Me.CancelButton)
        Me.ColorsFlowPanel.Controls.Add(Me.RestoreButton)
        Me.ColorsFlowPanel.Controls.Add(Me.ChooseFontButton)
        Me.ColorsFlowPanel.Controls.Add(Me.ChooseColorButton)
        Me.ColorsFlowPanel.Controls.Add(Me.OkButton)
        Me.ColorsFlowPanel.Controls.Add(Me.ExportButton)
        Me.ColorsFlowPanel.Controls.Add(Me.MoreColorsButton)
        Me.ColorsFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ColorsFlowPanel.Location = New System.Drawing.Point(8, 8)
        Me.ColorsFlowPanel.Name = StringResolver.ResolveString(918931563)
        Me.ColorsFlowPanel.Size = New System.Drawing.Size(587, 433)
        Me.ColorsFlowPanel.TabIndex = 22
        '
        'ColorsHeaderLabel
        '
        Me.ColorsHeaderLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ColorsHeaderLabel.AutoSize = True
        Me.ColorsHeaderLabel.BackColor = System.Drawing.Color.Transparent
        Me.ColorsHeaderLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ColorsFlowPanel.SetFlowBreak(Me.ColorsHeaderLabel, True)
        Me.ColorsHeaderLabel.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorsHeaderLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ColorsHeaderLabel.Location = New System.Drawing.Point(3, 6)
        Me.ColorsHeaderLabel.Name = StringResolver.ResolveString(918883757)
        Me.ColorsHeaderLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColorsHeaderLabel.Size = New System.Drawing.Size(121, 14)
        Me.ColorsHeaderLabel.TabIndex = 22
        Me.ColorsHeaderLabel.Text = StringResolver.ResolveString(918883775)
        '
        'ColorsSpinBox
        '
        Me.ColorsSpinBox.Location = New System.Drawing.Point(3, 29)
        Me.ColorsSpinBox.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.ColorsSpinBox.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ColorsSpinBox.Name = StringResolver.ResolveString(918883781)
        Me.ColorsSpinBox.Size = New System.Drawing.Size(103, 20)
        Me.ColorsSpinBox.TabIndex = 0
        Me.ColorsSpinBox.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'ColorPreviewLabel
        '
        Me.ColorPreviewLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ColorPreviewLabel.AutoSize = True
        Me.ColorPreviewLabel.BackColor = System.Drawing.Color.Transparent
        Me.ColorPreviewLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ColorsFlowPanel.SetFlowBreak(Me.ColorPreviewLabel, True)
        Me.ColorPreviewLabel.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorPreviewLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ColorPreviewLabel.Location = New System.Drawing.Point(112, 32)
        Me.ColorPreviewLabel.Name = StringResolver.ResolveString(918913495)
        Me.ColorPreviewLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColorPreviewLabel.Size = New System.Drawing.Size(190, 14)
        Me.ColorPreviewLabel.TabIndex = 1
        Me.ColorPreviewLabel.Text = StringResolver.ResolveString(918883795)
        '
        'FontLabel
        '
        Me.FontLabel.AutoSize = True
        Me.ColorsFlowPanel.SetFlowBreak(Me.FontLabel, True)
        Me.FontLabel.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FontLabel.ForeColor = System.Drawing.Color.Black
        Me.FontLabel.Location = New System.Drawing.Point(3, 60)
        Me.FontLabel.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.FontLabel.Name = StringResolver.ResolveString(918913028)
        Me.FontLabel.Size = New System.Drawing.Size(89, 14)
        Me.FontLabel.TabIndex = 21
        Me.FontLabel.Text = StringResolver.ResolveString(918883592)
        '
        'ClearHistoryButton
        '
        Me.ClearHistoryButton.AutoSize = True
        Me.ColorsFlowPanel.SetFlowBreak(Me.ClearHistoryButton, True)
        Me.ClearHistoryButton.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearHistoryButton.Location = New System.Drawing.Point(3, 87)
        Me.ClearHistoryButton.Name = StringResolver.ResolveString(918883602)
        Me.ClearHistoryButton.Size = New System.Drawing.Size(116, 26)
        Me.ClearHistoryButton.TabIndex = 1
        Me.ClearHistoryButton.Text = StringResolver.ResolveString(918883616)
        '
        'ApplyButton
        '
        Me.ApplyButton.AutoSize = True
        Me.ApplyButton.Location = New System.Drawing.Point(3, 120)
        Me.ApplyButton.Name = StringResolver.ResolveString(918883632)
        Me.ApplyButton.Size = New System.Drawing.Size(116, 27)
        Me.ApplyButton.TabIndex = 2
        Me.ApplyButton.Text = StringResolver.ResolveString(918883673)
        '
        'CancelButton
        '
        Me.CancelButton.AutoSize = True
        Me.CancelButton.Location = New System.Drawing.Point(125, 120)
        Me.CancelButton.Name = StringResolver.ResolveString(918883688)
        Me.CancelButton.Size = New System.Drawing.Size(116, 27)
        Me.CancelButton.TabIndex = 6
        Me.CancelButton.Text = StringResolver.ResolveString(918883698)
        '
        'RestoreButton
        '
        Me.RestoreButton.AutoSize = True
        Me.ColorsFlowPanel.SetFlowBreak(Me.RestoreButton, True)
        Me.RestoreButton.Location = New System.Drawing.Point(247, 120)
        Me.RestoreButton.Name = StringResolver.ResolveString(918883998)
        Me.RestoreButton.Size = New System.Drawing.Size(130, 27)
        Me.RestoreButton.TabIndex = 9
        Me.RestoreButton.Text = StringResolver.ResolveString(918883984)
        '
        'ChooseFontButton
        '
        Me.ChooseFontButton.AutoSize = True
        Me.ChooseFontButton.Location = New System.Drawing.Point(3, 153)
        Me.ChooseFontButton.Name = StringResolver.ResolveString(918916832)
        Me.ChooseFontButton.Size = New System.Drawing.Size(116, 27)
        Me.ChooseFontButton.TabIndex = 3
        Me.ChooseFontButton.Text = StringResolver.ResolveString(918884023)
        '
        'ChooseColorButton
        '
        Me.ChooseColorButton.AutoSize = True
        Me.ColorsFlowPanel.SetFlowBreak(Me.ChooseColorButton, True)
        Me.ChooseColorButton.Location = New System.Drawing.Point(125, 153)
        Me.ChooseColorButton.Name = StringResolver.ResolveString(918916850)
        Me.ChooseColorButton.Size = New System.Drawing.Size(157, 27)
        Me.ChooseColorButton.TabIndex = 7
        Me.ChooseColorButton.Text = StringResolver.ResolveString(918884036)
        '
        'OkButton
        '
        Me.OkButton.AutoSize = True
        Me.OkButton.Location = New System.Drawing.Point(3, 186)
        Me.OkButton.Name = StringResolver.ResolveString(918884073)
        Me.OkButton.Size = New System.Drawing.Size(139, 27)
        Me.OkButton.TabIndex = 4
        Me.OkButton.Text = StringResolver.ResolveString(918884080)
        '
        'ExportButton
        '
        Me.ExportButton.AutoSize = True
        Me.ExportButton.Location = New System.Drawing.Point(148, 186)
        Me.ExportButton.Name = StringResolver.ResolveString(918921556)
        Me.ExportButton.Size = New System.Drawing.Size(121, 27)
        Me.ExportButton.TabIndex = 8
        Me.ExportButton.Text = StringResolver.ResolveString(918883862)
        '
        'MoreColorsButton
        '
        Me.MoreColorsButton.AutoSize = True
        Me.MoreColorsButton.Location = New System.Drawing.Point(275, 186)
        Me.MoreColorsButton.Name = StringResolver.ResolveString(918883902)
        Me.MoreColorsButton.Size = New System.Drawing.Size(151, 27)
        Me.MoreColorsButton.TabIndex = 5
        Me.MoreColorsButton.Text = StringResolver.ResolveString(918883907)
        '
        'ShortcutsTab
        '
        Me.ShortcutsTab.Controls.Add(Me.ShortcutsLayoutPanel)
        Me.ShortcutsTab.Location = New System.Drawing.Point(4, 23)
        Me.ShortcutsTab.Name = StringResolver.ResolveString(918883944)
        Me.ShortcutsTab.Padding = New System.Windows.Forms.Padding(8)
        Me.ShortcutsTab.Size = New System.Drawing.Size(603, 449)
        Me.ShortcutsTab.TabIndex = 5
        Me.ShortcutsTab.Text = StringResolver.ResolveString(918883961)
        Me.ShortcutsTab.UseVisualStyleBackColor = True
        '
        'ShortcutsLayoutPanel
        '
        Me.ShortcutsLayoutPanel.ColumnCount = 2
        Me.ShortcutsLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ShortcutsLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.ShortcutsLayoutPanel.Controls.Add(Me.ShortcutKeysLabel, 0, 6)
        Me.ShortcutsLayoutPanel.Controls.Add(Me.AddColumnButton, 1, 11)
        Me.ShortcutsLayoutPanel.Controls.Add(Me.LightThemeLabel, 0, 0)
        Me.ShortcutsLayoutPanel.Controls.Add(Me.ShortcutResultTextBox, 0, 11)
        Me.ShortcutsLayoutPanel.Controls.Add(Me.SearchTextBox, 0, 5)
        Me.ShortcutsLayoutPanel.Controls.Add(Me.ShortcutResultLabel, 0, 10)
        Me.ShortcutsLayoutPanel.Controls.Add(Me.DarkThemeRadio, 0, 1)
        Me.ShortcutsLayoutPanel.Controls.Add(Me.ResetLayoutButton, 1, 9)
        Me.ShortcutsLayoutPanel.Controls.Add(Me.SearchLabel, 0, 4)
        Me.ShortcutsLayoutPanel.Controls.Add(Me.ShortcutKeysTextBox, 0, 9)
        Me.ShortcutsLayoutPanel.Controls.Add(Me.LightThemeRadio, 0, 2)
        Me.ShortcutsLayoutPanel.Controls.Add(Me.ShortcutLabel, 0, 8)
        Me.ShortcutsLayoutPanel.Controls.Add(Me.AddShortcutButton, 1, 3)
        Me.ShortcutsLayoutPanel.Controls.Add(Me.ShortcutTextBox, 0, 3)
        Me.ShortcutsLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShortcutsLayoutPanel.Location = New System.Drawing.Point(8, 8)
        Me.ShortcutsLayoutPanel.Name = StringResolver.ResolveString(918934314)
        Me.ShortcutsLayoutPanel.RowCount = 12
        Me.ShortcutsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ShortcutsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ShortcutsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ShortcutsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ShortcutsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ShortcutsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ShortcutsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ShortcutsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.ShortcutsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ShortcutsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ShortcutsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ShortcutsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ShortcutsLayoutPanel.Size = New System.Drawing.Size(587, 433)
        Me.ShortcutsLayoutPanel.TabIndex = 51
        '
        'ShortcutKeysLabel
        '
        Me.ShortcutKeysLabel.AutoSize = True
        Me.ShortcutKeysLabel.ForeColor = System.Drawing.Color.DimGray
        Me.ShortcutKeysLabel.Location = New System.Drawing.Point(3, 139)
        Me.ShortcutKeysLabel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ShortcutKeysLabel.Name = StringResolver.ResolveString(918884225)
        Me.ShortcutKeysLabel.Size = New System.Drawing.Size(305, 42)
        Me.ShortcutKeysLabel.TabIndex = 5
        Me.ShortcutKeysLabel.Text = StringResolver.ResolveString(918884243)
        '
        'LightThemeLabel
        '
        Me.LightThemeLabel.AutoSize = True
        Me.LightThemeLabel.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LightThemeLabel.ForeColor = System.Drawing.Color.Black
        Me.LightThemeLabel.Location = New System.Drawing.Point(3, 0)
        Me.LightThemeLabel.Name = StringResolver.ResolveString(918884143)
        Me.LightThemeLabel.Size = New System.Drawing.Size(180, 14)
        Me.LightThemeLabel.TabIndex = 40
        Me.LightThemeLabel.Text = StringResolver.ResolveString(918884129)
        '
        'ShortcutResultTextBox
        '
        Me.ShortcutResultTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShortcutResultTextBox.Location = New System.Drawing.Point(3, 269)
        Me.ShortcutResultTextBox.Name = StringResolver.ResolveString(918884186)
        Me.ShortcutResultTextBox.ReadOnly = True
        Me.ShortcutResultTextBox.Size = New System.Drawing.Size(544, 20)
        Me.ShortcutResultTextBox.TabIndex = 2
        '
        'SearchTextBox
        '
        Me.SearchTextBox.AccessibleName = StringResolver.ResolveString(918884201)
        Me.SearchTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SearchTextBox.Location = New System.Drawing.Point(3, 112)
        Me.SearchTextBox.Name = StringResolver.ResolveString(918882432)
        Me.SearchTextBox.Size = New System.Drawing.Size(544, 20)
        Me.SearchTextBox.TabIndex = 4
        '
        'ShortcutResultLabel
        '
        Me.ShortcutResultLabel.AutoSize = True
        Me.ShortcutResultLabel.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShortcutResultLabel.ForeColor = System.Drawing.Color.Black
        Me.ShortcutResultLabel.Location = New System.Drawing.Point(3, 252)
        Me.ShortcutResultLabel.Name = StringResolver.ResolveString(918882468)
        Me.ShortcutResultLabel.Size = New System.Drawing.Size(92, 14)
        Me.ShortcutResultLabel.TabIndex = 50
        Me.ShortcutResultLabel.Text = StringResolver.ResolveString(918882486)
        '
        'DarkThemeRadio
        '
        Me.DarkThemeRadio.AutoSize = True
        Me.DarkThemeRadio.Checked = True
        Me.DarkThemeRadio.Location = New System.Drawing.Point(3, 17)
        Me.DarkThemeRadio.Name = StringResolver.ResolveString(918882526)
        Me.DarkThemeRadio.Size = New System.Drawing.Size(167, 18)
        Me.DarkThemeRadio.TabIndex = 0
        Me.DarkThemeRadio.TabStop = True
        Me.DarkThemeRadio.Text = StringResolver.ResolveString(918882529)
        Me.DarkThemeRadio.UseVisualStyleBackColor = True
        '
        'SearchLabel
        '
        Me.SearchLabel.AutoSize = True
        Me.SearchLabel.Location = New System.Drawing.Point(3, 95)
        Me.SearchLabel.Name = StringResolver.ResolveString(918882304)
        Me.SearchLabel.Size = New System.Drawing.Size(188, 14)
        Me.SearchLabel.TabIndex = 44
        Me.SearchLabel.Text = StringResolver.ResolveString(918882322)
        '
        'ShortcutKeysTextBox
        '
        Me.ShortcutKeysTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShortcutKeysTextBox.Location = New System.Drawing.Point(3, 222)
        Me.ShortcutKeysTextBox.Name = StringResolver.ResolveString(918882376)
        Me.ShortcutKeysTextBox.ReadOnly = True
        Me.ShortcutKeysTextBox.Size = New System.Drawing.Size(544, 20)
        Me.ShortcutKeysTextBox.TabIndex = 0
        '
        'LightThemeRadio
        '
        Me.LightThemeRadio.AutoSize = True
        Me.LightThemeRadio.Location = New System.Drawing.Point(3, 41)
        Me.LightThemeRadio.Name = StringResolver.ResolveString(918882393)
        Me.LightThemeRadio.Size = New System.Drawing.Size(187, 18)
        Me.LightThemeRadio.TabIndex = 1
        Me.LightThemeRadio.Text = StringResolver.ResolveString(918882431)
        Me.LightThemeRadio.UseVisualStyleBackColor = True
        '
        'ShortcutLabel
        '
        Me.ShortcutLabel.AutoSize = True
        Me.ShortcutLabel.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShortcutLabel.ForeColor = System.Drawing.Color.Black
        Me.ShortcutLabel.Location = New System.Drawing.Point(3, 205)
        Me.ShortcutLabel.Name = StringResolver.ResolveString(918882711)
        Me.ShortcutLabel.Size = New System.Drawing.Size(244, 14)
        Me.ShortcutLabel.TabIndex = 47
        Me.ShortcutLabel.Text = StringResolver.ResolveString(918882729)
        '
        'ShortcutTextBox
        '
        Me.ShortcutTextBox.AccessibleName = StringResolver.ResolveString(918881783)
        Me.ShortcutTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShortcutTextBox.Location = New System.Drawing.Point(3, 65)
        Me.ShortcutTextBox.Name = StringResolver.ResolveString(918882774)
        Me.ShortcutTextBox.Size = New System.Drawing.Size(544, 20)
        Me.ShortcutTextBox.TabIndex = 2
        '
        'ImportFileDialog
        '
        Me.ImportFileDialog.FileName = StringResolver.ResolveString(918921835)
        '
        'TextExtractStyleTextFlowLayoutPanel
        '
        Me.TextExtractStyleTextFlowLayoutPanel.AutoSize = True
        Me.TextExtractStyleTextFlowLayoutPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TextExtractStyleTextFlowLayoutPanel.Controls.Add(Me.GetTertiaryButton)
        Me.TextExtractStyleTextFlowLayoutPanel.Controls.Add(Me.GetSecondaryButton)
        Me.TextExtractStyleTextFlowLayoutPanel.Controls.Add(Me.GetPrimaryButton)
        Me.TextExtractStyleTextFlowLayoutPanel.Location = New System.Drawing.Point(3, 485)
        Me.TextExtractStyleTextFlowLayoutPanel.Name = StringResolver.ResolveString(918882784)
        Me.TextExtractStyleTextFlowLayoutPanel.Size = New System.Drawing.Size(290, 33)
        Me.TextExtractStyleTextFlowLayoutPanel.TabIndex = 3
        '
        'TextExtractModeTableLayoutPanel
        '
        Me.TextExtractModeTableLayoutPanel.ColumnCount = 1
        Me.TextExtractModeTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TextExtractModeTableLayoutPanel.Controls.Add(Me.MainTabs, 0, 0)
        Me.TextExtractModeTableLayoutPanel.Controls.Add(Me.TextExtractStyleTextFlowLayoutPanel, 0, 1)
        Me.TextExtractModeTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextExtractModeTableLayoutPanel.Location = New System.Drawing.Point(8, 8)
        Me.TextExtractModeTableLayoutPanel.Name = StringResolver.ResolveString(918935442)
        Me.TextExtractModeTableLayoutPanel.RowCount = 2
        Me.TextExtractModeTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TextExtractModeTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TextExtractModeTableLayoutPanel.Size = New System.Drawing.Size(617, 521)
        Me.TextExtractModeTableLayoutPanel.TabIndex = 4
        '
        'OptionsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        MyBase.CancelButton = Me.GetSecondaryButton
        Me.ClientSize = New System.Drawing.Size(633, 537)
        Me.Controls.Add(Me.TextExtractModeTableLayoutPanel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font(StringResolver.ResolveString(918922914), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject(StringResolver.ResolveString(918924519)), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(171, 100)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = StringResolver.ResolveString(918882574)
        Me.Padding = New System.Windows.Forms.Padding(8)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = StringResolver.ResolveString(918937108)
        Me.MainTabs.ResumeLayout(False)
        Me.GeneralTab.ResumeLayout(False)
        Me.GeneralTab.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.AdvancedTab.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.PrivacyTab.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        CType(Me.MarginToleranceSpinBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextExtractRegexComboBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextExtractStyleRadioButtonREADONLY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExtrasTab.ResumeLayout(False)
        Me.ExtrasTab.PerformLayout()
        Me.ExtrasFlowPanel.ResumeLayout(False)
        Me.ExtrasFlowPanel.PerformLayout()
        Me.ColorsTab.ResumeLayout(False)
        Me.ColorsFlowPanel.ResumeLayout(False)
        Me.ColorsFlowPanel.PerformLayout()
        CType(Me.ColorsSpinBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ShortcutsTab.ResumeLayout(False)
        Me.ShortcutsLayoutPanel.ResumeLayout(False)
        Me.ShortcutsLayoutPanel.PerformLayout()
        Me.TextExtractStyleTextFlowLayoutPanel.ResumeLayout(False)
        Me.TextExtractStyleTextFlowLayoutPanel.PerformLayout()
        Me.TextExtractModeTableLayoutPanel.ResumeLayout(False)
        Me.TextExtractModeTableLayoutPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents AddShortcutButton As System.Windows.Forms.Button
    Friend WithEvents ResetLayoutButton As System.Windows.Forms.Button
    Friend WithEvents AddColumnButton As System.Windows.Forms.Button
    Friend WithEvents RemoveRowButton As System.Windows.Forms.Button
    Friend WithEvents GetPrimaryButton As System.Windows.Forms.Button
    Friend WithEvents GetSecondaryButton As System.Windows.Forms.Button
    Friend WithEvents GetTertiaryButton As System.Windows.Forms.Button
    Friend WithEvents MainTabs As System.Windows.Forms.TabControl
    Friend WithEvents GeneralTab As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents StatusBarLabel As System.Windows.Forms.Label
    Friend WithEvents ExtractStyleUnderline As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents AutoHideCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ExtractStyleCapsRadioButtonREADONLY As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RegexLengthLabel As System.Windows.Forms.Label
    Friend WithEvents ExportStyleOnlyContinuous As System.Windows.Forms.Button
    Friend WithEvents ExportStyleContinuousComboBox As System.Windows.Forms.Label
    Friend WithEvents RegexCalcButton As System.Windows.Forms.Label
    Friend WithEvents EncodingComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LineNumbersLabel As System.Windows.Forms.Label
    Friend WithEvents ExportDefaultExtractMode As System.Windows.Forms.CheckBox
    Friend WithEvents Label32 As System.Windows.Forms.TextBox
    Friend WithEvents AdvancedTab As System.Windows.Forms.TabPage
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents AutoSaveCheck As System.Windows.Forms.CheckBox
    Friend WithEvents MinimizeLabel As System.Windows.Forms.Label
    Friend WithEvents ThemeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ExportProtectDocument As System.Windows.Forms.CheckBox
    Friend WithEvents PrivacyTab As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MarginToleranceSpinBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SaveThemeButton As System.Windows.Forms.Button
    Friend WithEvents DeleteThemeButton As System.Windows.Forms.Button
    Friend WithEvents ThemeNameLabel As System.Windows.Forms.Label
    Friend WithEvents ResetColorsButton As System.Windows.Forms.Button
    Friend WithEvents ImportButton As System.Windows.Forms.Button
    Friend WithEvents BrowseFontButton As System.Windows.Forms.Button
    Friend WithEvents PreviewButton As System.Windows.Forms.Button
    Friend WithEvents ThemeStatusLabel As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.NumericUpDown
    Friend WithEvents RegexLabel As System.Windows.Forms.Label
    Friend WithEvents TextExtractRegexComboBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextExtractStyleRadioButtonREADONLY As System.Windows.Forms.NumericUpDown
    Friend WithEvents ExtrasTab As System.Windows.Forms.TabPage
    Friend WithEvents ExtrasFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents UpdateLabel As System.Windows.Forms.Label
    Friend WithEvents StartupCheck As System.Windows.Forms.CheckBox
    Friend WithEvents CheckForUpdatesCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ConfirmExitCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ColorsTab As System.Windows.Forms.TabPage
    Friend WithEvents ColorsFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ColorsHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents ColorsSpinBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents FontLabel As System.Windows.Forms.Label
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents RestoreButton As System.Windows.Forms.Button
    Friend WithEvents MoreColorsButton As System.Windows.Forms.Button
    Friend WithEvents ShortcutsTab As System.Windows.Forms.TabPage
    Friend WithEvents ShortcutsLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ShortcutKeysLabel As System.Windows.Forms.Label
    Friend WithEvents LightThemeLabel As System.Windows.Forms.Label
    Friend WithEvents ShortcutResultTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ShortcutResultLabel As System.Windows.Forms.Label
    Friend WithEvents DarkThemeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SearchLabel As System.Windows.Forms.Label
    Friend WithEvents ShortcutKeysTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LightThemeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ShortcutLabel As System.Windows.Forms.Label
    Friend WithEvents ShortcutTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ColorPicker As System.Windows.Forms.ColorDialog
    Friend WithEvents FontPicker As System.Windows.Forms.FontDialog
    Friend WithEvents ImportFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextExtractStyleTextFlowLayoutPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TextExtractModeTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
End Class
