' Lets the user copy, move or delete the files that are selected or checked in the main window's
' list. FillFileNames fills this form's FileList and selIndexes together, pairing each full path
' with its main-list row, and SetButtons then enables the actions. Copy leaves the main list
' alone. Move and Delete set a failed row's selIndexes entry to -1, mark the other rows "Moved"
' with strike-through, remove every marked row from the main list, and then call fileCounter.
' AppState keeps the destination and overwrite choice between openings, and MovePause is true
' while Move or Delete runs.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Public Class FileTransferForm

    ''' <summary>
    ''' Main-list indices of the rows shown in FileList, in the same order, so selIndexes(i) belongs
    ''' to FileList.Items(i). A value of -1 marks a row whose file operation failed, so it stays in
    ''' the main list.
    ''' </summary>
    Dim selIndexes As Integer()

    ''' <summary>
    ''' The list is filled first, and the saved destination and overwrite choice are restored after
    ''' it.
    ''' </summary>
    Private Sub FileTransferForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillFileNames()
        DestinationBox.Text = AppState.CopyDestination
        OverwriteCheck.Checked = AppState.CopyOverwrite
        ' Check the buttons again. The FillFileNames call above ran while the destination box was
        ' still empty.
        SetButtons()
    End Sub

    ''' <summary>
    ''' Saving here lets the next Load show the same destination and overwrite setting.
    ''' </summary>
    Private Sub FileTransferForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        AppState.CopyDestination = DestinationBox.Text
        AppState.CopyOverwrite = OverwriteCheck.Checked
    End Sub

    ''' <summary>
    ''' Leaves Delete as the only action: the destination group and Copy and Move are hidden, and
    ''' the title changes.
    ''' </summary>
    Public Sub ShowFinishedState()
        DestinationGroup.Visible = False
        CopyButton.Visible = False
        MoveButton.Visible = False
        DeleteButton.Visible = True
        Text = "File Delete"
    End Sub

    Private Sub FillFileNames()

        Try

            ' inc is the index of the last row added, so it starts at -1 and the first row goes to
            ' 0. After three rows it is 2, and the status reads "3 files".
            Dim inc As Integer = -1
            ' Start with an empty array. The Copy, Move and Delete handlers do nothing while
            ' selIndexes.Length is 0.
            ReDim selIndexes(-1)

            FileList.Items.Clear()

            ' The radio buttons choose the source: the main list's selected rows or its checked
            ' rows.
            If SelectedItemsRadio.Checked Then

                For Each lv As ListViewItem In My.Forms.MainForm.FileList.SelectedItems

                    ' Column 1 holds the folder and the item text holds the name, so folder C:\a
                    ' and name b.txt give C:\a\b.txt.
                    Dim filePath As String = IO.Path.Combine(lv.SubItems(1).Text, lv.Text)

                    FileList.Items.Add(filePath)
                    inc += 1
                    ' Each row grows the array by one and keeps the earlier entries. lv.Index is
                    ' the row's position in the main list, which Move and Delete use later.
                    ReDim Preserve selIndexes(inc)
                    selIndexes(inc) = lv.Index

                Next

            Else

                For Each lv As ListViewItem In My.Forms.MainForm.FileList.CheckedItems

                    Dim filePath As String = IO.Path.Combine(lv.SubItems(1).Text, lv.Text)

                    FileList.Items.Add(filePath)
                    inc += 1
                    ReDim Preserve selIndexes(inc)
                    selIndexes(inc) = lv.Index

                Next

            End If

            StatusLabel.Text = inc + 1 & " files"
            SetButtons()

        Catch
            ' Any failure while reading the main list ends here, and the list may be left partly
            ' filled.
            MsgBox("Program Error - Can't get file list from main window.")
        End Try

    End Sub

    ''' <summary>
    ''' Copy and Move need both a non-empty destination and at least one file. Delete needs only
    ''' files.
    ''' </summary>
    Private Sub SetButtons()

        If DestinationBox.Text = String.Empty Or FileList.Items.Count = 0 Then
            CopyButton.Enabled = False
            MoveButton.Enabled = False
        Else
            CopyButton.Enabled = True
            MoveButton.Enabled = True
        End If

        If FileList.Items.Count = 0 Then
            DeleteButton.Enabled = False
            Exit Sub
        Else
            DeleteButton.Enabled = True
        End If

    End Sub

    Private Sub CancelFormButton_Click() Handles CancelFormButton.Click
        Close()
    End Sub

    Private Sub CopyButton_Click() Handles CopyButton.Click

        If selIndexes.Length > 0 Then

            ' If the destination is missing the user is asked to create it. Answering No, or a
            ' failed create, ends without copying.
            If Not System.IO.Directory.Exists(DestinationBox.Text) Then
                If MsgBox(DestinationBox.Text & " - Destination directory doesn't exist. Create directory?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    Try
                        System.IO.Directory.CreateDirectory(DestinationBox.Text)
                    Catch ex As Exception
                        MsgBox("Can't create directory - " + ex.Message)
                        Exit Sub
                    End Try
                Else
                    Exit Sub
                End If
            End If

            Dim overwrite As Boolean = OverwriteCheck.Checked

            If MsgBox("Copy " & FileList.Items.Count & " Files?", MsgBoxStyle.OkCancel, Title:="File copy") = MsgBoxResult.Ok Then

                Try

                    Dim fileCount As Integer = 0

                    For Each sf As String In FileList.Items
                        ' A file that no longer exists is skipped and not counted.
                        If File.Exists(sf) Then
                            Try
                                Dim destPath As String = IO.Path.Combine(DestinationBox.Text, IO.Path.GetFileName(sf))
                                ' When the destination is the file's own folder, source and target
                                ' are the same path, so nothing is done.
                                If sf <> destPath Then
                                    ' With overwrite, File.Copy replaces any existing target.
                                    ' Otherwise FileOperations.CopyFile is given the
                                    ' rename-on-collision flag, and only a return of 0 counts as a
                                    ' copy.
                                    If overwrite Then
                                        File.Copy(sf, destPath, True)
                                        fileCount += 1
                                    Else
                                        If FileOperations.CopyFile(sf, destPath, FileOperations.FileOperationFlags.FOF_RENAMEONCOLLISION) = 0 Then
                                            fileCount += 1
                                        End If
                                    End If
                                End If
                            Catch ex As Exception
                                ' A failed file is reported and the loop goes on with the next
                                ' one.
                                MsgBox("Can't copy file " & sf & " - " & ex.Message)
                            End Try
                        End If
                    Next

                    ' fileCount holds only completed copies, so it can be lower than the number
                    ' confirmed.
                    MsgBox(fileCount & " Files copied to " & DestinationBox.Text, MsgBoxStyle.Information, Title:="Success")

                    Close()

                Catch ex As Exception
                    MsgBox("Can't copy files - " & ex.Message)
                End Try

            End If

        End If

    End Sub

    Private Sub BrowseButton_Click() Handles BrowseButton.Click

        Try

            ' Cancelling the dialog keeps the typed path. SetButtons runs either way.
            With FolderDialog
                .Description = "Select directory for copy files."
                .ShowNewFolderButton = True

                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    DestinationBox.Text = FolderDialog.SelectedPath
                End If

                SetButtons()
            End With

        Catch

            MsgBox("Select directory.")

        End Try

    End Sub

    ''' <summary>
    ''' Re-checks on every key, so Copy and Move turn on as soon as the box has text.
    ''' </summary>
    Private Sub DestinationBox_KeyUp() Handles DestinationBox.KeyUp
        SetButtons()
    End Sub

    Private Sub MoveButton_Click() Handles MoveButton.Click

        ' inc is the position in FileList, which is also the position in selIndexes.
        Dim inc As Integer = -1

        If selIndexes.Length > 0 Then

            Dim destFolder As String = DestinationBox.Text

            If Not System.IO.Directory.Exists(destFolder) Then

                If MsgBox(destFolder & " - Destination directory doesn't exist. Create directory?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then

                    Try
                        System.IO.Directory.CreateDirectory(destFolder)
                    Catch ex As Exception
                        MsgBox("Can't create directory - " & ex.Message)
                        Exit Sub
                    End Try

                Else

                    Exit Sub

                End If

            End If

            Dim overwrite As Boolean = OverwriteCheck.Checked

            If MsgBox("Move " & FileList.Items.Count & " Files?", MsgBoxStyle.OkCancel, Title:="File move") = MsgBoxResult.Ok Then

                Try

                    Dim fileCount As Integer = 0

                    ' Set for the whole move and cleared after the Try, whether it succeeds or an
                    ' error is caught.
                    AppState.MovePause = True

                    For Each sf As String In FileList.Items

                        ' The index goes up before any file test, so it stays in step with
                        ' selIndexes even when a file is missing or skipped.
                        inc += 1

                        ' A missing file keeps its selIndexes entry, so its row is still marked
                        ' and removed below.
                        If File.Exists(sf) Then

                            Try
                                Dim destPath As String = IO.Path.Combine(destFolder, IO.Path.GetFileName(sf))
                                If sf <> destPath Then
                                    If overwrite Then
                                        ' With overwrite the no-confirmation flag is passed, and
                                        ' otherwise rename-on-collision. Any nonzero return sets
                                        ' -1 so the row stays in the main list.
                                        If FileOperations.MoveFile(sf, destPath, FileOperations.FileOperationFlags.FOF_NOCONFIRMATION) = 0 Then
                                            fileCount += 1
                                        Else
                                            selIndexes(inc) = -1
                                        End If
                                    Else
                                        If FileOperations.MoveFile(sf, destPath, FileOperations.FileOperationFlags.FOF_RENAMEONCOLLISION) = 0 Then
                                            fileCount += 1
                                        Else
                                            selIndexes(inc) = -1
                                        End If
                                    End If
                                Else
                                    ' Source and target are the same path, so the file is not
                                    ' moved and its row is kept.
                                    selIndexes(inc) = -1
                                End If
                            Catch ex As Exception
                                MsgBox("Can't move file " & sf & " - " & ex.Message)
                                selIndexes(inc) = -1
                            End Try
                        End If
                    Next

                    ' Mark every row first and remove afterwards. The indices in selIndexes refer to
                    ' the list as it was, and removing rows straight away would shift them.
                    For i As Integer = 0 To selIndexes.Length - 1
                        ' For example, selIndexes {4, -1, 7} marks main rows 4 and 7 and leaves
                        ' the failed second row alone.
                        If selIndexes(i) > -1 Then
                            My.Forms.MainForm.FileList.Items(selIndexes(i)).SubItems(1).Text = "Moved"
                            My.Forms.MainForm.FileList.Items(selIndexes(i)).Font = New System.Drawing.Font(My.Forms.MainForm.FileList.Font, FontStyle.Strikeout)
                        End If
                    Next

                    ' Walking from the end means a removal never shifts a row that has not been
                    ' checked yet. Any row whose column 1 reads "Moved" is removed, not just the
                    ' rows from this run.
                    For i As Integer = My.Forms.MainForm.FileList.Items.Count - 1 To 0 Step -1
                        If My.Forms.MainForm.FileList.Items(i).SubItems(1).Text = "Moved" Then
                            My.Forms.MainForm.FileList.Items(i).Remove()
                        End If
                    Next

                    ' Called after the removals, once the main list holds its final rows.
                    My.Forms.MainForm.fileCounter()
                    MsgBox(fileCount & " Files moved to " & destFolder, MsgBoxStyle.Information, Title:="Success")
                    Close()

                Catch ex As Exception
                    MsgBox("Can't move files - " & ex.Message)
                End Try

                ' Reached after success or after a caught error, so the pause is cleared once the
                ' confirmed move ends.
                AppState.MovePause = False

            End If

        End If

    End Sub

    ''' <summary>
    ''' Each radio refills only when it becomes checked, so switching between the two refills once,
    ''' not twice.
    ''' </summary>
    Private Sub SelectedItemsRadio_CheckedChanged() Handles SelectedItemsRadio.CheckedChanged
        If SelectedItemsRadio.Checked Then
            FillFileNames()
        End If
    End Sub

    Private Sub CheckedItemsRadio_CheckedChanged() Handles CheckedItemsRadio.CheckedChanged
        If CheckedItemsRadio.Checked Then
            FillFileNames()
        End If
    End Sub

    Private Sub DeleteButton_Click() Handles DeleteButton.Click

        ' itemIdx follows the FileList position starting at -1, and inc counts successful deletes.
        Dim itemIdx As Integer = -1
        Dim inc As Integer = 0                                                      'File counter

        If selIndexes.Length > 0 Then

            If MsgBox("Delete " & FileList.Items.Count & " Files?", MsgBoxStyle.OkCancel, Title:="File Delete") = MsgBoxResult.Ok Then

                Try

                    AppState.MovePause = True

                    For Each sf As String In FileList.Items

                        ' Incremented before the delete, so a failure marks the right selIndexes
                        ' entry.
                        itemIdx += 1

                        Try
                            ' Sends the file to the Recycle Bin and shows shell dialogs only for
                            ' errors. A missing or locked file throws, so its row is kept.
                            FileIO.FileSystem.DeleteFile(sf, UIOption.OnlyErrorDialogs, RecycleOption.SendToRecycleBin)
                            inc += 1
                        Catch ex As Exception
                            MsgBox("Can't remove file " & sf & " - " & ex.Message)
                            selIndexes(itemIdx) = -1
                        End Try

                    Next

                    For i As Integer = 0 To selIndexes.Length - 1
                        If selIndexes(i) > -1 Then
                            ' Deleted rows get the same "Moved" marker, so the removal loop below
                            ' drops them too.
                            My.Forms.MainForm.FileList.Items(selIndexes(i)).SubItems(1).Text = "Moved"
                            My.Forms.MainForm.FileList.Items(selIndexes(i)).Font = New System.Drawing.Font(My.Forms.MainForm.FileList.Font, FontStyle.Strikeout)
                        End If
                    Next

                    For i As Integer = My.Forms.MainForm.FileList.Items.Count - 1 To 0 Step -1
                        If My.Forms.MainForm.FileList.Items(i).SubItems(1).Text = "Moved" Then
                            My.Forms.MainForm.FileList.Items(i).Remove()
                        End If
                    Next

                    My.Forms.MainForm.fileCounter()

                    ' inc counts only deletes that did not throw.
                    MsgBox(inc & " Files deleted", MsgBoxStyle.Information, Title:="Success")

                    Close()

                Catch ex As Exception
                    MsgBox("Can't delete files - " & ex.Message)
                End Try

                AppState.MovePause = False

            End If

        End If

    End Sub

End Class
