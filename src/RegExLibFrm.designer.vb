<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegExLibFrm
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New PlaceholderResources(GetType(RegExLibFrm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.RegExList = New System.Windows.Forms.ListView
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.WholeWordsChk = New System.Windows.Forms.CheckBox
        Me.RegExModeChk = New System.Windows.Forms.CheckBox
        Me.RE_SL_Chk = New System.Windows.Forms.CheckBox
        Me.RE_Multi_Chk = New System.Windows.Forms.CheckBox
        Me.RE_CS_Chk = New System.Windows.Forms.CheckBox
        Me.RepTxt = New System.Windows.Forms.TextBox
        Me.lvButtons_H1 = New System.Windows.Forms.Button
        Me.REName_Renamed = New System.Windows.Forms.TextBox
        Me.REtxt = New System.Windows.Forms.TextBox
        Me.lvButtons_H2 = New System.Windows.Forms.Button
        Me.CloseBtn = New System.Windows.Forms.Button
        Me.DelBtn = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RegExList
        '
        Me.RegExList.AccessibleName = "Library List"
        Me.RegExList.FullRowSelect = True
        Me.RegExList.HideSelection = False
        Me.RegExList.Location = New System.Drawing.Point(12, 32)
        Me.RegExList.MultiSelect = False
        Me.RegExList.Name = "RegExList"
        Me.RegExList.Size = New System.Drawing.Size(648, 203)
        Me.RegExList.TabIndex = 1
        Me.RegExList.UseCompatibleStateImageBehavior = False
        Me.RegExList.View = System.Windows.Forms.View.Details
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.WholeWordsChk)
        Me.GroupBox1.Controls.Add(Me.RegExModeChk)
        Me.GroupBox1.Controls.Add(Me.RE_SL_Chk)
        Me.GroupBox1.Controls.Add(Me.RE_Multi_Chk)
        Me.GroupBox1.Controls.Add(Me.RE_CS_Chk)
        Me.GroupBox1.Controls.Add(Me.RepTxt)
        Me.GroupBox1.Controls.Add(Me.lvButtons_H1)
        Me.GroupBox1.Controls.Add(Me.REName_Renamed)
        Me.GroupBox1.Controls.Add(Me.REtxt)
        Me.GroupBox1.Controls.Add(Me.lvButtons_H2)
        Me.GroupBox1.Controls.Add(Me.CloseBtn)
        Me.GroupBox1.Controls.Add(Me.DelBtn)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 241)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(648, 214)
        Me.GroupBox1.TabIndex = 61
        Me.GroupBox1.TabStop = False
        '
        'WholeWordsChk
        '
        Me.WholeWordsChk.BackColor = System.Drawing.Color.Transparent
        Me.WholeWordsChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.WholeWordsChk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WholeWordsChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WholeWordsChk.Location = New System.Drawing.Point(504, 45)
        Me.WholeWordsChk.Name = "WholeWordsChk"
        Me.WholeWordsChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WholeWordsChk.Size = New System.Drawing.Size(143, 19)
        Me.WholeWordsChk.TabIndex = 4
        Me.WholeWordsChk.Text = "Whole Words Only"
        Me.WholeWordsChk.UseVisualStyleBackColor = False
        '
        'RegExModeChk
        '
        Me.RegExModeChk.BackColor = System.Drawing.Color.Transparent
        Me.RegExModeChk.Checked = True
        Me.RegExModeChk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RegExModeChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.RegExModeChk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegExModeChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RegExModeChk.Location = New System.Drawing.Point(504, 26)
        Me.RegExModeChk.Name = "RegExModeChk"
        Me.RegExModeChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RegExModeChk.Size = New System.Drawing.Size(143, 19)
        Me.RegExModeChk.TabIndex = 3
        Me.RegExModeChk.Text = "Regular Expression"
        Me.RegExModeChk.UseVisualStyleBackColor = False
        '
        'RE_SL_Chk
        '
        Me.RE_SL_Chk.AutoSize = True
        Me.RE_SL_Chk.BackColor = System.Drawing.Color.Transparent
        Me.RE_SL_Chk.Cursor = System.Windows.Forms.Cursors.Default
        Me.RE_SL_Chk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RE_SL_Chk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RE_SL_Chk.Location = New System.Drawing.Point(504, 101)
        Me.RE_SL_Chk.Name = "RE_SL_Chk"
        Me.RE_SL_Chk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RE_SL_Chk.Size = New System.Drawing.Size(128, 18)
        Me.RE_SL_Chk.TabIndex = 7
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
        Me.RE_Multi_Chk.Location = New System.Drawing.Point(504, 83)
        Me.RE_Multi_Chk.Name = "RE_Multi_Chk"
        Me.RE_Multi_Chk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RE_Multi_Chk.Size = New System.Drawing.Size(112, 18)
        Me.RE_Multi_Chk.TabIndex = 6
        Me.RE_Multi_Chk.Text = "Multi-line Anchors"
        Me.RE_Multi_Chk.UseVisualStyleBackColor = False
        '
        'RE_CS_Chk
        '
        Me.RE_CS_Chk.BackColor = System.Drawing.Color.Transparent
        Me.RE_CS_Chk.Cursor = System.Windows.Forms.Cursors.Default
        Me.RE_CS_Chk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RE_CS_Chk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RE_CS_Chk.Location = New System.Drawing.Point(504, 64)
        Me.RE_CS_Chk.Name = "RE_CS_Chk"
        Me.RE_CS_Chk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RE_CS_Chk.Size = New System.Drawing.Size(104, 19)
        Me.RE_CS_Chk.TabIndex = 5
        Me.RE_CS_Chk.Text = "Case Sensitive"
        Me.RE_CS_Chk.UseVisualStyleBackColor = False
        '
        'RepTxt
        '
        Me.RepTxt.AcceptsReturn = True
        Me.RepTxt.BackColor = System.Drawing.SystemColors.Window
        Me.RepTxt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.RepTxt.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RepTxt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RepTxt.Location = New System.Drawing.Point(87, 112)
        Me.RepTxt.MaxLength = 0
        Me.RepTxt.Multiline = True
        Me.RepTxt.Name = "RepTxt"
        Me.RepTxt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RepTxt.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.RepTxt.Size = New System.Drawing.Size(401, 58)
        Me.RepTxt.TabIndex = 2
        '
        'lvButtons_H1
        '
        Me.lvButtons_H1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvButtons_H1.Image = CType(resources.GetObject("lvButtons_H1.Image"), System.Drawing.Image)
        Me.lvButtons_H1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lvButtons_H1.Location = New System.Drawing.Point(87, 176)
        Me.lvButtons_H1.Name = "lvButtons_H1"
        Me.lvButtons_H1.Size = New System.Drawing.Size(196, 25)
        Me.lvButtons_H1.TabIndex = 8
        Me.lvButtons_H1.Text = " Use"
        Me.lvButtons_H1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'REName_Renamed
        '
        Me.REName_Renamed.AcceptsReturn = True
        Me.REName_Renamed.BackColor = System.Drawing.SystemColors.Window
        Me.REName_Renamed.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.REName_Renamed.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.REName_Renamed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.REName_Renamed.Location = New System.Drawing.Point(87, 23)
        Me.REName_Renamed.MaxLength = 0
        Me.REName_Renamed.Name = "REName_Renamed"
        Me.REName_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.REName_Renamed.Size = New System.Drawing.Size(401, 22)
        Me.REName_Renamed.TabIndex = 0
        '
        'REtxt
        '
        Me.REtxt.AcceptsReturn = True
        Me.REtxt.BackColor = System.Drawing.SystemColors.Window
        Me.REtxt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.REtxt.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.REtxt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.REtxt.Location = New System.Drawing.Point(87, 49)
        Me.REtxt.MaxLength = 0
        Me.REtxt.Multiline = True
        Me.REtxt.Name = "REtxt"
        Me.REtxt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.REtxt.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.REtxt.Size = New System.Drawing.Size(401, 57)
        Me.REtxt.TabIndex = 1
        '
        'lvButtons_H2
        '
        Me.lvButtons_H2.Image = CType(resources.GetObject("lvButtons_H2.Image"), System.Drawing.Image)
        Me.lvButtons_H2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lvButtons_H2.Location = New System.Drawing.Point(303, 176)
        Me.lvButtons_H2.Name = "lvButtons_H2"
        Me.lvButtons_H2.Size = New System.Drawing.Size(87, 25)
        Me.lvButtons_H2.TabIndex = 9
        Me.lvButtons_H2.Text = " Save"
        Me.lvButtons_H2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'CloseBtn
        '
        Me.CloseBtn.Location = New System.Drawing.Point(520, 176)
        Me.CloseBtn.Name = "CloseBtn"
        Me.CloseBtn.Size = New System.Drawing.Size(97, 25)
        Me.CloseBtn.TabIndex = 11
        Me.CloseBtn.Text = "Close"
        '
        'DelBtn
        '
        Me.DelBtn.Image = CType(resources.GetObject("DelBtn.Image"), System.Drawing.Image)
        Me.DelBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DelBtn.Location = New System.Drawing.Point(396, 176)
        Me.DelBtn.Name = "DelBtn"
        Me.DelBtn.Size = New System.Drawing.Size(92, 25)
        Me.DelBtn.TabIndex = 10
        Me.DelBtn.Text = "Delete"
        Me.DelBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(9, 119)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(75, 30)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "Replace:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(0, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(87, 23)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "Find/RegEx:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(27, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(57, 22)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(563, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(97, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Import..."
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'RegExLibFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(669, 467)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.RegExList)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 21)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RegExLibFrm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Library"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents RegExList As System.Windows.Forms.ListView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Public WithEvents RE_SL_Chk As System.Windows.Forms.CheckBox
	Public WithEvents RE_Multi_Chk As System.Windows.Forms.CheckBox
	Public WithEvents RE_CS_Chk As System.Windows.Forms.CheckBox
	Public WithEvents RepTxt As System.Windows.Forms.TextBox
	Public WithEvents lvButtons_H1 As System.Windows.Forms.Button
	Public WithEvents REName_Renamed As System.Windows.Forms.TextBox
	Public WithEvents REtxt As System.Windows.Forms.TextBox
	Public WithEvents lvButtons_H2 As System.Windows.Forms.Button
	Public WithEvents CloseBtn As System.Windows.Forms.Button
	Public WithEvents DelBtn As System.Windows.Forms.Button
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Public WithEvents WholeWordsChk As System.Windows.Forms.CheckBox
    Public WithEvents RegExModeChk As System.Windows.Forms.CheckBox
#End Region
End Class
