<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CopyFiles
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New PlaceholderResources(GetType(CopyFiles))
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.CopyBtn = New System.Windows.Forms.Button
        Me.CancelBtn = New System.Windows.Forms.Button
        Me.DestPath = New System.Windows.Forms.TextBox
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.FolderButton = New System.Windows.Forms.Button
        Me.FilesGrp = New System.Windows.Forms.GroupBox
        Me.MarkFilesRb = New System.Windows.Forms.RadioButton
        Me.SelFilesRb = New System.Windows.Forms.RadioButton
        Me.DestGrp = New System.Windows.Forms.GroupBox
        Me.MoveBtn = New System.Windows.Forms.Button
        Me.DeleteBtn = New System.Windows.Forms.Button
        Me.FilesGrp.SuspendLayout()
        Me.DestGrp.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(6, 68)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.ListBox1.Size = New System.Drawing.Size(444, 212)
        Me.ListBox1.TabIndex = 2
        '
        'CopyBtn
        '
        Me.CopyBtn.AccessibleName = "Copy"
        Me.CopyBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CopyBtn.Location = New System.Drawing.Point(133, 372)
        Me.CopyBtn.Name = "CopyBtn"
        Me.CopyBtn.Size = New System.Drawing.Size(98, 28)
        Me.CopyBtn.TabIndex = 3
        Me.CopyBtn.Text = "Copy"
        Me.CopyBtn.UseVisualStyleBackColor = True
        '
        'CancelBtn
        '
        Me.CancelBtn.AccessibleName = "Cancel"
        Me.CancelBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelBtn.Location = New System.Drawing.Point(373, 372)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(95, 28)
        Me.CancelBtn.TabIndex = 5
        Me.CancelBtn.Text = "Cancel"
        Me.CancelBtn.UseVisualStyleBackColor = True
        '
        'DestPath
        '
        Me.DestPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DestPath.Location = New System.Drawing.Point(6, 22)
        Me.DestPath.Name = "DestPath"
        Me.DestPath.Size = New System.Drawing.Size(413, 20)
        Me.DestPath.TabIndex = 0
        '
        'FolderButton
        '
        Me.FolderButton.AccessibleName = "Open"
        Me.FolderButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FolderButton.Image = CType(resources.GetObject("FolderButton.Image"), System.Drawing.Image)
        Me.FolderButton.Location = New System.Drawing.Point(425, 19)
        Me.FolderButton.Name = "FolderButton"
        Me.FolderButton.Size = New System.Drawing.Size(25, 25)
        Me.FolderButton.TabIndex = 1
        '
        'FilesGrp
        '
        Me.FilesGrp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FilesGrp.Controls.Add(Me.MarkFilesRb)
        Me.FilesGrp.Controls.Add(Me.SelFilesRb)
        Me.FilesGrp.Controls.Add(Me.ListBox1)
        Me.FilesGrp.Location = New System.Drawing.Point(12, 12)
        Me.FilesGrp.Name = "FilesGrp"
        Me.FilesGrp.Size = New System.Drawing.Size(456, 297)
        Me.FilesGrp.TabIndex = 0
        Me.FilesGrp.TabStop = False
        '
        'MarkFilesRb
        '
        Me.MarkFilesRb.AutoSize = True
        Me.MarkFilesRb.Location = New System.Drawing.Point(12, 42)
        Me.MarkFilesRb.Name = "MarkFilesRb"
        Me.MarkFilesRb.Size = New System.Drawing.Size(82, 17)
        Me.MarkFilesRb.TabIndex = 1
        Me.MarkFilesRb.Text = "Marked files"
        Me.MarkFilesRb.UseVisualStyleBackColor = True
        '
        'SelFilesRb
        '
        Me.SelFilesRb.AutoSize = True
        Me.SelFilesRb.Checked = True
        Me.SelFilesRb.Location = New System.Drawing.Point(12, 19)
        Me.SelFilesRb.Name = "SelFilesRb"
        Me.SelFilesRb.Size = New System.Drawing.Size(88, 17)
        Me.SelFilesRb.TabIndex = 0
        Me.SelFilesRb.TabStop = True
        Me.SelFilesRb.Text = "Selected files"
        Me.SelFilesRb.UseVisualStyleBackColor = True
        '
        'DestGrp
        '
        Me.DestGrp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DestGrp.Controls.Add(Me.DestPath)
        Me.DestGrp.Controls.Add(Me.FolderButton)
        Me.DestGrp.Location = New System.Drawing.Point(12, 315)
        Me.DestGrp.Name = "DestGrp"
        Me.DestGrp.Size = New System.Drawing.Size(456, 51)
        Me.DestGrp.TabIndex = 1
        Me.DestGrp.TabStop = False
        Me.DestGrp.Text = "Destination folder"
        '
        'MoveBtn
        '
        Me.MoveBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.MoveBtn.Location = New System.Drawing.Point(24, 372)
        Me.MoveBtn.Name = "MoveBtn"
        Me.MoveBtn.Size = New System.Drawing.Size(98, 28)
        Me.MoveBtn.TabIndex = 2
        Me.MoveBtn.Text = "Move"
        Me.MoveBtn.UseVisualStyleBackColor = True
        '
        'DeleteBtn
        '
        Me.DeleteBtn.AccessibleName = "Delete"
        Me.DeleteBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DeleteBtn.Location = New System.Drawing.Point(24, 372)
        Me.DeleteBtn.Name = "DeleteBtn"
        Me.DeleteBtn.Size = New System.Drawing.Size(98, 28)
        Me.DeleteBtn.TabIndex = 4
        Me.DeleteBtn.Text = "Move to Recycle Bin"
        Me.DeleteBtn.UseVisualStyleBackColor = True
        Me.DeleteBtn.Visible = False
        '
        'CopyFiles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 416)
        Me.Controls.Add(Me.DeleteBtn)
        Me.Controls.Add(Me.MoveBtn)
        Me.Controls.Add(Me.DestGrp)
        Me.Controls.Add(Me.FilesGrp)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.CopyBtn)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(391, 297)
        Me.Name = "CopyFiles"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Copy files to"
        Me.FilesGrp.ResumeLayout(False)
        Me.FilesGrp.PerformLayout()
        Me.DestGrp.ResumeLayout(False)
        Me.DestGrp.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents CopyBtn As System.Windows.Forms.Button
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
    Friend WithEvents DestPath As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Public WithEvents FolderButton As System.Windows.Forms.Button
    Friend WithEvents FilesGrp As System.Windows.Forms.GroupBox
    Friend WithEvents DestGrp As System.Windows.Forms.GroupBox
    Friend WithEvents MoveBtn As System.Windows.Forms.Button
    Friend WithEvents MarkFilesRb As System.Windows.Forms.RadioButton
    Friend WithEvents SelFilesRb As System.Windows.Forms.RadioButton
    Friend WithEvents DeleteBtn As System.Windows.Forms.Button
End Class
