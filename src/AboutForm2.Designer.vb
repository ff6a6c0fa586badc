<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutForm2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New PlaceholderResources(GetType(AboutForm2))
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.LogoPicture = New System.Windows.Forms.PictureBox()
        Me.InfoPanel = New System.Windows.Forms.Panel()
        Me.FooterLogoPicture = New System.Windows.Forms.PictureBox()
        Me.SupportButton = New System.Windows.Forms.Button()
        Me.BannerPicture = New System.Windows.Forms.PictureBox()
        Me.TextPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.SecondLabel = New System.Windows.Forms.Label()
        Me.ThirdLabel = New System.Windows.Forms.Label()
        Me.FourthLabel = New System.Windows.Forms.Label()
        Me.EleventhLabel = New System.Windows.Forms.Label()
        Me.TenthLabel = New System.Windows.Forms.Label()
        Me.FifthLabel = New System.Windows.Forms.Label()
        Me.SixthLabel = New System.Windows.Forms.Label()
        Me.SeventhLabel = New System.Windows.Forms.Label()
        Me.EighthLabel = New System.Windows.Forms.Label()
        Me.FirstInfoLabel = New System.Windows.Forms.Label()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.InfoPanel.SuspendLayout()
        CType(Me.FooterLogoPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BannerPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TextPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(338, 332)
        Me.CloseButton.Name = "ButtonOK"
        Me.CloseButton.Size = New System.Drawing.Size(136, 43)
        Me.CloseButton.TabIndex = 0
        Me.CloseButton.Text = "OK"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'LogoPicture
        '
        Me.LogoPicture.Image = CType(resources.GetObject("PictureBoxZalrevia.Image"), System.Drawing.Image)
        Me.LogoPicture.Location = New System.Drawing.Point(6, 18)
        Me.LogoPicture.Name = "PictureBoxZalrevia"
        Me.LogoPicture.Size = New System.Drawing.Size(205, 188)
        Me.LogoPicture.TabIndex = 0
        Me.LogoPicture.TabStop = False
        '
        'InfoPanel
        '
        Me.InfoPanel.BackColor = System.Drawing.Color.White
        Me.InfoPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InfoPanel.Controls.Add(Me.FooterLogoPicture)
        Me.InfoPanel.Controls.Add(Me.SupportButton)
        Me.InfoPanel.Controls.Add(Me.BannerPicture)
        Me.InfoPanel.Controls.Add(Me.TextPanel)
        Me.InfoPanel.Controls.Add(Me.LogoPicture)
        Me.InfoPanel.Location = New System.Drawing.Point(12, 12)
        Me.InfoPanel.Name = "Panel1"
        Me.InfoPanel.Size = New System.Drawing.Size(778, 314)
        Me.InfoPanel.TabIndex = 3
        '
        'FooterLogoPicture
        '
        Me.FooterLogoPicture.AccessibleName = "QLM Logo"
        Me.FooterLogoPicture.Cursor = System.Windows.Forms.Cursors.Default
        Me.FooterLogoPicture.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.FooterLogoPicture.Location = New System.Drawing.Point(17, 232)
        Me.FooterLogoPicture.Name = "PictureBox2"
        Me.FooterLogoPicture.Size = New System.Drawing.Size(175, 60)
        Me.FooterLogoPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.FooterLogoPicture.TabIndex = 36
        Me.FooterLogoPicture.TabStop = False
        '
        'SupportButton
        '
        Me.SupportButton.AccessibleName = "Launch QLM web Site"
        Me.SupportButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SupportButton.Image = CType(resources.GetObject("LinkLabel1.Image"), System.Drawing.Image)
        Me.SupportButton.Location = New System.Drawing.Point(514, 232)
        Me.SupportButton.Name = "LinkLabel1"
        Me.SupportButton.Size = New System.Drawing.Size(214, 45)
        Me.SupportButton.TabIndex = 35
        Me.SupportButton.Text = "www.qlmanager.com"
        Me.SupportButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SupportButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SupportButton.UseVisualStyleBackColor = True
        '
        'BannerPicture
        '
        Me.BannerPicture.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.BannerPicture.Location = New System.Drawing.Point(501, 18)
        Me.BannerPicture.Name = "PictureBox1"
        Me.BannerPicture.Size = New System.Drawing.Size(261, 189)
        Me.BannerPicture.TabIndex = 3
        Me.BannerPicture.TabStop = False
        '
        'TextPanel
        '
        Me.TextPanel.Controls.Add(Me.TitleLabel)
        Me.TextPanel.Controls.Add(Me.FirstInfoLabel)
        Me.TextPanel.Controls.Add(Me.SecondLabel)
        Me.TextPanel.Controls.Add(Me.ThirdLabel)
        Me.TextPanel.Controls.Add(Me.FourthLabel)
        Me.TextPanel.Controls.Add(Me.FifthLabel)
        Me.TextPanel.Controls.Add(Me.SixthLabel)
        Me.TextPanel.Controls.Add(Me.SeventhLabel)
        Me.TextPanel.Controls.Add(Me.EighthLabel)
        Me.TextPanel.Controls.Add(Me.TenthLabel)
        Me.TextPanel.Controls.Add(Me.EleventhLabel)
        Me.TextPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.TextPanel.Location = New System.Drawing.Point(214, 18)
        Me.TextPanel.Name = "FlowLayoutPanel1"
        Me.TextPanel.Size = New System.Drawing.Size(281, 274)
        Me.TextPanel.TabIndex = 2
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.BackColor = System.Drawing.Color.SteelBlue
        Me.TitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.White
        Me.TitleLabel.Location = New System.Drawing.Point(3, 0)
        Me.TitleLabel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 5)
        Me.TitleLabel.Name = "Label2"
        Me.TitleLabel.Padding = New System.Windows.Forms.Padding(3)
        Me.TitleLabel.Size = New System.Drawing.Size(251, 26)
        Me.TitleLabel.TabIndex = 1
        Me.TitleLabel.Text = "Licensed to: "
        '
        'SecondLabel
        '
        Me.SecondLabel.AutoSize = True
        Me.SecondLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondLabel.Location = New System.Drawing.Point(3, 51)
        Me.SecondLabel.Name = "LinkLabel2"
        Me.SecondLabel.Size = New System.Drawing.Size(135, 20)
        Me.SecondLabel.TabIndex = 2
        Me.SecondLabel.Text = "Extension Name"
        '
        'ThirdLabel
        '
        Me.ThirdLabel.AutoSize = True
        Me.ThirdLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdLabel.Location = New System.Drawing.Point(3, 71)
        Me.ThirdLabel.Name = "Label16"
        Me.ThirdLabel.Size = New System.Drawing.Size(241, 20)
        Me.ThirdLabel.TabIndex = 3
        Me.ThirdLabel.Text = "Version 3.1.0.3"
        '
        'FourthLabel
        '
        Me.FourthLabel.AutoSize = True
        Me.FourthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthLabel.Location = New System.Drawing.Point(3, 91)
        Me.FourthLabel.Name = "Label13"
        Me.FourthLabel.Size = New System.Drawing.Size(167, 20)
        Me.FourthLabel.TabIndex = 12
        Me.FourthLabel.Text = "For MAXQDA 2018"
        '
        'EleventhLabel
        '
        Me.EleventhLabel.AutoSize = True
        Me.EleventhLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EleventhLabel.Location = New System.Drawing.Point(3, 211)
        Me.EleventhLabel.Name = "Label12"
        Me.EleventhLabel.Size = New System.Drawing.Size(172, 20)
        Me.EleventhLabel.TabIndex = 5
        Me.EleventhLabel.Text = "(C) 2019 - ZalroTo"
        '
        'TenthLabel
        '
        Me.TenthLabel.AutoSize = True
        Me.TenthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TenthLabel.Location = New System.Drawing.Point(3, 191)
        Me.TenthLabel.Name = "Label11"
        Me.TenthLabel.Size = New System.Drawing.Size(134, 20)
        Me.TenthLabel.TabIndex = 4
        Me.TenthLabel.Text = "All Rights Reserved"
        '
        'FifthLabel
        '
        Me.FifthLabel.AutoSize = True
        Me.FifthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FifthLabel.Location = New System.Drawing.Point(3, 111)
        Me.FifthLabel.Name = "Label10"
        Me.FifthLabel.Size = New System.Drawing.Size(272, 20)
        Me.FifthLabel.TabIndex = 6
        Me.FifthLabel.Text = "Replacement of Standard Reports"
        '
        'SixthLabel
        '
        Me.SixthLabel.AutoSize = True
        Me.SixthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SixthLabel.Location = New System.Drawing.Point(3, 131)
        Me.SixthLabel.Name = "Label9"
        Me.SixthLabel.Size = New System.Drawing.Size(163, 20)
        Me.SixthLabel.TabIndex = 8
        Me.SixthLabel.Text = "Transcript Formating"
        '
        'SeventhLabel
        '
        Me.SeventhLabel.AutoSize = True
        Me.SeventhLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeventhLabel.Location = New System.Drawing.Point(3, 151)
        Me.SeventhLabel.Name = "Label8"
        Me.SeventhLabel.Size = New System.Drawing.Size(143, 20)
        Me.SeventhLabel.TabIndex = 9
        Me.SeventhLabel.Text = "Transcript Import"
        '
        'EighthLabel
        '
        Me.EighthLabel.AutoSize = True
        Me.EighthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EighthLabel.Location = New System.Drawing.Point(3, 171)
        Me.EighthLabel.Name = "Label7"
        Me.EighthLabel.Size = New System.Drawing.Size(156, 20)
        Me.EighthLabel.TabIndex = 11
        Me.EighthLabel.Text = "Transcript Extraction"
        '
        'FirstInfoLabel
        '
        Me.FirstInfoLabel.AutoSize = True
        Me.FirstInfoLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstInfoLabel.Location = New System.Drawing.Point(3, 31)
        Me.FirstInfoLabel.Name = "Label6"
        Me.FirstInfoLabel.Size = New System.Drawing.Size(194, 20)
        Me.FirstInfoLabel.TabIndex = 10
        Me.FirstInfoLabel.Text = "Enhanced Features For:"
        '
        'AboutForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.ClientSize = New System.Drawing.Size(813, 385)
        Me.Controls.Add(Me.InfoPanel)
        Me.Controls.Add(Me.CloseButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Licence: MAXQDA Text Crawler (TM)"
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.InfoPanel.ResumeLayout(False)
        Me.InfoPanel.PerformLayout()
        CType(Me.FooterLogoPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BannerPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TextPanel.ResumeLayout(False)
        Me.TextPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents LogoPicture As System.Windows.Forms.PictureBox
    Friend WithEvents InfoPanel As System.Windows.Forms.Panel
    Friend WithEvents TextPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents SecondLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdLabel As System.Windows.Forms.Label
    Friend WithEvents TenthLabel As System.Windows.Forms.Label
    Friend WithEvents EleventhLabel As System.Windows.Forms.Label
    Friend WithEvents FifthLabel As System.Windows.Forms.Label
    Friend WithEvents SixthLabel As System.Windows.Forms.Label
    Friend WithEvents SeventhLabel As System.Windows.Forms.Label
    Friend WithEvents FirstInfoLabel As System.Windows.Forms.Label
    Friend WithEvents EighthLabel As System.Windows.Forms.Label
    Friend WithEvents FourthLabel As System.Windows.Forms.Label
    Friend WithEvents BannerPicture As System.Windows.Forms.PictureBox
    Friend WithEvents FooterLogoPicture As System.Windows.Forms.PictureBox
    Friend WithEvents SupportButton As System.Windows.Forms.Button

End Class
