Public Class CopyFiles
    ''' <summary>
    ''' Parallel to ListBox1.Items: entry i holds the RepForm.ListView1 index of listbox item
    ''' i. Move and delete set an entry to -1 so that its row is left untouched.
    ''' </summary>
    Dim selIndexes() As Integer

    Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
    End Sub
    Private Sub CopyFiles_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The list reflects RepForm's selection or check marks at the moment the form loads.
        fillFileNames()
    End Sub
    ''' <summary>
    ''' Delete needs no destination. DeleteBtn sits at MoveBtn's position, so MoveBtn must be
    ''' hidden.
    ''' </summary>
    Public Sub SetDeleteMode()
        Me.DestGrp.Visible = False 'hide controls that do not apply to the delete mode
        Me.CopyBtn.Visible = False
        Me.MoveBtn.Visible = False
        Me.DeleteBtn.Visible = True
        Me.Text = "Delete files"
    End Sub
    Private Sub fillFileNames()
        Try
            ' Starts at -1 so the first increment gives index 0.
            Dim idx As Integer = -1 'To enable the form to update the match list in RepForm
            ' Leaves an empty array, so the Length > 0 checks in the button handlers fail when no
            ' files are listed.
            ReDim selIndexes(-1) 'erase the selection indexes array
            Me.ListBox1.Items.Clear() 'erase the current listbox item list
            Dim FileN As String

            'Add files to the listbox
            If Me.SelFilesRb.Checked Then
                'Fill the Listbox with the selected files to be either copied, moved or deleted
                For Each fileviewitem As ListViewItem In RepForm.ListView1.SelectedItems
                    ' The second column holds the folder and the item text holds the file name.
                    ' For example, "C:\docs" and "a.txt" give "C:\docs\a.txt".
                    FileN = IO.Path.Combine(fileviewitem.SubItems(1).Text, fileviewitem.Text)
                    Me.ListBox1.Items.Add(FileN)
                    idx += 1
                    ReDim Preserve selIndexes(idx) 'At each new index passed to the array
                    selIndexes(idx) = fileviewitem.Index 'record the index in the Listview
                Next
            Else 'Fill the Listbox with the marked (checked) files to be either copied, moved or deleted
                For Each FileItem As ListViewItem In RepForm.ListView1.CheckedItems
                    FileN = IO.Path.Combine(FileItem.SubItems(1).Text, FileItem.Text)
                    Me.ListBox1.Items.Add(FileN)
                    idx += 1
                    ReDim Preserve selIndexes(idx) 'At each new index passed to the array
                    selIndexes(idx) = FileItem.Index 'record the index in the Listview
                Next
            End If
            'disable buttons if no files in the folder or or no destination path has been input
            Me.setButtons()

        Catch ex As Exception
            MsgBox("Unexpected error encountered! Please try again")
        End Try
    End Sub
    ''' <summary>
    ''' Copy and move need both a destination and files. Delete needs only files.
    ''' </summary>
    Private Sub setButtons()
        'disable buttons if no files in the folder or or no destination path has been input
        If Me.DestPath.Text = String.Empty Or Me.ListBox1.Items.Count = 0 Then
            Me.CopyBtn.Enabled = False
            Me.MoveBtn.Enabled = False
        Else
            Me.CopyBtn.Enabled = True
            Me.MoveBtn.Enabled = True
        End If
        If Me.ListBox1.Items.Count = 0 Then
            Me.DeleteBtn.Enabled = False
        Else
            Me.DeleteBtn.Enabled = True
        End If
    End Sub
    Private Sub CancelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
        'User cancels the operation
        Me.Close()
    End Sub

    Private Sub CopyBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyBtn.Click
        If selIndexes.Length > 0 Then
            If Not System.IO.Directory.Exists(Me.DestPath.Text) Then
                If MsgBox(Me.DestPath.Text & " not found, do you wish to create it?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                    Exit Sub
                Else 'create the directory
                    Try
                        System.IO.Directory.CreateDirectory(Me.DestPath.Text)
                    Catch ex As Exception
                        MsgBox("Error attempting to create the folder: " & ex.Message)
                        Exit Sub
                    End Try
                End If
            End If
            ' The count shown is the listed files, including any that no longer exist. The final
            ' message reports only the files actually copied.
            If MsgBox("Do you wish to copy " & CStr(Me.ListBox1.Items.Count) & " file(s) to this folder?", MsgBoxStyle.OkCancel, "Copy Files") = MsgBoxResult.Ok Then
                Try
                    Dim NbF As Integer = 0 'Counter of copied files
                    For Each item As String In Me.ListBox1.Items
                        Dim strsource As String = item
                        If IO.File.Exists(strsource) Then
                            Try
                                Dim strdest As String = IO.Path.Combine(Me.DestPath.Text, IO.Path.GetFileName(strsource))
                                ' The jump skips the file without copying or counting it.
                                If strsource = strdest Then GoTo nextitem 'Do not copy a file onto itself!
                                If System.IO.File.Exists(strdest) Then
                                    If MsgBox(strdest & " already exists, do you wish to overwrite?", MsgBoxStyle.YesNo, "Copy Files") = MsgBoxResult.Yes Then
                                        ' Overwrite is passed only after the user agrees.
                                        ' Otherwise File.Copy throws when the target exists.
                                        IO.File.Copy(strsource, strdest, True)
                                        NbF += 1
                                    End If
                                Else
                                    IO.File.Copy(strsource, strdest)
                                    NbF += 1
                                End If
nextitem:
                            Catch ex As Exception
                                MsgBox("Error attempting to copy the file: " & strsource & ". The error is: " & ex.Message)
                                GoTo nextFile
                            End Try
                        End If
nextFile:
                    Next
                    MsgBox(CStr(NbF) & " file(s) copied into " & Me.DestPath.Text, MsgBoxStyle.Information, "Copy Files")
                    Me.Close()
                Catch ex As Exception
                    MsgBox("Unexpected error encoutered: " & ex.Message)
                End Try
            End If
        End If
    End Sub

    Private Sub FolderButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FolderButton.Click
        Try
            With Me.FolderBrowserDialog1
                .Description = "Choose destination folder"
                .ShowNewFolderButton = True
                .ShowDialog(Me)
            End With
            ' A string compared with Nothing in VB is compared with an empty string, so an empty
            ' selection keeps the current text.
            If Me.FolderBrowserDialog1.SelectedPath <> Nothing Then Me.DestPath.Text = Me.FolderBrowserDialog1.SelectedPath
            setButtons()
        Catch
            MsgBox("Unexpected error encountered, please try again!")
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the button state on every keystroke, since the destination can be typed.
    ''' </summary>
    Private Sub DestPath_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DestPath.KeyUp
        setButtons()
    End Sub

    Private Sub MoveBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveBtn.Click
        Dim ItemIdx As Integer = -1 'Used later on to dynamically update the listview
        If selIndexes.Length > 0 Then
            Dim DestP As String = Me.DestPath.Text
            If Not System.IO.Directory.Exists(DestP) Then
                If MsgBox(DestP & " not found, do you wish to create it?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                    Exit Sub
                Else 'create the directory
                    Try
                        System.IO.Directory.CreateDirectory(DestP)
                    Catch ex As Exception
                        MsgBox("Error attempting to create the folder: " & ex.Message)
                        Exit Sub
                    End Try
                End If
            End If
            If MsgBox("Do you wish to move " & CStr(Me.ListBox1.Items.Count) & " file(s) to this folder?", MsgBoxStyle.OkCancel, "Move Files") = MsgBoxResult.Ok Then
                Try
                    Dim NbF As Integer = 0 'Counter of moved files
                    ' Set before any RepForm.ListView1 update. The reset after the Try runs even
                    ' when an error is caught.
                    AppState.MovePause = True 'Prevents EndEdit during MainForm.refreshListfromFolder call
                    For Each item As String In Me.ListBox1.Items
                        Dim strsource As String = item
                        ItemIdx += 1
                        If System.IO.File.Exists(strsource) Then
                            Try
                                Dim strdest As String = IO.Path.Combine(DestP, IO.Path.GetFileName(strsource))
                                ' The jump lands at the end of the Try, so the file is neither
                                ' moved nor counted. Its index stays set, and its row is rewritten
                                ' with the same folder.
                                If String.Equals(strsource, strdest, StringComparison.OrdinalIgnoreCase) Then GoTo nextitem 'Do not copy a file onto itself!
                                If System.IO.File.Exists(strdest) Then
                                    If MsgBox(strdest & " already exists, do you wish to overwrite?", MsgBoxStyle.YesNo, "Copy Files") = MsgBoxResult.Yes Then
                                        ' File.Move does not overwrite an existing file, so the
                                        ' confirmed target is deleted first. If the move then
                                        ' fails, the old target is already gone.
                                        System.IO.File.Delete(strdest)
                                        System.IO.File.Move(strsource, strdest)
                                        NbF += 1
                                    Else 'exclude this item from the listview one
                                        ' Declined overwrite: the file stays in its folder, so its
                                        ' row keeps its old path.
                                        selIndexes(ItemIdx) = -1 'negative value means no item
                                    End If
                                Else
                                    System.IO.File.Move(strsource, strdest)
                                    NbF += 1
                                End If
nextitem:
                            Catch ex As Exception
                                MsgBox("Error attempting to move the file: " & strsource & ". The error is: " & ex.Message)
                                selIndexes(ItemIdx) = -1 'negative value means no item
                            End Try
                        Else
                            selIndexes(ItemIdx) = -1 'negative value means no item
                        End If
                    Next
                    ' These indexes were recorded when the list was filled, so they only point at
                    ' the right rows while RepForm.ListView1 keeps the same order.
                    For idx As Integer = 0 To selIndexes.Length - 1
                        If selIndexes(idx) > -1 Then RepForm.ListView1.Items(selIndexes(idx)).SubItems(1).Text = DestP
                    Next
                    MsgBox(CStr(NbF) & " file(s) moved to " & DestP, MsgBoxStyle.Information, "Move Files")
                    Me.Close()
                Catch ex As Exception
                    MsgBox("Unexpected error encoutered: " & ex.Message)
                End Try
                AppState.MovePause = False 'permit again EndEdit during MainForm.refreshListfromFolder call
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switching radio buttons raises CheckedChanged on both. Only the newly checked one refills
    ''' the list, so it is built once.
    ''' </summary>
    Private Sub SelFilesRb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelFilesRb.CheckedChanged
        'The user wishes to modify the list of selected files
        If Me.SelFilesRb.Checked Then fillFileNames()
    End Sub

    Private Sub MarkFilesRb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarkFilesRb.CheckedChanged
        'The user wishes to modify the list of marked files
        If Me.MarkFilesRb.Checked Then fillFileNames()
    End Sub

    Private Sub DeleteBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteBtn.Click
        Dim ItemIdx As Integer = -1 'Used later on to dynamically update the listview
        If selIndexes.Length > 0 Then
            If MsgBox("Do you wish to delete " & CStr(Me.ListBox1.Items.Count) & " file(s) to this folder?", MsgBoxStyle.OkCancel, "Delete files") = MsgBoxResult.Ok Then
                Try
                    AppState.MovePause = True 'Prevents EditEnd exception during MainForm.refreshListfromFolder call
                    Dim NbF As Integer = 0 'Counter of moved to recycle bin files
                    For Each item As String In Me.ListBox1.Items
                        Dim strsource As String = item
                        ItemIdx += 1
                        Try
                            ' A cancelled or failed shell operation throws, so the catch below
                            ' also covers a user cancelling.
                            FileIO.FileSystem.DeleteFile(strsource, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                            NbF += 1
                        Catch ex As Exception
                            MsgBox("Error attempting to delete the file: " & strsource & ". The error is: " & ex.Message)
                            selIndexes(ItemIdx) = -1 'negative value means no item
                        End Try
                    Next
                    ' Mark rows before removing any, because the stored ListView indexes are only
                    ' valid while no row has been removed.
                    For idx As Integer = 0 To selIndexes.Length - 1
                        If selIndexes(idx) > -1 Then
                            RepForm.ListView1.Items(selIndexes(idx)).SubItems(1).Text = "DELETED"
                            RepForm.ListView1.Items(selIndexes(idx)).Font = New System.Drawing.Font(RepForm.ListView1.Font, FontStyle.Strikeout)
                        End If
                    Next
                    ' Walk backwards so that removing a row does not shift the indexes of rows not
                    ' yet visited. Any row whose folder column reads "DELETED" is removed.
                    For idx As Integer = RepForm.ListView1.Items.Count - 1 To 0 Step -1
                        If RepForm.ListView1.Items(idx).SubItems(1).Text = "DELETED" Then
                            RepForm.ListView1.Items(idx).Remove()
                        End If
                    Next
                    MsgBox(CStr(NbF) & " file(s) moved to Recycle Bin", MsgBoxStyle.Information, "Delete Files")
                    Me.Close()
                Catch ex As Exception
                    MsgBox("Unexpected error encoutered: " & ex.Message)
                End Try
                AppState.MovePause = False 'permit again EndEdit during MainForm.refreshListfromFolder call
            End If
        End If
    End Sub

End Class
