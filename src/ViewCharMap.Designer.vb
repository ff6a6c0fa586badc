<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ViewCharMap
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
        Me.CharList = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'CharList
        '
        Me.CharList.ColumnWidth = 70
        Me.CharList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CharList.MultiColumn = True
        Me.CharList.Name = "CharList"
        Me.CharList.TabIndex = 0
        '
        'ViewCharMap
        '
        Me.Controls.Add(Me.CharList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "ViewCharMap"
        Me.ShowInTaskbar = False
        Me.Size = New System.Drawing.Size(460, 300)
        Me.Text = "Character Map"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents CharList As System.Windows.Forms.ListBox
End Class
