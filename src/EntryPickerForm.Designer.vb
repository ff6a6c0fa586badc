<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EntryPickerForm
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public Hints As System.Windows.Forms.ToolTip
    Public WithEvents DismissButton As System.Windows.Forms.Button
    Public WithEvents OkButton As System.Windows.Forms.Button
    Public WithEvents EntryList As System.Windows.Forms.ListBox
    Friend WithEvents EntriesGroup As System.Windows.Forms.GroupBox
    Public WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Public WithEvents DeleteButton As System.Windows.Forms.Button
    Public PathComboBox As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Hints = New System.Windows.Forms.ToolTip(Me.components)
        Me.DismissButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.EntryList = New System.Windows.Forms.ListBox()
        Me.EntriesGroup = New System.Windows.Forms.GroupBox()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.EntriesGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'DismissButton
        '
        Me.DismissButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DismissButton.BackColor = System.Drawing.Color.Transparent
        Me.DismissButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.DismissButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.DismissButton.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DismissButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DismissButton.Location = New System.Drawing.Point(359, 328)
        Me.DismissButton.Name = "DismissButton"
        Me.DismissButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DismissButton.Size = New System.Drawing.Size(110, 29)
        Me.DismissButton.TabIndex = 4
        Me.DismissButton.Text = "Exit"
        Me.DismissButton.UseVisualStyleBackColor = False
        '
        'OkButton
        '
        Me.OkButton.AccessibleName = "List Values Ok"
        Me.OkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OkButton.BackColor = System.Drawing.Color.Transparent
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OkButton.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Location = New System.Drawing.Point(12, 328)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(110, 29)
        Me.OkButton.TabIndex = 1
        Me.OkButton.Text = "Ok"
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'EntryList
        '
        Me.EntryList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EntryList.BackColor = System.Drawing.SystemColors.Window
        Me.EntryList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EntryList.Cursor = System.Windows.Forms.Cursors.Default
        Me.EntryList.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EntryList.ItemHeight = 15
        Me.EntryList.Location = New System.Drawing.Point(6, 19)
        Me.EntryList.Name = "EntryList"
        Me.EntryList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EntryList.Size = New System.Drawing.Size(521, 225)
        Me.EntryList.TabIndex = 0
        '
        'EntriesGroup
        '
        Me.EntriesGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EntriesGroup.Controls.Add(Me.EntryList)
        Me.EntriesGroup.Location = New System.Drawing.Point(12, 6)
        Me.EntriesGroup.Name = "EntriesGroup"
        Me.EntriesGroup.Size = New System.Drawing.Size(533, 253)
        Me.EntriesGroup.TabIndex = 0
        Me.EntriesGroup.TabStop = False
        '
        'AddButton
        '
        Me.AddButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.AddButton.BackColor = System.Drawing.Color.Transparent
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.AddButton.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AddButton.Location = New System.Drawing.Point(128, 328)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AddButton.Size = New System.Drawing.Size(110, 29)
        Me.AddButton.TabIndex = 2
        Me.AddButton.Text = "Add"
        Me.AddButton.UseVisualStyleBackColor = False
        '
        'NoteLabel
        '
        Me.NoteLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NoteLabel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteLabel.ForeColor = System.Drawing.Color.DimGray
        Me.NoteLabel.Location = New System.Drawing.Point(15, 276)
        Me.NoteLabel.Name = "NoteLabel"
        Me.NoteLabel.Size = New System.Drawing.Size(374, 49)
        Me.NoteLabel.TabIndex = 8
        Me.NoteLabel.Text = "---------"
        '
        'DeleteButton
        '
        Me.DeleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DeleteButton.BackColor = System.Drawing.Color.Transparent
        Me.DeleteButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.DeleteButton.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeleteButton.Location = New System.Drawing.Point(243, 328)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DeleteButton.Size = New System.Drawing.Size(110, 29)
        Me.DeleteButton.TabIndex = 3
        Me.DeleteButton.Text = "Delete"
        Me.DeleteButton.UseVisualStyleBackColor = False
        '
        'EntryPickerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.DismissButton
        Me.ClientSize = New System.Drawing.Size(562, 378)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.NoteLabel)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.EntriesGroup)
        Me.Controls.Add(Me.DismissButton)
        Me.Controls.Add(Me.OkButton)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(493, 292)
        Me.Name = "EntryPickerForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "User Templates"
        Me.EntriesGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
