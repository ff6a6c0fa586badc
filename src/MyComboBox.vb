Public Class MyComboBox

    Public Sub New()

    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Enter arrives as a carriage return; KeyPress handlers never receive it.
        If e.KeyChar = Chr(13) Then
            MyBase.OnKeyUp(New KeyEventArgs(Keys.Enter))
            e.Handled = True
        Else
            MyBase.OnKeyPress(e)
        End If
    End Sub
End Class
