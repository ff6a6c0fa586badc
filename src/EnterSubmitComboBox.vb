Imports System.Windows.Forms

Public NotInheritable Class EnterSubmitComboBox
	Inherits ComboBox

	''' <summary>
	''' Enter is passed on as a KeyUp event and is not handled as a key press.
	''' </summary>
	Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)

		If e.KeyChar = ChrW(Keys.Enter) Then
			'lets KeyUp handlers react to Enter
			MyBase.OnKeyUp(New KeyEventArgs(Keys.Enter))
			'suppresses the default key press handling and its beep
			e.Handled = True
		Else
			MyBase.OnKeyPress(e)
		End If

	End Sub

	Private Sub InitializeComponent()
		Me.SuspendLayout()
		Me.ResumeLayout(False)

	End Sub

	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

		Try

			' DropDownList has no editable text, so only the other styles clear their selection
			' here.
			If Me.DropDownStyle <> ComboBoxStyle.DropDownList Then Me.SelectionLength = 0
			MyBase.OnResize(e)

		Catch
		End Try

	End Sub

End Class
