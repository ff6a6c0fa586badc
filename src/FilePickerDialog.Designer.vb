<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilePickerDialog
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
		Me.LtoR = New System.Windows.Forms.TableLayoutPanel()
		Me.GetOkButton = New System.Windows.Forms.Button()
		Me.btnCancel = New System.Windows.Forms.Button()
		Me.GetTitleLabel = New System.Windows.Forms.Label()
		Me.GetRememberCheckBox = New System.Windows.Forms.CheckBox()
		Me.GetHintLabel = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.GetPathTextBox = New System.Windows.Forms.TextBox()
		Me.GetBrowseButton = New System.Windows.Forms.Button()
		Me.GetOpenFileDialog = New System.Windows.Forms.OpenFileDialog()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.LtoR.SuspendLayout()
		Me.SuspendLayout()
		'
		'LtoR
		'
		Me.LtoR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.LtoR.ColumnCount = 2
		Me.LtoR.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.LtoR.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.LtoR.Controls.Add(Me.GetOkButton, 0, 0)
		Me.LtoR.Controls.Add(Me.btnCancel, 1, 0)
		Me.LtoR.Location = New System.Drawing.Point(171, 199)
		Me.LtoR.Name = "LtoR"
		Me.LtoR.RowCount = 1
		Me.LtoR.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.LtoR.Size = New System.Drawing.Size(146, 35)
		Me.LtoR.TabIndex = 0
		'
		'GetOkButton
		'
		Me.GetOkButton.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.GetOkButton.Location = New System.Drawing.Point(3, 6)
		Me.GetOkButton.Name = "btnOK"
		Me.GetOkButton.Size = New System.Drawing.Size(67, 23)
		Me.GetOkButton.TabIndex = 3
		Me.GetOkButton.Text = "OK"
		'
		'btnCancel
		'
		Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.Location = New System.Drawing.Point(76, 6)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(67, 23)
		Me.btnCancel.TabIndex = 4
		Me.btnCancel.Text = "Cancel"
		'
		'GetTitleLabel
		'
		Me.GetTitleLabel.AutoSize = True
		Me.GetTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GetTitleLabel.ForeColor = System.Drawing.Color.SteelBlue
		Me.GetTitleLabel.Location = New System.Drawing.Point(12, 9)
		Me.GetTitleLabel.Name = "Label1"
		Me.GetTitleLabel.Size = New System.Drawing.Size(486, 30)
		Me.GetTitleLabel.TabIndex = 1
		Me.GetTitleLabel.Text = "Utility to compute invariants and produce a word count from a text. Presumes the " &
    "file is a text file, typically the expansion of a corpus file."
		'
		'GetRememberCheckBox
		'
		Me.GetRememberCheckBox.AutoSize = True
		Me.GetRememberCheckBox.Location = New System.Drawing.Point(15, 169)
		Me.GetRememberCheckBox.Name = "IgnoreCase"
		Me.GetRememberCheckBox.Size = New System.Drawing.Size(168, 17)
		Me.GetRememberCheckBox.TabIndex = 2
		Me.GetRememberCheckBox.Text = "Ignore Case in Count"
		Me.GetRememberCheckBox.UseVisualStyleBackColor = True
		'
		'GetHintLabel
		'
		Me.GetHintLabel.AutoSize = True
		Me.GetHintLabel.BackColor = System.Drawing.Color.White
		Me.GetHintLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.GetHintLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GetHintLabel.Location = New System.Drawing.Point(12, 71)
		Me.GetHintLabel.Name = "Label2"
		Me.GetHintLabel.Padding = New System.Windows.Forms.Padding(3)
		Me.GetHintLabel.Size = New System.Drawing.Size(171, 47)
		Me.GetHintLabel.TabIndex = 3
		Me.GetHintLabel.Text = "When run, will compute the Cormen, Levenson, Rivest and Stein ""Introduction to Al" &
    "gorithms"" text invariants and produces a word count of the document."
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(9, 49)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(66, 13)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "Description"
		'
		'GetPathTextBox
		'
		Me.GetPathTextBox.Location = New System.Drawing.Point(12, 143)
		Me.GetPathTextBox.Name = "txtFile"
		Me.GetPathTextBox.Size = New System.Drawing.Size(416, 20)
		Me.GetPathTextBox.TabIndex = 0
		'
		'GetBrowseButton
		'
		Me.GetBrowseButton.Location = New System.Drawing.Point(434, 137)
		Me.GetBrowseButton.Name = "BtnOpenFile"
		Me.GetBrowseButton.Size = New System.Drawing.Size(30, 30)
		Me.GetBrowseButton.TabIndex = 1
		Me.GetBrowseButton.UseVisualStyleBackColor = True
		'
		'GetOpenFileDialog
		'
		Me.GetOpenFileDialog.FileName = "OpenFileDialog1"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(12, 127)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(90, 13)
		Me.Label4.TabIndex = 5
		Me.Label4.Text = "Text file (*_txt.xml)"
		'
		'FilePickerDialog
		'
		Me.AcceptButton = Me.GetOkButton
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.btnCancel
		Me.ClientSize = New System.Drawing.Size(522, 246)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.GetBrowseButton)
		Me.Controls.Add(Me.GetPathTextBox)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.GetHintLabel)
		Me.Controls.Add(Me.GetRememberCheckBox)
		Me.Controls.Add(Me.GetTitleLabel)
		Me.Controls.Add(Me.LtoR)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "CountInVariant"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Compute text invariants"
		Me.LtoR.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents LtoR As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents GetOkButton As System.Windows.Forms.Button
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents GetTitleLabel As System.Windows.Forms.Label
	Friend WithEvents GetRememberCheckBox As System.Windows.Forms.CheckBox
	Friend WithEvents GetHintLabel As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents GetPathTextBox As System.Windows.Forms.TextBox
	Friend WithEvents GetBrowseButton As System.Windows.Forms.Button
	Friend WithEvents GetOpenFileDialog As System.Windows.Forms.OpenFileDialog
	Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
