''' <summary>
''' Reports Enter to KeyUp listeners as soon as its keypress arrives, then swallows the real Enter
''' key-up that follows. A flag set in OnKeyPress and cleared in OnKeyUp keeps listeners from seeing
''' Enter twice.
''' </summary>
Public Class MyComboBox

    Private suppressEnterKeyUp As Boolean

    Public Sub New()

    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Enter arrives as a carriage return; KeyPress handlers never receive it.
        If e.KeyChar = ControlChars.Cr Then
            ' Calls the base method directly, so the flag check in this class's OnKeyUp is
            ' skipped.
            MyBase.OnKeyUp(New KeyEventArgs(Keys.Enter))
            suppressEnterKeyUp = True
            e.Handled = True
        Else
            MyBase.OnKeyPress(e)
        End If
    End Sub

    Protected Overrides Sub OnKeyUp(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Other keys pass through and leave the flag set.
        If suppressEnterKeyUp AndAlso e.KeyCode = Keys.Enter Then
            suppressEnterKeyUp = False
            Return
        End If
        MyBase.OnKeyUp(e)
    End Sub
End Class
