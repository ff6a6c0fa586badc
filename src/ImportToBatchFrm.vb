''' <summary>
''' Dialog that collects a file path and a regex option for the caller. The caller reads ImportFile
''' and RegExOpt after the dialog returns DialogResult.OK. The browse button fills the text box from
''' a file picker, and the OK button copies the text box and checkbox into the public fields.
''' </summary>
Public Class ImportToBatchFrm

    ''' <summary>
    ''' Set only on OK; it keeps its previous value after Cancel, so check DialogResult first.
    ''' </summary>
    Public ImportFile As String
    Public RegExOpt As Boolean

    Private Sub AddBatchFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FolderBtn.Image = RepForm.FolderButton.Image
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Only emptiness is checked, so a typed path is not verified to exist.
        If FileTxt.Text <> String.Empty Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            ImportFile = FileTxt.Text
            RegExOpt = RegExChk.Checked
            Me.Close()
        Else
            MsgBox("Please enter some text", MsgBoxStyle.OkOnly)
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FolderBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FolderBtn.Click
        With OpenFileDialog1
            .FileName = String.Empty
            .Filter = "Text Files|*.txt|All Files|*.*"
            .Title = "Select file to process"
            .Multiselect = False
            ' The picker rejects nonexistent files, unlike a path typed by hand.
            .CheckFileExists = True
        End With
        If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            If OpenFileDialog1.FileName <> Nothing Then
                FileTxt.Text = OpenFileDialog1.FileName
            End If
        End If
    End Sub

End Class
