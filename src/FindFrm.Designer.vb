<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindFrm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New PlaceholderResources(GetType(FindFrm))
        Me.FindTxt = New System.Windows.Forms.TextBox
        Me.FindBtn = New System.Windows.Forms.Button
        Me.CloseBtn = New System.Windows.Forms.Button
        Me.InfoLbl = New System.Windows.Forms.Label
        Me.FindNextBtn = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FindTxt
        '
        Me.FindTxt.Location = New System.Drawing.Point(38, 12)
        Me.FindTxt.Name = "FindTxt"
        Me.FindTxt.Size = New System.Drawing.Size(296, 20)
        Me.FindTxt.TabIndex = 0
        '
        'FindBtn
        '
        Me.FindBtn.Location = New System.Drawing.Point(38, 38)
        Me.FindBtn.Name = "FindBtn"
        Me.FindBtn.Size = New System.Drawing.Size(75, 23)
        Me.FindBtn.TabIndex = 1
        Me.FindBtn.Text = "Find"
        Me.FindBtn.UseVisualStyleBackColor = True
        '
        'CloseBtn
        '
        Me.CloseBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseBtn.Location = New System.Drawing.Point(259, 38)
        Me.CloseBtn.Name = "CloseBtn"
        Me.CloseBtn.Size = New System.Drawing.Size(75, 23)
        Me.CloseBtn.TabIndex = 3
        Me.CloseBtn.Text = "Close"
        Me.CloseBtn.UseVisualStyleBackColor = True
        '
        'InfoLbl
        '
        Me.InfoLbl.AutoSize = True
        Me.InfoLbl.ForeColor = System.Drawing.Color.SteelBlue
        Me.InfoLbl.Location = New System.Drawing.Point(35, 68)
        Me.InfoLbl.Name = "InfoLbl"
        Me.InfoLbl.Size = New System.Drawing.Size(16, 13)
        Me.InfoLbl.TabIndex = 4
        Me.InfoLbl.Text = "..."
        '
        'FindNextBtn
        '
        Me.FindNextBtn.Location = New System.Drawing.Point(119, 38)
        Me.FindNextBtn.Name = "FindNextBtn"
        Me.FindNextBtn.Size = New System.Drawing.Size(75, 23)
        Me.FindNextBtn.TabIndex = 2
        Me.FindNextBtn.Text = "Find next"
        Me.FindNextBtn.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'FindFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseBtn
        Me.ClientSize = New System.Drawing.Size(346, 90)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.InfoLbl)
        Me.Controls.Add(Me.CloseBtn)
        Me.Controls.Add(Me.FindNextBtn)
        Me.Controls.Add(Me.FindBtn)
        Me.Controls.Add(Me.FindTxt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FindFrm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Find"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FindTxt As System.Windows.Forms.TextBox
    Friend WithEvents FindBtn As System.Windows.Forms.Button
    Friend WithEvents CloseBtn As System.Windows.Forms.Button
    Friend WithEvents InfoLbl As System.Windows.Forms.Label
    Friend WithEvents FindNextBtn As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
