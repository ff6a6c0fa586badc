<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActivationForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New PlaceholderResources(GetType(ActivationForm))
        Me.OkButton = New System.Windows.Forms.Button()
        Me.SubmitButton = New System.Windows.Forms.Button()
        Me.CodeTextBox = New System.Windows.Forms.TextBox()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.SupportButton = New System.Windows.Forms.Button()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.DetailsHeaderLabel = New System.Windows.Forms.Label()
        Me.KeyGroupBox = New System.Windows.Forms.GroupBox()
        Me.StatusIconPictureBox = New System.Windows.Forms.PictureBox()
        Me.ActionGroupBox = New System.Windows.Forms.GroupBox()
        Me.ErrorLabel = New System.Windows.Forms.Label()
        Me.ErrorGroupBox = New System.Windows.Forms.GroupBox()
        Me.ErrorIconPictureBox = New System.Windows.Forms.PictureBox()
        Me.ErrorTitleLabel = New System.Windows.Forms.Label()
        Me.ErrorTextBox = New System.Windows.Forms.TextBox()
        Me.ErrorDetailLabel = New System.Windows.Forms.Label()
        Me.ContentPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.TrialGroupBox = New System.Windows.Forms.GroupBox()
        Me.TrialCloseButton = New System.Windows.Forms.Button()
        Me.TrialLabel = New System.Windows.Forms.Label()
        Me.ResetButton = New System.Windows.Forms.Button()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KeyGroupBox.SuspendLayout()
        CType(Me.StatusIconPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionGroupBox.SuspendLayout()
        Me.ErrorGroupBox.SuspendLayout()
        CType(Me.ErrorIconPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContentPanel.SuspendLayout()
        Me.TrialGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'OkButton
        '
        Me.OkButton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.OkButton.Location = New System.Drawing.Point(225, 525)
        Me.OkButton.Name = "cmdOK"
        Me.OkButton.Size = New System.Drawing.Size(129, 34)
        Me.OkButton.TabIndex = 4
        Me.OkButton.Text = "Close this Form"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'SubmitButton
        '
        Me.SubmitButton.AccessibleName = "cmdOK2"
        Me.SubmitButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubmitButton.Location = New System.Drawing.Point(429, 72)
        Me.SubmitButton.Name = "cmdOKmy"
        Me.SubmitButton.Size = New System.Drawing.Size(139, 28)
        Me.SubmitButton.TabIndex = 1
        Me.SubmitButton.Text = "OK"
        Me.SubmitButton.UseVisualStyleBackColor = True
        '
        'CodeTextBox
        '
        Me.CodeTextBox.AccessibleName = "txtLicKey"
        Me.CodeTextBox.BackColor = System.Drawing.Color.LightYellow
        Me.CodeTextBox.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodeTextBox.Location = New System.Drawing.Point(42, 72)
        Me.CodeTextBox.Name = "txtKeyMy"
        Me.CodeTextBox.Size = New System.Drawing.Size(381, 26)
        Me.CodeTextBox.TabIndex = 0
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.AccessibleName = "pictureBox1"
        Me.LogoPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LogoPictureBox.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.LogoPictureBox.Location = New System.Drawing.Point(6, 62)
        Me.LogoPictureBox.Name = "Button1"
        Me.LogoPictureBox.Size = New System.Drawing.Size(175, 60)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LogoPictureBox.TabIndex = 34
        Me.LogoPictureBox.TabStop = False
        '
        'SupportButton
        '
        Me.SupportButton.AccessibleName = "lblLicInfo3"
        Me.SupportButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SupportButton.Image = CType(resources.GetObject("lblCustomer.Image"), System.Drawing.Image)
        Me.SupportButton.Location = New System.Drawing.Point(196, 77)
        Me.SupportButton.Name = "lblCustomer"
        Me.SupportButton.Size = New System.Drawing.Size(253, 45)
        Me.SupportButton.TabIndex = 0
        Me.SupportButton.Text = "Event Logging"
        Me.SupportButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SupportButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SupportButton.UseVisualStyleBackColor = True
        '
        'HeaderLabel
        '
        Me.HeaderLabel.AutoSize = True
        Me.HeaderLabel.BackColor = System.Drawing.Color.SteelBlue
        Me.HeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel.ForeColor = System.Drawing.Color.White
        Me.HeaderLabel.Location = New System.Drawing.Point(6, 16)
        Me.HeaderLabel.Name = "lblLicense"
        Me.HeaderLabel.Padding = New System.Windows.Forms.Padding(5)
        Me.HeaderLabel.Size = New System.Drawing.Size(434, 30)
        Me.HeaderLabel.TabIndex = 0
        Me.HeaderLabel.Text = "Request a free trial license for 14 days (all functions allowed):"
        '
        'HintLabel
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Location = New System.Drawing.Point(39, 56)
        Me.HintLabel.Name = "lblLicenseMy"
        Me.HintLabel.Size = New System.Drawing.Size(309, 13)
        Me.HintLabel.TabIndex = 5
        Me.HintLabel.Text = "Please enter your serial license key or request a trial license for fully feature" & _
    "d demo"
        '
        'DetailsHeaderLabel
        '
        Me.DetailsHeaderLabel.AutoSize = True
        Me.DetailsHeaderLabel.BackColor = System.Drawing.Color.SteelBlue
        Me.DetailsHeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailsHeaderLabel.ForeColor = System.Drawing.Color.White
        Me.DetailsHeaderLabel.Location = New System.Drawing.Point(6, 16)
        Me.DetailsHeaderLabel.Name = "Button2"
        Me.DetailsHeaderLabel.Padding = New System.Windows.Forms.Padding(5)
        Me.DetailsHeaderLabel.Size = New System.Drawing.Size(366, 30)
        Me.DetailsHeaderLabel.TabIndex = 6
        Me.DetailsHeaderLabel.Text = "Valid license key"
        '
        'KeyGroupBox
        '
        Me.KeyGroupBox.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.KeyGroupBox.Controls.Add(Me.StatusIconPictureBox)
        Me.KeyGroupBox.Controls.Add(Me.HeaderLabel)
        Me.KeyGroupBox.Controls.Add(Me.CodeTextBox)
        Me.KeyGroupBox.Controls.Add(Me.HintLabel)
        Me.KeyGroupBox.Controls.Add(Me.SubmitButton)
        Me.KeyGroupBox.Location = New System.Drawing.Point(3, 100)
        Me.KeyGroupBox.Name = StringResolver.ResolveString(918943729)
        Me.KeyGroupBox.Size = New System.Drawing.Size(574, 115)
        Me.KeyGroupBox.TabIndex = 1
        Me.KeyGroupBox.TabStop = False
        '
        'StatusIconPictureBox
        '
        Me.StatusIconPictureBox.Image = CType(resources.GetObject("cmdValidate.Image"), System.Drawing.Image)
        Me.StatusIconPictureBox.Location = New System.Drawing.Point(6, 66)
        Me.StatusIconPictureBox.Name = "cmdValidate"
        Me.StatusIconPictureBox.Size = New System.Drawing.Size(32, 32)
        Me.StatusIconPictureBox.TabIndex = 35
        Me.StatusIconPictureBox.TabStop = False
        '
        'ActionGroupBox
        '
        Me.ActionGroupBox.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ActionGroupBox.Controls.Add(Me.DetailsHeaderLabel)
        Me.ActionGroupBox.Controls.Add(Me.LogoPictureBox)
        Me.ActionGroupBox.Controls.Add(Me.SupportButton)
        Me.ActionGroupBox.Location = New System.Drawing.Point(3, 342)
        Me.ActionGroupBox.Name = "Grp_LicExists"
        Me.ActionGroupBox.Size = New System.Drawing.Size(574, 142)
        Me.ActionGroupBox.TabIndex = 3
        Me.ActionGroupBox.TabStop = False
        '
        'ErrorLabel
        '
        Me.ErrorLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorLabel.ForeColor = System.Drawing.Color.DarkRed
        Me.ErrorLabel.Location = New System.Drawing.Point(9, 47)
        Me.ErrorLabel.Name = "lbl_Activated"
        Me.ErrorLabel.Size = New System.Drawing.Size(414, 41)
        Me.ErrorLabel.TabIndex = 37
        Me.ErrorLabel.Text = "ok"
        Me.ErrorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErrorGroupBox
        '
        Me.ErrorGroupBox.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ErrorGroupBox.Controls.Add(Me.ErrorIconPictureBox)
        Me.ErrorGroupBox.Controls.Add(Me.ErrorTitleLabel)
        Me.ErrorGroupBox.Controls.Add(Me.ErrorTextBox)
        Me.ErrorGroupBox.Controls.Add(Me.ErrorDetailLabel)
        Me.ErrorGroupBox.Location = New System.Drawing.Point(3, 221)
        Me.ErrorGroupBox.Name = "Grp_Credits"
        Me.ErrorGroupBox.Size = New System.Drawing.Size(574, 115)
        Me.ErrorGroupBox.TabIndex = 2
        Me.ErrorGroupBox.TabStop = False
        Me.ErrorGroupBox.Visible = False
        '
        'ErrorIconPictureBox
        '
        Me.ErrorIconPictureBox.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.ErrorIconPictureBox.Location = New System.Drawing.Point(6, 66)
        Me.ErrorIconPictureBox.Name = "PictureBox2"
        Me.ErrorIconPictureBox.Size = New System.Drawing.Size(32, 32)
        Me.ErrorIconPictureBox.TabIndex = 35
        Me.ErrorIconPictureBox.TabStop = False
        '
        'ErrorTitleLabel
        '
        Me.ErrorTitleLabel.AutoSize = True
        Me.ErrorTitleLabel.BackColor = System.Drawing.Color.SteelBlue
        Me.ErrorTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorTitleLabel.ForeColor = System.Drawing.Color.White
        Me.ErrorTitleLabel.Location = New System.Drawing.Point(6, 16)
        Me.ErrorTitleLabel.Name = "Grp_Invalid"
        Me.ErrorTitleLabel.Padding = New System.Windows.Forms.Padding(5)
        Me.ErrorTitleLabel.Size = New System.Drawing.Size(185, 30)
        Me.ErrorTitleLabel.TabIndex = 0
        Me.ErrorTitleLabel.Text = "Invalid serial key"
        '
        'ErrorTextBox
        '
        Me.ErrorTextBox.BackColor = System.Drawing.Color.LightYellow
        Me.ErrorTextBox.Enabled = False
        Me.ErrorTextBox.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorTextBox.Location = New System.Drawing.Point(42, 72)
        Me.ErrorTextBox.Name = "LicDataMy"
        Me.ErrorTextBox.Size = New System.Drawing.Size(392, 26)
        Me.ErrorTextBox.TabIndex = 0
        '
        'ErrorDetailLabel
        '
        Me.ErrorDetailLabel.AutoSize = True
        Me.ErrorDetailLabel.Location = New System.Drawing.Point(39, 56)
        Me.ErrorDetailLabel.Name = "Label50"
        Me.ErrorDetailLabel.Size = New System.Drawing.Size(145, 13)
        Me.ErrorDetailLabel.TabIndex = 5
        Me.ErrorDetailLabel.Text = "Your activated serial license key:"
        '
        'ContentPanel
        '
        Me.ContentPanel.AutoSize = True
        Me.ContentPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ContentPanel.BackColor = System.Drawing.Color.White
        Me.ContentPanel.Controls.Add(Me.TrialGroupBox)
        Me.ContentPanel.Controls.Add(Me.KeyGroupBox)
        Me.ContentPanel.Controls.Add(Me.ErrorGroupBox)
        Me.ContentPanel.Controls.Add(Me.ActionGroupBox)
        Me.ContentPanel.Controls.Add(Me.ResetButton)
        Me.ContentPanel.Controls.Add(Me.OkButton)
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.ContentPanel.Location = New System.Drawing.Point(0, 0)
        Me.ContentPanel.Name = "pnl_Content"
        Me.ContentPanel.Size = New System.Drawing.Size(590, 564)
        Me.ContentPanel.TabIndex = 39
        '
        'TrialGroupBox
        '
        Me.TrialGroupBox.Controls.Add(Me.TrialCloseButton)
        Me.TrialGroupBox.Controls.Add(Me.TrialLabel)
        Me.TrialGroupBox.Controls.Add(Me.ErrorLabel)
        Me.TrialGroupBox.Location = New System.Drawing.Point(3, 3)
        Me.TrialGroupBox.Name = "GroupBox1"
        Me.TrialGroupBox.Size = New System.Drawing.Size(574, 91)
        Me.TrialGroupBox.TabIndex = 0
        Me.TrialGroupBox.TabStop = False
        Me.TrialGroupBox.Visible = False
        '
        'TrialCloseButton
        '
        Me.TrialCloseButton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TrialCloseButton.Location = New System.Drawing.Point(429, 47)
        Me.TrialCloseButton.Name = "Button3"
        Me.TrialCloseButton.Size = New System.Drawing.Size(139, 28)
        Me.TrialCloseButton.TabIndex = 0
        Me.TrialCloseButton.Text = "Activate with internet"
        Me.TrialCloseButton.UseVisualStyleBackColor = True
        '
        'TrialLabel
        '
        Me.TrialLabel.AutoSize = True
        Me.TrialLabel.BackColor = System.Drawing.Color.SteelBlue
        Me.TrialLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrialLabel.ForeColor = System.Drawing.Color.White
        Me.TrialLabel.Location = New System.Drawing.Point(6, 16)
        Me.TrialLabel.Name = "Label4"
        Me.TrialLabel.Padding = New System.Windows.Forms.Padding(5)
        Me.TrialLabel.Size = New System.Drawing.Size(203, 30)
        Me.TrialLabel.TabIndex = 38
        Me.TrialLabel.Text = "Activate your serial key"
        '
        'ResetButton
        '
        Me.ResetButton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ResetButton.Location = New System.Drawing.Point(227, 490)
        Me.ResetButton.Name = "Label1"
        Me.ResetButton.Size = New System.Drawing.Size(126, 29)
        Me.ResetButton.TabIndex = 5
        Me.ResetButton.Text = "Copy to cliboard"
        Me.ResetButton.UseVisualStyleBackColor = True
        Me.ResetButton.Visible = False
        '
        'ActivationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(590, 564)
        Me.Controls.Add(Me.ContentPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ActivationForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form1"
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KeyGroupBox.ResumeLayout(False)
        Me.KeyGroupBox.PerformLayout()
        CType(Me.StatusIconPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionGroupBox.ResumeLayout(False)
        Me.ActionGroupBox.PerformLayout()
        Me.ErrorGroupBox.ResumeLayout(False)
        Me.ErrorGroupBox.PerformLayout()
        CType(Me.ErrorIconPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContentPanel.ResumeLayout(False)
        Me.TrialGroupBox.ResumeLayout(False)
        Me.TrialGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents SubmitButton As System.Windows.Forms.Button
    Friend WithEvents CodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents SupportButton As System.Windows.Forms.Button
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents DetailsHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents KeyGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ActionGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents StatusIconPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorLabel As System.Windows.Forms.Label
    Friend WithEvents ErrorGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ErrorIconPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorTitleLabel As System.Windows.Forms.Label
    Friend WithEvents ErrorTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ErrorDetailLabel As System.Windows.Forms.Label
    Friend WithEvents ContentPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TrialGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents TrialCloseButton As System.Windows.Forms.Button
    Friend WithEvents TrialLabel As System.Windows.Forms.Label
    Friend WithEvents ResetButton As System.Windows.Forms.Button

End Class
