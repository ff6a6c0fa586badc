<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class RegExTestFrm
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New PlaceholderResources(GetType(RegExTestFrm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LoadTxt = New System.Windows.Forms.Button()
        Me.DynUpdChk = New System.Windows.Forms.CheckBox()
        Me.ClsBtn = New System.Windows.Forms.Button()
        Me.InText = New System.Windows.Forms.RichTextBox()
        Me.CaseChk = New System.Windows.Forms.CheckBox()
        Me.RRes = New System.Windows.Forms.RichTextBox()
        Me.FRes = New System.Windows.Forms.RichTextBox()
        Me.UpdateBtn = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.foundlbl = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.MatchTxtRTB = New System.Windows.Forms.RichTextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.RepTxtFullRTB = New System.Windows.Forms.RichTextBox()
        Me.ShowLibBtn = New System.Windows.Forms.Button()
        Me.RE_SL_Chk = New System.Windows.Forms.CheckBox()
        Me.RE_Multi_Chk = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RE_FindZoomBtn = New System.Windows.Forms.Button()
        Me.RE_RepZoomBtn = New System.Windows.Forms.Button()
        Me.PasteClipBtn = New System.Windows.Forms.Button()
        Me.UseThisBtn = New System.Windows.Forms.Button()
        Me.RText = New TextCrawler.MyComboBox()
        Me.fText = New TextCrawler.MyComboBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'LoadTxt
        '
        Me.LoadTxt.Location = New System.Drawing.Point(76, 119)
        Me.LoadTxt.Name = "LoadTxt"
        Me.LoadTxt.Size = New System.Drawing.Size(73, 22)
        Me.LoadTxt.TabIndex = 9
        Me.LoadTxt.Text = "Load File..."
        Me.ToolTip1.SetToolTip(Me.LoadTxt, "Load Text File")
        '
        'DynUpdChk
        '
        Me.DynUpdChk.BackColor = System.Drawing.SystemColors.Control
        Me.DynUpdChk.Checked = True
        Me.DynUpdChk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DynUpdChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.DynUpdChk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DynUpdChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DynUpdChk.Location = New System.Drawing.Point(17, 91)
        Me.DynUpdChk.Name = "DynUpdChk"
        Me.DynUpdChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DynUpdChk.Size = New System.Drawing.Size(105, 17)
        Me.DynUpdChk.TabIndex = 8
        Me.DynUpdChk.Text = "Dynamic Update"
        Me.DynUpdChk.UseVisualStyleBackColor = False
        '
        'ClsBtn
        '
        Me.ClsBtn.Location = New System.Drawing.Point(128, 629)
        Me.ClsBtn.Name = "ClsBtn"
        Me.ClsBtn.Size = New System.Drawing.Size(132, 32)
        Me.ClsBtn.TabIndex = 13
        Me.ClsBtn.Text = "Close"
        '
        'InText
        '
        Me.InText.AcceptsTab = True
        Me.InText.AccessibleName = "Test text box"
        Me.InText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InText.CausesValidation = False
        Me.InText.DetectUrls = False
        Me.InText.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InText.HideSelection = False
        Me.InText.Location = New System.Drawing.Point(16, 143)
        Me.InText.Name = "InText"
        Me.InText.Size = New System.Drawing.Size(549, 127)
        Me.InText.TabIndex = 11
        Me.InText.Text = ""
        '
        'CaseChk
        '
        Me.CaseChk.BackColor = System.Drawing.SystemColors.Control
        Me.CaseChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.CaseChk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaseChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CaseChk.Location = New System.Drawing.Point(128, 8)
        Me.CaseChk.Name = "CaseChk"
        Me.CaseChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CaseChk.Size = New System.Drawing.Size(105, 17)
        Me.CaseChk.TabIndex = 0
        Me.CaseChk.Text = "Case Sensitive"
        Me.CaseChk.UseVisualStyleBackColor = False
        '
        'RRes
        '
        Me.RRes.BackColor = System.Drawing.SystemColors.Window
        Me.RRes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RRes.DetectUrls = False
        Me.RRes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RRes.Location = New System.Drawing.Point(15, 15)
        Me.RRes.Name = "RRes"
        Me.RRes.Size = New System.Drawing.Size(512, 282)
        Me.RRes.TabIndex = 6
        Me.RRes.Text = ""
        '
        'FRes
        '
        Me.FRes.BackColor = System.Drawing.SystemColors.Window
        Me.FRes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FRes.DetectUrls = False
        Me.FRes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FRes.Location = New System.Drawing.Point(15, 15)
        Me.FRes.Name = "FRes"
        Me.FRes.ReadOnly = True
        Me.FRes.Size = New System.Drawing.Size(495, 280)
        Me.FRes.TabIndex = 5
        Me.FRes.Text = ""
        '
        'UpdateBtn
        '
        Me.UpdateBtn.Location = New System.Drawing.Point(128, 86)
        Me.UpdateBtn.Name = "UpdateBtn"
        Me.UpdateBtn.Size = New System.Drawing.Size(72, 25)
        Me.UpdateBtn.TabIndex = 8
        Me.UpdateBtn.Text = "Update"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(1, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(121, 17)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Replace Text:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(13, 123)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(117, 17)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Test Text:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(1, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(121, 17)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Regular Expression:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'foundlbl
        '
        Me.foundlbl.BackColor = System.Drawing.Color.Transparent
        Me.foundlbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.foundlbl.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.foundlbl.ForeColor = System.Drawing.Color.Blue
        Me.foundlbl.Location = New System.Drawing.Point(206, 91)
        Me.foundlbl.Name = "foundlbl"
        Me.foundlbl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.foundlbl.Size = New System.Drawing.Size(391, 49)
        Me.foundlbl.TabIndex = 11
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 276)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(562, 346)
        Me.TabControl1.TabIndex = 12
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.FRes)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(554, 319)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Matches (List & Groups)"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.MatchTxtRTB)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(554, 319)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Matches (Text)"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'MatchTxtRTB
        '
        Me.MatchTxtRTB.DetectUrls = False
        Me.MatchTxtRTB.Location = New System.Drawing.Point(15, 15)
        Me.MatchTxtRTB.Name = "MatchTxtRTB"
        Me.MatchTxtRTB.Size = New System.Drawing.Size(480, 277)
        Me.MatchTxtRTB.TabIndex = 0
        Me.MatchTxtRTB.Text = ""
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.RRes)
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(554, 319)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Replacements"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.RepTxtFullRTB)
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(554, 319)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Full Text with Replacements"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'RepTxtFullRTB
        '
        Me.RepTxtFullRTB.BackColor = System.Drawing.SystemColors.Window
        Me.RepTxtFullRTB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RepTxtFullRTB.DetectUrls = False
        Me.RepTxtFullRTB.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RepTxtFullRTB.Location = New System.Drawing.Point(15, 15)
        Me.RepTxtFullRTB.Name = "RepTxtFullRTB"
        Me.RepTxtFullRTB.Size = New System.Drawing.Size(512, 282)
        Me.RepTxtFullRTB.TabIndex = 7
        Me.RepTxtFullRTB.Text = ""
        '
        'ShowLibBtn
        '
        Me.ShowLibBtn.AccessibleName = "Regular expression library button"
        Me.ShowLibBtn.Image = CType(resources.GetObject("ShowLibBtn.Image"), System.Drawing.Image)
        Me.ShowLibBtn.Location = New System.Drawing.Point(573, 38)
        Me.ShowLibBtn.Name = "ShowLibBtn"
        Me.ShowLibBtn.Size = New System.Drawing.Size(29, 30)
        Me.ShowLibBtn.TabIndex = 7
        '
        'RE_SL_Chk
        '
        Me.RE_SL_Chk.AutoSize = True
        Me.RE_SL_Chk.BackColor = System.Drawing.Color.Transparent
        Me.RE_SL_Chk.Cursor = System.Windows.Forms.Cursors.Default
        Me.RE_SL_Chk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RE_SL_Chk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RE_SL_Chk.Location = New System.Drawing.Point(345, 7)
        Me.RE_SL_Chk.Name = "RE_SL_Chk"
        Me.RE_SL_Chk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RE_SL_Chk.Size = New System.Drawing.Size(128, 18)
        Me.RE_SL_Chk.TabIndex = 2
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
        Me.RE_Multi_Chk.Location = New System.Drawing.Point(229, 7)
        Me.RE_Multi_Chk.Name = "RE_Multi_Chk"
        Me.RE_Multi_Chk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RE_Multi_Chk.Size = New System.Drawing.Size(112, 18)
        Me.RE_Multi_Chk.TabIndex = 1
        Me.RE_Multi_Chk.Text = "Multi-line Anchors"
        Me.RE_Multi_Chk.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(1, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(121, 17)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "Options:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RE_FindZoomBtn
        '
        Me.RE_FindZoomBtn.AccessibleName = "Edit Regular expression button"
        Me.RE_FindZoomBtn.Image = CType(resources.GetObject("RE_FindZoomBtn.Image"), System.Drawing.Image)
        Me.RE_FindZoomBtn.Location = New System.Drawing.Point(544, 30)
        Me.RE_FindZoomBtn.Name = "RE_FindZoomBtn"
        Me.RE_FindZoomBtn.Size = New System.Drawing.Size(24, 24)
        Me.RE_FindZoomBtn.TabIndex = 5
        Me.RE_FindZoomBtn.UseVisualStyleBackColor = True
        '
        'RE_RepZoomBtn
        '
        Me.RE_RepZoomBtn.AccessibleName = "Edit replace text button"
        Me.RE_RepZoomBtn.Image = CType(resources.GetObject("RE_RepZoomBtn.Image"), System.Drawing.Image)
        Me.RE_RepZoomBtn.Location = New System.Drawing.Point(544, 58)
        Me.RE_RepZoomBtn.Name = "RE_RepZoomBtn"
        Me.RE_RepZoomBtn.Size = New System.Drawing.Size(24, 24)
        Me.RE_RepZoomBtn.TabIndex = 6
        Me.RE_RepZoomBtn.UseVisualStyleBackColor = True
        '
        'PasteClipBtn
        '
        Me.PasteClipBtn.AccessibleName = "Paste text button"
        Me.PasteClipBtn.Image = CType(resources.GetObject("PasteClipBtn.Image"), System.Drawing.Image)
        Me.PasteClipBtn.Location = New System.Drawing.Point(155, 118)
        Me.PasteClipBtn.Name = "PasteClipBtn"
        Me.PasteClipBtn.Size = New System.Drawing.Size(28, 22)
        Me.PasteClipBtn.TabIndex = 10
        Me.PasteClipBtn.UseVisualStyleBackColor = True
        '
        'UseThisBtn
        '
        Me.UseThisBtn.Image = CType(resources.GetObject("UseThisBtn.Image"), System.Drawing.Image)
        Me.UseThisBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.UseThisBtn.Location = New System.Drawing.Point(341, 629)
        Me.UseThisBtn.Name = "UseThisBtn"
        Me.UseThisBtn.Size = New System.Drawing.Size(132, 32)
        Me.UseThisBtn.TabIndex = 14
        Me.UseThisBtn.Text = "Use This"
        Me.UseThisBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'RText
        '
        Me.RText.AccessibleName = "Replace combo"
        Me.RText.FormattingEnabled = True
        Me.RText.Location = New System.Drawing.Point(128, 58)
        Me.RText.Name = "RText"
        Me.RText.Size = New System.Drawing.Size(410, 22)
        Me.RText.TabIndex = 4
        '
        'fText
        '
        Me.fText.AccessibleName = "Regular Expression combo"
        Me.fText.FormattingEnabled = True
        Me.fText.Location = New System.Drawing.Point(128, 33)
        Me.fText.Name = "fText"
        Me.fText.Size = New System.Drawing.Size(410, 22)
        Me.fText.TabIndex = 3
        '
        'RegExTestFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(613, 671)
        Me.Controls.Add(Me.UseThisBtn)
        Me.Controls.Add(Me.PasteClipBtn)
        Me.Controls.Add(Me.RText)
        Me.Controls.Add(Me.fText)
        Me.Controls.Add(Me.RE_RepZoomBtn)
        Me.Controls.Add(Me.RE_FindZoomBtn)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.RE_SL_Chk)
        Me.Controls.Add(Me.RE_Multi_Chk)
        Me.Controls.Add(Me.ShowLibBtn)
        Me.Controls.Add(Me.foundlbl)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.DynUpdChk)
        Me.Controls.Add(Me.ClsBtn)
        Me.Controls.Add(Me.InText)
        Me.Controls.Add(Me.CaseChk)
        Me.Controls.Add(Me.LoadTxt)
        Me.Controls.Add(Me.UpdateBtn)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.Name = "RegExTestFrm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Test Regular Expressions"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents DynUpdChk As System.Windows.Forms.CheckBox
	Public WithEvents ClsBtn As System.Windows.Forms.Button
	Public WithEvents InText As System.Windows.Forms.RichTextBox
	Public WithEvents CaseChk As System.Windows.Forms.CheckBox
	Public WithEvents RRes As System.Windows.Forms.RichTextBox
	Public WithEvents FRes As System.Windows.Forms.RichTextBox
	Public WithEvents LoadTxt As System.Windows.Forms.Button
	Public WithEvents UpdateBtn As System.Windows.Forms.Button
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents foundlbl As System.Windows.Forms.Label
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents MatchTxtRTB As System.Windows.Forms.RichTextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents ShowLibBtn As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents RepTxtFullRTB As System.Windows.Forms.RichTextBox
    Public WithEvents RE_SL_Chk As System.Windows.Forms.CheckBox
    Public WithEvents RE_Multi_Chk As System.Windows.Forms.CheckBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RE_FindZoomBtn As System.Windows.Forms.Button
    Friend WithEvents RE_RepZoomBtn As System.Windows.Forms.Button
    Friend WithEvents fText As TextCrawler.MyComboBox
    Friend WithEvents RText As TextCrawler.MyComboBox
    Friend WithEvents PasteClipBtn As System.Windows.Forms.Button
    Public WithEvents UseThisBtn As System.Windows.Forms.Button
End Class
