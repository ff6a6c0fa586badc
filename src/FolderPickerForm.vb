' Lets the user tick folders in a tree and writes the ticked paths back to RepForm.StartDir as one
' semicolon-joined string. On load, root nodes are added for the desktop, the documents folder and
' each drive, and each root gets one level of children. The existing StartDir entries are then
' re-ticked through SelectFolder, and a \\ path that the tree does not contain becomes its own
' root. Deeper levels are loaded only when a node is expanded. Every node's Tag holds its full
' path, and OK collects the ticked paths by a depth-first walk.
Option Explicit On
Option Strict On

''' <summary>
''' Dialog listing the desktop, documents, drives and typed network shares with checkboxes. It reads
''' and writes a semicolon-separated path list in RepForm.StartDir.
''' </summary>
Public NotInheritable Class FolderPickerForm

    ''' <summary>
    ''' Running count of ticked nodes, changed by AfterCheck and shown in CountLabel; reset to zero
    ''' on each load.
    ''' </summary>
    Dim SelectionCount As Integer

    Private Sub FolderSelection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            RepForm.Cursor = Cursors.WaitCursor

            FolderTree.Nodes.Clear()
            CountLabel.Text = StringResolver.ResolveString(918916707)
            SelectionCount = 0
            ' Desktop and documents share image index 7, while drives pass their DriveType value
            ' as the image index.
            AddFolderNode(My.Computer.FileSystem.SpecialDirectories.Desktop, 7)
            AddFolderNode(My.Computer.FileSystem.SpecialDirectories.MyDocuments, 7)
            For Each drive As System.IO.DriveInfo In My.Computer.FileSystem.Drives
                AddFolderNode(drive.Name, drive.DriveType)
            Next

            ' Entries are trimmed and empty ones skipped, so "C:\a; ;D:\b" gives two lookups.
            Dim Dirs As String() = Split(RepForm.StartDir.Text, ";")
            Dim Dir As String = String.Empty
            For Each itm As String In Dirs
                Dir = Trim(itm)
                ' An unmatched path is added only when it starts with \\ and is longer than two
                ' characters; other unmatched paths get no node and drop out of the result if OK
                ' is pressed.
                If Dir.Length > 0 AndAlso Not SelectFolder(Dir) Then
                    If Dir.Length > 2 AndAlso Dir.Substring(0, 2) = "\\" Then
                        'Network shared resource
                        AddFolderNode(Dir, IO.DriveType.Network)
                        SelectFolder(Dir)
                    End If
                End If
            Next

        Catch ex As Exception
            MsgBox("Exception during folders loading: " + ex.Message)
        End Try
        ' Reset outside the Try, so the cursor is restored even after an exception has been
        ' reported.
        RepForm.Cursor = Cursors.Default
    End Sub

    Public Sub AddFolderNode(ByVal Dir As String, ByVal nImage As Integer)
        Dim nt As TreeNode = Nothing

        ' Paths that do not exist are skipped without a message, so an unreachable share gets no
        ' node.
        If IO.Directory.Exists(Dir) Then
            ' Texts of three characters or fewer, such as "C:\", and \\ shares show the whole
            ' path; other folders show only their last name.
            If Dir.Length <= 3 Then
                nt = FolderTree.Nodes.Add(Dir)
            ElseIf Dir.Substring(0, 2) = "\\" Then
                'Network shared resource
                nt = FolderTree.Nodes.Add(Dir)
            Else
                nt = FolderTree.Nodes.Add(My.Computer.FileSystem.GetName(Dir))
            End If
            nt.ImageIndex = nImage
            nt.SelectedImageIndex = nImage
            nt.Tag = Dir
            ' Loads one level of children so that the new root shows an expand arrow.
            LoadSubdirectories(Dir, nt)
        End If
    End Sub

    Private Sub FolderTree_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles FolderTree.AfterCheck
        If e.Node.Checked Then
            SelectionCount += 1
        Else
            SelectionCount -= 1
        End If
        CountLabel.Text = CStr(SelectionCount) + " directory(ies) selected"
    End Sub

    ''' <summary>
    ''' Loading the grandchildren here keeps one hidden level ready, so each visible child that has
    ''' subfolders shows an expand arrow.
    ''' </summary>
    Private Sub FolderTree_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles FolderTree.AfterExpand
        Dim nChild As TreeNode
        For Each nChild In e.Node.Nodes
            LoadSubdirectories(CStr(nChild.Tag), nChild)
        Next
    End Sub

    Public Sub LoadSubdirectories(ByVal Dir As String, ByVal nt As TreeNode)
        Try
            ' Nodes that already have children are left alone, so expanding again never duplicates
            ' entries.
            If nt.Nodes.Count = 0 Then
                For Each sDir As String In My.Computer.FileSystem.GetDirectories(Dir)
                    ' The text is the part after the last backslash, for example "b" from
                    ' "C:\a\b", while Tag keeps the full path.
                    Dim i As Integer = sDir.LastIndexOf("\")
                    nt.Nodes.Add(sDir.Substring(i + 1, sDir.Length - i - 1))
                    nt.LastNode.Tag = sDir
                    nt.LastNode.ImageIndex = 0
                    nt.LastNode.SelectedImageIndex = 0
                Next
            End If
        Catch
            'NOP
        End Try
    End Sub

    Private Sub CancelBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

    Private Sub OKBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Dim result As String = String.Empty
        WalkCheckedFolders(FolderTree.Nodes, result)
        RepForm.StartDir.Text = result
        ' Hidden rather than closed, unlike Cancel, which closes the form.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Parents come before their children, so a ticked folder and a ticked subfolder both appear,
    ''' as in "C:\a;C:\a\b".
    ''' </summary>
    Private Sub WalkCheckedFolders(ByVal collection As TreeNodeCollection, ByRef result As String)
        For Each nd As TreeNode In collection
            If nd.Checked Then
                If result.Length > 0 Then result += ";"
                result += nd.Tag.ToString()
            End If

            WalkCheckedFolders(nd.Nodes, result)
        Next
    End Sub

    ''' <summary>
    ''' Returns True only when a node whose path equals sDir, ignoring case, has been ticked.
    ''' </summary>
    Private Function SelectFolder(ByVal sDir As String) As Boolean
        Dim bFound As Boolean = False
        Dim nt As TreeNode
        Dim nt2 As TreeNode
        Dim match As String = String.Empty
        If sDir.StartsWith("\\") Then
            'Network shared resource: its root node keeps the typed path in Tag
            For Each nt In FolderTree.Nodes
                If CStr(nt.Tag).ToUpper = sDir.ToUpper Then
                    nt.Checked = True
                    nt.EnsureVisible()
                    FolderTree.SelectedNode = nt
                    Return True
                End If
            Next
        End If
        ' Builds the path one segment at a time: "C:\a\b" gives "C:\", then "C:\A\", then
        ' "C:\A\B\". Expanding each matched prefix node loads the deeper level, so the next prefix
        ' can be found.
        For Each itm As String In sDir.Split(New Char() {"\"c})
            If Not String.IsNullOrEmpty(itm) Then
                match += (itm + "\").Trim.ToUpper
                For Each nt In FolderTree.Nodes
                    ' Drive roots end in a backslash, so a child's FullPath reads "C:\\a";
                    ' collapsing the doubled separator makes it comparable with match.
                    If nt.FullPath.Trim.ToUpper.Replace("\\", "\") = match Then
                        If nt.FullPath.Trim.ToUpper.Replace("\\", "\") = sDir.ToUpper Then
                            nt.Checked = True
                            bFound = True
                        Else
                            nt.Expand()
                        End If
                        nt.EnsureVisible()
                        FolderTree.SelectedNode = nt
                        Exit For
                    End If

                    ' If the root itself does not match, its loaded descendants are searched for
                    ' the current prefix.
                    nt2 = SearchDirectory(nt, match)
                    If Not nt2 Is Nothing Then
                        nt2.EnsureVisible()
                        FolderTree.SelectedNode = nt2
                        If nt2.FullPath.Trim.ToUpper.Replace("\\", "\") = sDir.ToUpper Then
                            nt2.Checked = True
                            bFound = True
                        Else
                            nt2.Expand()
                        End If
                        Exit For
                    End If
                Next
            End If
        Next

        Return bFound
    End Function

    Private Function SearchDirectory(ByVal nt As TreeNode, ByVal sDir As String) As TreeNode
        Dim ntd As TreeNode
        For Each sub_nt As TreeNode In nt.Nodes
            ' Only nodes that are already loaded are searched, and a backslash is appended so the
            ' path lines up with the prefix format.
            If (sub_nt.FullPath.Trim.ToUpper & "\").Replace("\\", "\") = sDir Then
                Return sub_nt
            End If

            ntd = SearchDirectory(sub_nt, sDir)
            If Not ntd Is Nothing Then
                Return ntd
            End If
        Next

        Return Nothing
    End Function
End Class
