' Collects a file path from the user. The Browse button fills the path text box from an open-file
' dialog, and OK copies that text and the checkbox state into the public fields, then closes with
' DialogResult.OK. Callers should read SelectedFile and RememberChoice only after an OK result,
' because Cancel closes without touching them.
Imports System.Windows.Forms

Public NotInheritable Class FilePickerDialog

	Public Sub New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub


	Private Sub FilePickerDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		Me.GetBrowseButton.Image = RepForm.FolderButton.Image


	End Sub

	Public SelectedFile As String
	Public RememberChoice As Boolean

	Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetOkButton.Click


		' An empty path keeps the dialog open and shows a message. Any non-empty text is accepted,
		' including a path typed by hand rather than browsed.
		If Me.GetPathTextBox.Text <> String.Empty Then

			Me.DialogResult = System.Windows.Forms.DialogResult.OK

			SelectedFile = Me.GetPathTextBox.Text
			RememberChoice = GetRememberCheckBox.Checked

			Me.Close()

		Else

			MsgBox("You must specify the argument to continue")

		End If

	End Sub

	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

		Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Close()

	End Sub

	Private Sub BtnOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetBrowseButton.Click

		Dim dlgOpen As OpenFileDialog = Me.GetOpenFileDialog

		dlgOpen.FileName = String.Empty
		' The first filter, *_txt.xml, is the one selected when the dialog opens; the other two
		' widen the choice.
		dlgOpen.Filter = "Text (*_txt.xml)|*_txt.xml|XML Files (*.xml)|*.xml|All Files (*.*)|*.*"
		dlgOpen.Title = "Load a text file"
		dlgOpen.Multiselect = False
		dlgOpen.CheckFileExists = True

		If (Me.GetOpenFileDialog.ShowDialog = DialogResult.OK) Then
			If (Me.GetOpenFileDialog.FileName <> Nothing) Then
				Me.GetPathTextBox.Text = Me.GetOpenFileDialog.FileName
			End If
		End If

	End Sub
End Class
