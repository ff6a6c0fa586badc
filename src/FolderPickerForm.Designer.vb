<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FolderPickerForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New PlaceholderResources(GetType(FolderPickerForm))
        Me.FolderTree = New System.Windows.Forms.TreeView()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.OkButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.CountLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'FolderTree
        '
        Me.FolderTree.AccessibleDescription = ""
        Me.FolderTree.AccessibleName = "DirectoriesTree"
        Me.FolderTree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FolderTree.CheckBoxes = True
        Me.FolderTree.ImageIndex = 0
        Me.FolderTree.ImageList = Me.ImageList
        Me.FolderTree.Location = New System.Drawing.Point(12, 37)
        Me.FolderTree.Name = "FolderTree"
        Me.FolderTree.SelectedImageIndex = 0
        Me.FolderTree.Size = New System.Drawing.Size(486, 379)
        Me.FolderTree.TabIndex = 0
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "FolderClosed.ico")
        Me.ImageList.Images.SetKeyName(1, "HardDisk.ico")
        Me.ImageList.Images.SetKeyName(2, "CDROM.ico")
        Me.ImageList.Images.SetKeyName(3, "OpenDrive.ico")
        Me.ImageList.Images.SetKeyName(4, "RemovableDisk.ico")
        Me.ImageList.Images.SetKeyName(5, "NetworkDrive.ico")
        Me.ImageList.Images.SetKeyName(6, "RAMDrive16.ico")
        Me.ImageList.Images.SetKeyName(7, "SearchIcon.ico")
        '
        'OkButton
        '
        Me.OkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OkButton.Location = New System.Drawing.Point(12, 422)
        Me.OkButton.Name = "OKBtn"
        Me.OkButton.Size = New System.Drawing.Size(96, 31)
        Me.OkButton.TabIndex = 1
        Me.OkButton.Text = "OK"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.Location = New System.Drawing.Point(125, 422)
        Me.CancelButton.Name = "CancelBtn"
        Me.CancelButton.Size = New System.Drawing.Size(96, 31)
        Me.CancelButton.TabIndex = 2
        Me.CancelButton.Text = "Cancel"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'CountLabel
        '
        Me.CountLabel.AutoSize = True
        Me.CountLabel.Location = New System.Drawing.Point(12, 9)
        Me.CountLabel.Name = "SelectionStatus"
        Me.CountLabel.Size = New System.Drawing.Size(101, 13)
        Me.CountLabel.TabIndex = 3
        Me.CountLabel.Text = "Selection Status..."
        '
        'FolderSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(510, 464)
        Me.Controls.Add(Me.FolderTree)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.CountLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 300)
        Me.Name = "FolderSelection"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Folder Selection"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FolderTree As System.Windows.Forms.TreeView
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
End Class
