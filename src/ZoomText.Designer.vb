<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZoomText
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
        Me.EditText = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'EditText
        '
        Me.EditText.AcceptsReturn = True
        Me.EditText.AcceptsTab = True
        Me.EditText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EditText.Multiline = True
        Me.EditText.Name = "EditText"
        Me.EditText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.EditText.TabIndex = 0
        '
        'ZoomText
        '
        Me.Controls.Add(Me.EditText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Location = New System.Drawing.Point(100, 100)
        Me.Name = "ZoomText"
        Me.ShowInTaskbar = False
        Me.Size = New System.Drawing.Size(420, 240)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents EditText As System.Windows.Forms.TextBox
End Class
