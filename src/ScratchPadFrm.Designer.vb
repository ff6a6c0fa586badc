Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ScratchPadFrm
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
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
    Public WithEvents ClearButton As System.Windows.Forms.Button
    Public WithEvents SaveBtn As System.Windows.Forms.Button
    Public WithEvents ExtTxt As System.Windows.Forms.RichTextBox
    Public WithEvents StatusBar1 As System.Windows.Forms.StatusStrip
    Public WithEvents HideBtn As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New PlaceholderResources(GetType(ScratchPadFrm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveBtn = New System.Windows.Forms.Button()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.ExtTxt = New System.Windows.Forms.RichTextBox()
        Me.StatusBar1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.HideBtn = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.GoActionBtn = New System.Windows.Forms.Button()
        Me.ActionsList = New System.Windows.Forms.ComboBox()
        Me.StatusBar1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'SaveBtn
        '
        Me.SaveBtn.Location = New System.Drawing.Point(78, 8)
        Me.SaveBtn.Name = "SaveBtn"
        Me.SaveBtn.Size = New System.Drawing.Size(62, 25)
        Me.SaveBtn.TabIndex = 1
        Me.SaveBtn.Text = "Save..."
        '
        'ClearButton
        '
        Me.ClearButton.Location = New System.Drawing.Point(8, 8)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(64, 25)
        Me.ClearButton.TabIndex = 0
        Me.ClearButton.Text = "Clear"
        '
        'ExtTxt
        '
        Me.ExtTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExtTxt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtTxt.Location = New System.Drawing.Point(8, 40)
        Me.ExtTxt.Name = "ExtTxt"
        Me.ExtTxt.Size = New System.Drawing.Size(381, 273)
        Me.ExtTxt.TabIndex = 5
        Me.ExtTxt.Text = ""
        '
        'StatusBar1
        '
        Me.StatusBar1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripProgressBar1})
        Me.StatusBar1.Location = New System.Drawing.Point(0, 323)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(415, 22)
        Me.StatusBar1.TabIndex = 0
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(11, 17)
        Me.ToolStripStatusLabel1.Text = "-"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBar1.Visible = False
        '
        'HideBtn
        '
        Me.HideBtn.BackColor = System.Drawing.Color.LightGray
        Me.HideBtn.Location = New System.Drawing.Point(350, 9)
        Me.HideBtn.Name = "HideBtn"
        Me.HideBtn.Size = New System.Drawing.Size(49, 25)
        Me.HideBtn.TabIndex = 4
        Me.HideBtn.Text = "Hide"
        Me.HideBtn.UseVisualStyleBackColor = False
        '
        'GoActionBtn
        '
        Me.GoActionBtn.Location = New System.Drawing.Point(307, 9)
        Me.GoActionBtn.Name = "GoActionBtn"
        Me.GoActionBtn.Size = New System.Drawing.Size(37, 25)
        Me.GoActionBtn.TabIndex = 3
        Me.GoActionBtn.Text = "Go"
        Me.GoActionBtn.UseVisualStyleBackColor = True
        '
        'ActionsList
        '
        Me.ActionsList.AccessibleName = "Scratchpad actions list"
        Me.ActionsList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ActionsList.FormattingEnabled = True
        Me.ActionsList.Location = New System.Drawing.Point(146, 10)
        Me.ActionsList.Name = "ActionsList"
        Me.ActionsList.Size = New System.Drawing.Size(155, 22)
        Me.ActionsList.TabIndex = 2
        '
        'ScratchPadFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(415, 345)
        Me.Controls.Add(Me.ActionsList)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.GoActionBtn)
        Me.Controls.Add(Me.SaveBtn)
        Me.Controls.Add(Me.ClearButton)
        Me.Controls.Add(Me.ExtTxt)
        Me.Controls.Add(Me.HideBtn)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "ScratchPadFrm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Scratchpad"
        Me.StatusBar1.ResumeLayout(False)
        Me.StatusBar1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GoActionBtn As System.Windows.Forms.Button
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ActionsList As System.Windows.Forms.ComboBox
#End Region
End Class
