''' <summary>
''' Lets the user pick, add or delete named entries kept in two parallel shared arrays,
''' AppState.FileTypeNames and AppState.FileTypeFilters, where the name and the filter at index i
''' belong together. RefreshEntries rebuilds the list and preselects the entry whose filter equals
''' PathComboBox. When no entry matches, it appends a "New Value" placeholder row, which sits one
''' index past the end of the arrays. The selection handler uses that boundary to enable Add or
''' Delete. OK copies the chosen filter back into PathComboBox before closing.
''' </summary>
Friend Class EntryPickerForm
    Private Sub EntryPickerForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Icon = RepForm.Icon
        If SystemInformation.HighContrast Then
            Me.BackColor = Color.Black
        End If
    End Sub

    Public Sub RefreshEntries()
        Dim tmpIndex As Integer
        Try
            ' -1 means no match yet. An empty path starts at row 0, so with no entries at all no
            ' placeholder is added and the else branch below disables Delete and OK.
            tmpIndex = -1
            If Me.PathComboBox.Text = String.Empty Then
                tmpIndex = 0
            End If
            Me.EntryList.Items.Clear()
            If AppState.FileTypeNames IsNot Nothing Then
                For i As Integer = 0 To AppState.FileTypeNames.Length - 1
                    EntryList.Items.Insert(i, AppState.FileTypeNames(i))
                    ' If several filters equal the path, the last one wins.
                    If AppState.FileTypeFilters(i) = Me.PathComboBox.Text Then
                        tmpIndex = i
                    End If
                Next
            End If
            If tmpIndex = -1 Then
                EntryList.Items.Insert(EntryList.Items.Count, "New Value")
                tmpIndex = EntryList.Items.Count - 1
                AddButton.Enabled = True
            Else
                AddButton.Enabled = False
            End If
            If Me.EntryList.Items.Count > 0 Then
                Me.EntryList.SelectedIndex = tmpIndex
            Else
                DeleteButton.Enabled = False
                OkButton.Enabled = False
                NoteLabel.Text = String.Empty
            End If
        Catch ex As Exception
            MsgBox("Error Loading List Values: " & ex.Message)
        End Try
    End Sub

    Private Sub OkButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OkButton.Click
        If AppState.FileTypeNames IsNot Nothing Then
            ' The placeholder row lies past the end of the arrays, so OK on it closes without
            ' changing PathComboBox.
            If EntryList.SelectedIndex > -1 And EntryList.SelectedIndex < AppState.FileTypeNames.Length Then
                PathComboBox.Text = AppState.FileTypeFilters(EntryList.SelectedIndex)
            End If
        End If
        Me.Close()
    End Sub

    Private Sub DismissButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DismissButton.Click
        Me.Close()
    End Sub

    Private Sub EntryList_DoubleClick(sender As Object, e As EventArgs) Handles EntryList.DoubleClick
        ' Double-clicking a row behaves exactly like pressing OK.
        OkButton_Click(OkButton, New EventArgs())
    End Sub

    Private Sub AddButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AddButton.Click
        Try
            Dim NewValue As String
            Dim NewIndex As Integer
            NewIndex = -1
            NewValue = InputBox("Enter the List Name:", "Add New Value", String.Empty)
            If NewValue <> String.Empty Then

                If Not AppState.FileTypeNames Is Nothing Then
                    For i As Integer = 0 To AppState.FileTypeNames.Length - 1
                        ' Names are matched case-insensitively, so "Text" and "text" count as the
                        ' same entry.
                        If NewValue.ToLower = AppState.FileTypeNames(i).ToLower Then
                            NewIndex = i
                            Exit For
                        End If
                    Next
                End If

                If NewIndex = -1 Then
                    If Not AppState.FileTypeNames Is Nothing Then
                        NewIndex = AppState.FileTypeNames.Length
                    Else
                        NewIndex = 0
                    End If
                    ' The new index equals the current array length (0 when the arrays are
                    ' Nothing), which is where the placeholder row sits. The row is renamed in
                    ' place, and both arrays then grow by one to reach that index.
                    EntryList.Items.Item(NewIndex) = NewValue
                    ReDim Preserve AppState.FileTypeNames(0 To NewIndex)
                    ReDim Preserve AppState.FileTypeFilters(0 To NewIndex)
                Else
                    ' The typed name already exists, so the placeholder row is dropped and that
                    ' entry's filter is overwritten with the current path.
                    EntryList.Items.RemoveAt(EntryList.Items.Count - 1)
                End If

                AppState.FileTypeNames(NewIndex) = NewValue
                AppState.FileTypeFilters(NewIndex) = Me.PathComboBox.Text

                ' Setting SelectedIndex raises SelectedIndexChanged, which refreshes NoteLabel
                ' from the stored filter.
                EntryList.SelectedIndex = NewIndex
                AddButton.Enabled = False
                DeleteButton.Enabled = True
            End If
        Catch
            MsgBox("Error Adding Value")
        End Try

    End Sub

    Private Sub EntryList_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EntryList.SelectedIndexChanged
        Dim ListLenght As Integer
        If Not AppState.FileTypeNames Is Nothing Then
            ListLenght = AppState.FileTypeNames.Length
        Else
            ListLenght = 0
        End If

        ' An index inside the arrays is a stored entry. Anything else is the placeholder, whose
        ' note shows the path that Add would save.
        If EntryList.SelectedIndex > -1 And EntryList.SelectedIndex < ListLenght Then
            NoteLabel.Text = AppState.FileTypeFilters(EntryList.SelectedIndex)
            AddButton.Enabled = False
            DeleteButton.Enabled = True
        Else
            NoteLabel.Text = Me.PathComboBox.Text
            AddButton.Enabled = True
            DeleteButton.Enabled = False
        End If
    End Sub

    Private Sub DeleteButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DeleteButton.Click
        Try
            Dim tmpSelLine As Integer
            tmpSelLine = EntryList.SelectedIndex
            ' Both arrays are changed at the same index so names and filters stay paired.
            ' RefreshEntries then rebuilds the list and reselects from them.
            If tmpSelLine > -1 And tmpSelLine < AppState.FileTypeNames.Length Then
                AppState.RemoveArrayItemAt(Of String)(AppState.FileTypeFilters, tmpSelLine)
                AppState.RemoveArrayItemAt(Of String)(AppState.FileTypeNames, tmpSelLine)
                RefreshEntries()
            End If
        Catch
            MsgBox("Error Removing List Value")
        End Try
    End Sub
End Class
