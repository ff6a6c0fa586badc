''' <summary>
''' Character map tool window, shown modeless beside the main window. Double-clicking a character
''' puts it on the clipboard; closing the window only hides it.
''' </summary>
Public Class ViewCharMap

    Public Sub New()
        InitializeComponent()
        For Code As Integer = 32 To 255
            CharList.Items.Add(ChrW(Code) & "   " & Code)
        Next
    End Sub

    Private Sub CharList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles CharList.DoubleClick
        If CharList.SelectedItem IsNot Nothing Then
            Clipboard.SetText(CStr(CharList.SelectedItem).Substring(0, 1))
        End If
    End Sub

    Private Sub ViewCharMap_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Not ShuttingDown Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

End Class
