Partial Class MyComboBox
    Inherits ComboBox

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'MyComboBox
        '
        Me.ResumeLayout(False)

    End Sub
End Class
