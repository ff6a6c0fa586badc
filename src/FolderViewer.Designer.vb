<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FolderViewer
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New PlaceholderResources(GetType(FolderViewer))
        Me.MyTreeView = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.FolderSelLbl = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'MyTreeView
        '
        Me.MyTreeView.AccessibleDescription = String.Empty
        Me.MyTreeView.AccessibleName = Global.TextCrawler.My.Resources.Resources.id_479698694
        Me.MyTreeView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyTreeView.CheckBoxes = True
        Me.MyTreeView.ImageIndex = 0
        Me.MyTreeView.ImageList = Me.ImageList1
        Me.MyTreeView.Location = New System.Drawing.Point(12, 37)
        Me.MyTreeView.Name = Global.TextCrawler.My.Resources.Resources.id_1930318512
        Me.MyTreeView.SelectedImageIndex = 0
        Me.MyTreeView.Size = New System.Drawing.Size(486, 379)
        Me.MyTreeView.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject(Global.TextCrawler.My.Resources.Resources.id_797483873), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, Global.TextCrawler.My.Resources.Resources.id_447136872)
        Me.ImageList1.Images.SetKeyName(1, Global.TextCrawler.My.Resources.Resources.id_1622956674)
        Me.ImageList1.Images.SetKeyName(2, Global.TextCrawler.My.Resources.Resources.id_1350924244)
        Me.ImageList1.Images.SetKeyName(3, Global.TextCrawler.My.Resources.Resources.id_924274747)
        Me.ImageList1.Images.SetKeyName(4, Global.TextCrawler.My.Resources.Resources.id_902193482)
        Me.ImageList1.Images.SetKeyName(5, Global.TextCrawler.My.Resources.Resources.id_1583728021)
        Me.ImageList1.Images.SetKeyName(6, Global.TextCrawler.My.Resources.Resources.id_579228923)
        Me.ImageList1.Images.SetKeyName(7, Global.TextCrawler.My.Resources.Resources.id_475816022)
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(12, 422)
        Me.Button1.Name = Global.TextCrawler.My.Resources.Resources.id_995650817
        Me.Button1.Size = New System.Drawing.Size(96, 31)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = Global.TextCrawler.My.Resources.Resources.id_995650817_Text
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(125, 422)
        Me.Button2.Name = Global.TextCrawler.My.Resources.Resources.id_911122818
        Me.Button2.Size = New System.Drawing.Size(96, 31)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = Global.TextCrawler.My.Resources.Resources.id_911122818_Text
        Me.Button2.UseVisualStyleBackColor = True
        '
        'FolderSelLbl
        '
        Me.FolderSelLbl.AutoSize = True
        Me.FolderSelLbl.Location = New System.Drawing.Point(12, 9)
        Me.FolderSelLbl.Name = Global.TextCrawler.My.Resources.Resources.id_684260146
        Me.FolderSelLbl.Size = New System.Drawing.Size(101, 13)
        Me.FolderSelLbl.TabIndex = 3
        Me.FolderSelLbl.Text = Global.TextCrawler.My.Resources.Resources.id_684260146_Text
        '
        'FolderViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(510, 464)
        Me.Controls.Add(Me.MyTreeView)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.FolderSelLbl)
        Me.Icon = CType(resources.GetObject(Global.TextCrawler.My.Resources.Resources.id_1554559443), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 300)
        Me.Name = Global.TextCrawler.My.Resources.Resources.id_899920582
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = Global.TextCrawler.My.Resources.Resources.id_1108676763
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MyTreeView As System.Windows.Forms.TreeView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents FolderSelLbl As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

End Class
