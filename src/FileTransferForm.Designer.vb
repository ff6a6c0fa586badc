<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileTransferForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New PlaceholderResources(GetType(FileTransferForm))
        Me.FileList = New System.Windows.Forms.ListBox()
        Me.CopyButton = New System.Windows.Forms.Button()
        Me.CancelFormButton = New System.Windows.Forms.Button()
        Me.DestinationBox = New System.Windows.Forms.TextBox()
        Me.FolderDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.SourceGroup = New System.Windows.Forms.GroupBox()
        Me.CheckedItemsRadio = New System.Windows.Forms.RadioButton()
        Me.SelectedItemsRadio = New System.Windows.Forms.RadioButton()
        Me.DestinationGroup = New System.Windows.Forms.GroupBox()
        Me.PreserveDatesCheck = New System.Windows.Forms.CheckBox()
        Me.MoveButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.SourceGroup.SuspendLayout()
        Me.DestinationGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'FileList
        '
        Me.FileList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.FileList.FormattingEnabled = True
        Me.FileList.Location = New System.Drawing.Point(6, 68)
        Me.FileList.Name = "FileList"
        Me.FileList.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.FileList.Size = New System.Drawing.Size(481, 147)
        Me.FileList.TabIndex = 2
        '
        'CopyButton
        '
        Me.CopyButton.AccessibleName = "CopyButton"
        Me.CopyButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CopyButton.Location = New System.Drawing.Point(169, 360)
        Me.CopyButton.Name = "CopyButton"
        Me.CopyButton.Size = New System.Drawing.Size(98, 28)
        Me.CopyButton.TabIndex = 3
        Me.CopyButton.Text = "Copy Files"
        Me.CopyButton.UseVisualStyleBackColor = True
        '
        'CancelFormButton
        '
        Me.CancelFormButton.AccessibleName = "CancelFormButton"
        Me.CancelFormButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelFormButton.Location = New System.Drawing.Point(410, 360)
        Me.CancelFormButton.Name = "CancelFormButton"
        Me.CancelFormButton.Size = New System.Drawing.Size(95, 28)
        Me.CancelFormButton.TabIndex = 5
        Me.CancelFormButton.Text = "Cancel"
        Me.CancelFormButton.UseVisualStyleBackColor = True
        '
        'DestinationBox
        '
        Me.DestinationBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DestinationBox.Location = New System.Drawing.Point(6, 22)
        Me.DestinationBox.Name = "DestinationBox"
        Me.DestinationBox.Size = New System.Drawing.Size(450, 20)
        Me.DestinationBox.TabIndex = 0
        '
        'BrowseButton
        '
        Me.BrowseButton.AccessibleName = "BrowseButton"
        Me.BrowseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BrowseButton.Image = CType(resources.GetObject("btnfbrowse.Image"), System.Drawing.Image)
        Me.BrowseButton.Location = New System.Drawing.Point(462, 17)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(25, 25)
        Me.BrowseButton.TabIndex = 1
        '
        'SourceGroup
        '
        Me.SourceGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SourceGroup.Controls.Add(Me.StatusLabel)
        Me.SourceGroup.Controls.Add(Me.CheckedItemsRadio)
        Me.SourceGroup.Controls.Add(Me.SelectedItemsRadio)
        Me.SourceGroup.Controls.Add(Me.FileList)
        Me.SourceGroup.Location = New System.Drawing.Point(12, 12)
        Me.SourceGroup.Name = "SourceGroup"
        Me.SourceGroup.Size = New System.Drawing.Size(493, 251)
        Me.SourceGroup.TabIndex = 0
        Me.SourceGroup.TabStop = False
        '
        'CheckedItemsRadio
        '
        Me.CheckedItemsRadio.AutoSize = True
        Me.CheckedItemsRadio.Location = New System.Drawing.Point(12, 42)
        Me.CheckedItemsRadio.Name = "CheckedItemsRadio"
        Me.CheckedItemsRadio.Size = New System.Drawing.Size(82, 17)
        Me.CheckedItemsRadio.TabIndex = 1
        Me.CheckedItemsRadio.Text = "Checked files"
        Me.CheckedItemsRadio.UseVisualStyleBackColor = True
        '
        'SelectedItemsRadio
        '
        Me.SelectedItemsRadio.AutoSize = True
        Me.SelectedItemsRadio.Checked = True
        Me.SelectedItemsRadio.Location = New System.Drawing.Point(12, 19)
        Me.SelectedItemsRadio.Name = "SelectedItemsRadio"
        Me.SelectedItemsRadio.Size = New System.Drawing.Size(88, 17)
        Me.SelectedItemsRadio.TabIndex = 0
        Me.SelectedItemsRadio.TabStop = True
        Me.SelectedItemsRadio.Text = "Selected files"
        Me.SelectedItemsRadio.UseVisualStyleBackColor = True
        '
        'DestinationGroup
        '
        Me.DestinationGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DestinationGroup.Controls.Add(Me.PreserveDatesCheck)
        Me.DestinationGroup.Controls.Add(Me.DestinationBox)
        Me.DestinationGroup.Controls.Add(Me.BrowseButton)
        Me.DestinationGroup.Location = New System.Drawing.Point(12, 269)
        Me.DestinationGroup.Name = "DestinationGroup"
        Me.DestinationGroup.Size = New System.Drawing.Size(493, 72)
        Me.DestinationGroup.TabIndex = 1
        Me.DestinationGroup.TabStop = False
        Me.DestinationGroup.Text = "File Destination"
        '
        'OverwriteCheck
        '
        Me.PreserveDatesCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PreserveDatesCheck.AutoSize = True
        Me.PreserveDatesCheck.Location = New System.Drawing.Point(6, 49)
        Me.PreserveDatesCheck.Name = "OverwriteCheck"
        Me.PreserveDatesCheck.Size = New System.Drawing.Size(175, 17)
        Me.PreserveDatesCheck.TabIndex = 2
        Me.PreserveDatesCheck.Text = "Overwrite exising files, if differ"
        Me.PreserveDatesCheck.UseVisualStyleBackColor = True
        '
        'MoveButton
        '
        Me.MoveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.MoveButton.Location = New System.Drawing.Point(24, 360)
        Me.MoveButton.Name = "MoveButton"
        Me.MoveButton.Size = New System.Drawing.Size(98, 28)
        Me.MoveButton.TabIndex = 2
        Me.MoveButton.Text = "Move Files"
        Me.MoveButton.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        Me.DeleteButton.AccessibleName = "DeleteButton"
        Me.DeleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DeleteButton.Location = New System.Drawing.Point(24, 360)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(98, 28)
        Me.DeleteButton.TabIndex = 4
        Me.DeleteButton.Text = "Delete Files"
        Me.DeleteButton.UseVisualStyleBackColor = True
        Me.DeleteButton.Visible = False
        '
        'StatusLabel
        '
        Me.StatusLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.SteelBlue
        Me.StatusLabel.Location = New System.Drawing.Point(7, 231)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(53, 13)
        Me.StatusLabel.TabIndex = 3
        Me.StatusLabel.Text = "0 Files"
        '
        'FileTransferForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(517, 404)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.MoveButton)
        Me.Controls.Add(Me.DestinationGroup)
        Me.Controls.Add(Me.SourceGroup)
        Me.Controls.Add(Me.CancelFormButton)
        Me.Controls.Add(Me.CopyButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(391, 360)
        Me.Name = "FileTransferForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "File Operations"
        Me.SourceGroup.ResumeLayout(False)
        Me.SourceGroup.PerformLayout()
        Me.DestinationGroup.ResumeLayout(False)
        Me.DestinationGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FileList As System.Windows.Forms.ListBox
    Friend WithEvents CopyButton As System.Windows.Forms.Button
    Friend WithEvents CancelFormButton As System.Windows.Forms.Button
    Friend WithEvents DestinationBox As System.Windows.Forms.TextBox
    Friend WithEvents FolderDialog As System.Windows.Forms.FolderBrowserDialog
    Public WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents SourceGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DestinationGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MoveButton As System.Windows.Forms.Button
    Friend WithEvents CheckedItemsRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SelectedItemsRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents OverwriteCheck As System.Windows.Forms.CheckBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
End Class
