<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AboutForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Public _toolTip As System.Windows.Forms.ToolTip
    Public WithEvents TitleLabel As Label
    Friend WithEvents CloseButton As Button
    Friend WithEvents VersionTextBox As TextBox
    Friend WithEvents LogoPictureBox As PictureBox
    Friend WithEvents IconPictureBox As PictureBox
    Friend WithEvents StatusLabel As Label
    Friend WithEvents WebsiteLink As LinkLabel
    Friend WithEvents WarningLabel As Label
    Friend WithEvents OkButton As Button
    Friend WithEvents ActivateLabel As Label
    Friend WithEvents HelpButton As Button
    Friend WithEvents PurchaseButton As Button
    Friend WithEvents MainLayout As TableLayoutPanel
    Friend WithEvents ButtonPanel As FlowLayoutPanel
    Friend WithEvents TopRule As Panel
    Friend WithEvents BottomRule As Panel

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New PlaceholderResources(GetType(AboutForm))
        Me._toolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.VersionTextBox = New System.Windows.Forms.TextBox()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.WebsiteLink = New System.Windows.Forms.LinkLabel()
        Me.WarningLabel = New System.Windows.Forms.Label()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.ActivateLabel = New System.Windows.Forms.Label()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.PurchaseButton = New System.Windows.Forms.Button()
        Me.IconPictureBox = New System.Windows.Forms.PictureBox()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.MainLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.TopRule = New System.Windows.Forms.Panel()
        Me.ButtonPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.BottomRule = New System.Windows.Forms.Panel()
        CType(Me.IconPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainLayout.SuspendLayout()
        Me.ButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TitleLabel.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TitleLabel.Location = New System.Drawing.Point(146, 119)
        Me.TitleLabel.Margin = New System.Windows.Forms.Padding(6)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleLabel.Size = New System.Drawing.Size(270, 18)
        Me.TitleLabel.TabIndex = 5
        Me.TitleLabel.Text = "TagCrawler Programmstart"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.Location = New System.Drawing.Point(286, 6)
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(6)
        Me.CloseButton.Name = "CancelButton1"
        Me.CloseButton.Size = New System.Drawing.Size(128, 33)
        Me.CloseButton.TabIndex = 2
        Me.CloseButton.Text = "&Neu starten"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'VersionTextBox
        '
        Me.VersionTextBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.VersionTextBox.BackColor = System.Drawing.Color.White
        Me.VersionTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VersionTextBox.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersionTextBox.ForeColor = System.Drawing.Color.Gray
        Me.VersionTextBox.Location = New System.Drawing.Point(148, 92)
        Me.VersionTextBox.Margin = New System.Windows.Forms.Padding(8, 6, 6, 6)
        Me.VersionTextBox.Name = "TextBoxNickname"
        Me.VersionTextBox.ReadOnly = True
        Me.VersionTextBox.Size = New System.Drawing.Size(208, 15)
        Me.VersionTextBox.TabIndex = 15
        Me.VersionTextBox.Text = "TagCrawler"
        '
        'StatusLabel
        '
        Me.StatusLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.BackColor = System.Drawing.Color.SteelBlue
        Me.StatusLabel.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Location = New System.Drawing.Point(146, 176)
        Me.StatusLabel.Margin = New System.Windows.Forms.Padding(6)
        Me.StatusLabel.Name = "Label3"
        Me.StatusLabel.Padding = New System.Windows.Forms.Padding(10)
        Me.StatusLabel.Size = New System.Drawing.Size(98, 36)
        Me.StatusLabel.TabIndex = 4
        Me.StatusLabel.Text = "Bearbeiten"
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'WebsiteLink
        '
        Me.WebsiteLink.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.WebsiteLink.AutoSize = True
        Me.WebsiteLink.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebsiteLink.ForeColor = System.Drawing.Color.SteelBlue
        Me.WebsiteLink.LinkColor = System.Drawing.Color.SteelBlue
        Me.WebsiteLink.Location = New System.Drawing.Point(146, 149)
        Me.WebsiteLink.Margin = New System.Windows.Forms.Padding(6)
        Me.WebsiteLink.Name = "LinkLabel1"
        Me.WebsiteLink.Size = New System.Drawing.Size(114, 15)
        Me.WebsiteLink.TabIndex = 3
        Me.WebsiteLink.TabStop = True
        Me.WebsiteLink.Text = "www.TextCrawler.example"
        '
        'WarningLabel
        '
        Me.WarningLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.WarningLabel.AutoSize = True
        Me.WarningLabel.BackColor = System.Drawing.Color.Tomato
        Me.WarningLabel.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WarningLabel.ForeColor = System.Drawing.Color.White
        Me.WarningLabel.Location = New System.Drawing.Point(146, 272)
        Me.WarningLabel.Margin = New System.Windows.Forms.Padding(6)
        Me.WarningLabel.Name = "Label2"
        Me.WarningLabel.Padding = New System.Windows.Forms.Padding(10)
        Me.WarningLabel.Size = New System.Drawing.Size(98, 36)
        Me.WarningLabel.TabIndex = 23
        Me.WarningLabel.Text = "ToDo"
        Me.WarningLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.WarningLabel.Visible = False
        '
        'OkButton
        '
        Me.OkButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OkButton.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.Location = New System.Drawing.Point(146, 6)
        Me.OkButton.Margin = New System.Windows.Forms.Padding(6)
        Me.OkButton.Name = "Button2"
        Me.OkButton.Size = New System.Drawing.Size(128, 33)
        Me.OkButton.TabIndex = 1
        Me.OkButton.Text = "Zustand zurücksetzen"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'ActivateLabel
        '
        Me.ActivateLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ActivateLabel.AutoSize = True
        Me.ActivateLabel.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.ActivateLabel.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActivateLabel.ForeColor = System.Drawing.Color.White
        Me.ActivateLabel.Location = New System.Drawing.Point(146, 224)
        Me.ActivateLabel.Margin = New System.Windows.Forms.Padding(6)
        Me.ActivateLabel.Name = "Label6"
        Me.ActivateLabel.Padding = New System.Windows.Forms.Padding(10)
        Me.ActivateLabel.Size = New System.Drawing.Size(85, 36)
        Me.ActivateLabel.TabIndex = 5
        Me.ActivateLabel.Text = "Ansehen"
        Me.ActivateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActivateLabel.Visible = False
        '
        'HelpButton
        '
        Me.HelpButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.HelpButton.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.Location = New System.Drawing.Point(6, 6)
        Me.HelpButton.Margin = New System.Windows.Forms.Padding(6)
        Me.HelpButton.Name = "Button1"
        Me.HelpButton.Size = New System.Drawing.Size(128, 33)
        Me.HelpButton.TabIndex = 0
        Me.HelpButton.Text = "Online-Hilfe"
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'PurchaseButton
        '
        Me.PurchaseButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PurchaseButton.Font = New System.Drawing.Font("Calibri", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PurchaseButton.Image = CType(resources.GetObject("Label4.Image"), System.Drawing.Image)
        Me.PurchaseButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PurchaseButton.Location = New System.Drawing.Point(146, 320)
        Me.PurchaseButton.Margin = New System.Windows.Forms.Padding(6)
        Me.PurchaseButton.Name = "Label4"
        Me.PurchaseButton.Size = New System.Drawing.Size(203, 60)
        Me.PurchaseButton.TabIndex = 24
        Me.PurchaseButton.Text = "Bitte registrieren Sie sich um alle Funktionen nutzen zu können."
        Me.PurchaseButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PurchaseButton.UseVisualStyleBackColor = True
        Me.PurchaseButton.Visible = False
        '
        'IconPictureBox
        '
        Me.IconPictureBox.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.IconPictureBox.Location = New System.Drawing.Point(6, 16)
        Me.IconPictureBox.Margin = New System.Windows.Forms.Padding(6)
        Me.IconPictureBox.Name = "Button4"
        Me.MainLayout.SetRowSpan(Me.IconPictureBox, 4)
        Me.IconPictureBox.Size = New System.Drawing.Size(128, 128)
        Me.IconPictureBox.TabIndex = 19
        Me.IconPictureBox.TabStop = False
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LogoPictureBox.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.LogoPictureBox.Location = New System.Drawing.Point(140, 16)
        Me.LogoPictureBox.Margin = New System.Windows.Forms.Padding(0, 6, 6, 6)
        Me.LogoPictureBox.Name = "Button3"
        Me.LogoPictureBox.Size = New System.Drawing.Size(350, 64)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LogoPictureBox.TabIndex = 18
        Me.LogoPictureBox.TabStop = False
        '
        'MainLayout
        '
        Me.MainLayout.AutoSize = True
        Me.MainLayout.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MainLayout.ColumnCount = 2
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MainLayout.Controls.Add(Me.TopRule, 0, 0)
        Me.MainLayout.Controls.Add(Me.PurchaseButton, 1, 8)
        Me.MainLayout.Controls.Add(Me.WarningLabel, 1, 7)
        Me.MainLayout.Controls.Add(Me.ActivateLabel, 1, 6)
        Me.MainLayout.Controls.Add(Me.StatusLabel, 1, 5)
        Me.MainLayout.Controls.Add(Me.WebsiteLink, 1, 4)
        Me.MainLayout.Controls.Add(Me.TitleLabel, 1, 3)
        Me.MainLayout.Controls.Add(Me.VersionTextBox, 1, 2)
        Me.MainLayout.Controls.Add(Me.LogoPictureBox, 1, 1)
        Me.MainLayout.Controls.Add(Me.IconPictureBox, 0, 1)
        Me.MainLayout.Controls.Add(Me.ButtonPanel, 0, 10)
        Me.MainLayout.Controls.Add(Me.BottomRule, 0, 9)
        Me.MainLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainLayout.Location = New System.Drawing.Point(0, 0)
        Me.MainLayout.Name = "TableLayoutPanel1"
        Me.MainLayout.RowCount = 11
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.MainLayout.Size = New System.Drawing.Size(503, 424)
        Me.MainLayout.TabIndex = 26
        '
        'TopRule
        '
        Me.TopRule.BackColor = System.Drawing.Color.SteelBlue
        Me.MainLayout.SetColumnSpan(Me.TopRule, 2)
        Me.TopRule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TopRule.Location = New System.Drawing.Point(3, 3)
        Me.TopRule.Name = "Panel1"
        Me.TopRule.Size = New System.Drawing.Size(508, 4)
        Me.TopRule.TabIndex = 80
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonPanel.AutoSize = True
        Me.MainLayout.SetColumnSpan(Me.ButtonPanel, 2)
        Me.ButtonPanel.Controls.Add(Me.HelpButton)
        Me.ButtonPanel.Controls.Add(Me.OkButton)
        Me.ButtonPanel.Controls.Add(Me.CloseButton)
        Me.ButtonPanel.Location = New System.Drawing.Point(47, 399)
        Me.ButtonPanel.Name = "FlowLayoutPanel1"
        Me.ButtonPanel.Size = New System.Drawing.Size(420, 45)
        Me.ButtonPanel.TabIndex = 25
        '
        'BottomRule
        '
        Me.BottomRule.BackColor = System.Drawing.Color.SteelBlue
        Me.MainLayout.SetColumnSpan(Me.BottomRule, 2)
        Me.BottomRule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BottomRule.Location = New System.Drawing.Point(3, 389)
        Me.BottomRule.Name = "PictureBox2"
        Me.BottomRule.Size = New System.Drawing.Size(508, 4)
        Me.BottomRule.TabIndex = 79
        '
        'AboutForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(503, 424)
        Me.Controls.Add(Me.MainLayout)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(156, 129)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ucInfo"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Info TextCrawler"
        CType(Me.IconPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainLayout.ResumeLayout(False)
        Me.MainLayout.PerformLayout()
        Me.ButtonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
