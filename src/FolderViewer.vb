' Shows a checkbox tree of folders for picking several start folders, and hands the checked paths
' back to RepForm.StartDir. On load it adds one root each for the Desktop, the user documents
' folder and every drive, then checks the folders already listed in StartDir.Text. Children are
' loaded lazily: LoadDir fills a node one level down, and expanding a node loads its children's
' children. SelectionCount follows the checked total through AfterCheck, and Button1 walks the
' tree to join every checked node's Tag.
Imports System.IO
Imports System.Windows.Forms

Public Class FolderViewer

    ''' <summary>
    ''' Count of currently checked nodes, changed only by MyTreeView_AfterCheck.
    ''' </summary>
    Dim SelectionCount As Integer

    Private Sub FolderViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            RepForm.Cursor = Cursors.WaitCursor

            MyTreeView.Nodes.Clear()
            FolderSelLbl.Text = My.Resources.id_1088745598
            ' SelectionCount must be zero before any node is checked, because AfterCheck only adds
            ' to it and subtracts from it.
            SelectionCount = 0

            'load Desktop folder
            LoadFolderTree(My.Computer.FileSystem.SpecialDirectories.Desktop, 7)

            'load user documents
            LoadFolderTree(My.Computer.FileSystem.SpecialDirectories.MyDocuments, 7)

            'load the drives
            For Each d As DriveInfo In My.Computer.FileSystem.Drives
                ' The DriveType enum value doubles as the image index; LoadFolderTree adds nothing
                ' for a drive whose root fails Directory.Exists.
                LoadFolderTree(d.Name, d.DriveType)
            Next

            'load the selected folders if under existing nodes
            Dim paths() As String = Split(RepForm.StartDir.Text, My.Resources.id_1264847416)
            Dim cd As String = String.Empty
            For Each path As String In paths
                cd = Trim(path)
                If cd.Length > 0 Then
                    ' A path not found in the tree is added as its own root (with the Network
                    ' image) only when it is longer than 2 characters and starts with the
                    ' id_440681001 resource, and is then selected again.
                    If Not SelectFolder(cd) Then
                        If cd.Length > 2 Then
                            If cd.Substring(0, 2) = My.Resources.id_440681001 Then
                                LoadFolderTree(cd, DriveType.Network)
                                SelectFolder(cd)
                            End If
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            MsgBox(My.Resources.id_297040127 & ex.Message)
        End Try
        ' Placed after the Try block, so the cursor is restored even when the catch has run.
        RepForm.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The root shows the whole path when it has at most 3 characters (e.g. "C:\") or starts with
    ''' the id_440681001 resource, and otherwise only its last name; Tag always keeps the full path,
    ''' which LoadDir and GetNodes read.
    ''' </summary>
    Public Sub LoadFolderTree(ByVal path As String, Optional ByVal drivetype As Integer = 0)
        If Directory.Exists(path) Then
            Dim n As TreeNode
            If path.Length <= 3 Then
                n = MyTreeView.Nodes.Add(path)
            ElseIf path.Substring(0, 2) = My.Resources.id_440681001 Then
                n = MyTreeView.Nodes.Add(path)
            Else
                n = MyTreeView.Nodes.Add(My.Computer.FileSystem.GetName(path))
            End If

            n.ImageIndex = drivetype
            n.SelectedImageIndex = drivetype
            n.Tag = path
            LoadDir(path, n)
        End If
    End Sub

    ''' <summary>
    ''' Checks set by SelectFolder also arrive here, so SelectionCount includes the preselected
    ''' folders.
    ''' </summary>
    Private Sub MyTreeView_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles MyTreeView.AfterCheck
        ' E.g. two preselected folders give 2; unchecking one leaves 1.
        If e.Node.Checked Then
            SelectionCount = SelectionCount + 1
        Else
            SelectionCount = SelectionCount - 1
        End If
        FolderSelLbl.Text = SelectionCount & My.Resources.id_1103262177
    End Sub

    Private Sub MyTreeView_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles MyTreeView.AfterExpand
        ' Filling each child here gives it its own children, so the tree shows an expand marker on
        ' children that have subfolders.
        For Each dir As TreeNode In e.Node.Nodes
            LoadDir(dir.Tag, dir)
        Next
    End Sub

    ''' <summary>
    ''' Does nothing for a node that already has children, so repeated expansion adds no duplicates;
    ''' any exception, such as a folder that can't be read, is swallowed and leaves the node partly
    ''' or wholly empty.
    ''' </summary>
    Public Sub LoadDir(ByVal DirPath As String, ByVal Node As TreeNode)
        Try
            If Node.Nodes.Count = 0 Then
                'recurse through all dirs and add them to the node
                For Each Dir As String In My.Computer.FileSystem.GetDirectories(DirPath)
                    Dim i As Integer = Dir.LastIndexOf(My.Resources.id_1469287800)
                    ' Takes the text after the last separator: with i = 4 in a 10-character path,
                    ' Substring(5, 5) returns the last 5 characters.
                    Node.Nodes.Add(Dir.Substring(i + 1, Dir.Length - i - 1))
                    Node.LastNode.Tag = Dir
                    Node.LastNode.ImageIndex = 0
                    Node.LastNode.SelectedImageIndex = 0
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim res As String = String.Empty
        GetNodes(MyTreeView.Nodes, res)

        ' StartDir is replaced outright, so with nothing checked it becomes empty.
        RepForm.StartDir.Text = res

        Me.Close()
    End Sub

    ''' <summary>
    ''' Depth-first, parent before children; the separator goes only between entries, so checked A
    ''' then B give "A", separator, "B".
    ''' </summary>
    Private Sub GetNodes(ByVal nodes As TreeNodeCollection, ByRef res As String)
        For Each n As TreeNode In nodes
            If n.Checked Then
                If res.Length > 0 Then
                    res = res & My.Resources.id_1264847416
                End If
                res = res & n.Tag.ToString
            End If
            GetNodes(n.Nodes, res)
        Next
    End Sub

    ''' <summary>
    ''' Builds key one path component at a time, each followed by the id_1469287800 resource and
    ''' uppercased, and matches it against the tree. A match that isn't the whole selPath is
    ''' expanded, which through AfterExpand loads the level the next component needs; only a full
    ''' match is checked. Returns True if any node was checked.
    ''' </summary>
    Private Function SelectFolder(ByVal selPath As String) As Boolean
        Dim ok As Boolean = False
        Dim key As String = String.Empty

        For Each path As String In selPath.Split("\"c)
            If Not String.IsNullOrEmpty(path) Then
                key &= (path & My.Resources.id_1469287800).Trim.ToUpper
                For Each nd As TreeNode In MyTreeView.Nodes
                    ' FullPath joins node texts with the TreeView's separator; uppercasing and
                    ' replacing the id_440681001 resource make it comparable with key.
                    If nd.FullPath.Trim.ToUpper.Replace(My.Resources.id_440681001, My.Resources.id_1469287800) = key Then
                        If nd.FullPath.Trim.ToUpper.Replace(My.Resources.id_440681001, My.Resources.id_1469287800) = selPath.ToUpper Then
                            nd.Checked = True
                            ok = True
                        Else
                            nd.Expand()
                        End If
                        nd.EnsureVisible()
                        MyTreeView.SelectedNode = nd
                        Exit For
                    Else
                        ' Searches this root's loaded descendants for the current key.
                        Dim cn As TreeNode = VisitNode(nd, key)
                        If Not cn Is Nothing Then
                            cn.EnsureVisible()
                            MyTreeView.SelectedNode = cn
                            If cn.FullPath.Trim.ToUpper.Replace(My.Resources.id_440681001, My.Resources.id_1469287800) = selPath.ToUpper Then
                                cn.Checked = True
                                ok = True
                                Exit For
                            Else
                                cn.Expand()
                                Exit For
                            End If
                        End If
                    End If
                Next
            End If
        Next
        Return ok
    End Function

    ''' <summary>
    ''' Depth-first search of the loaded nodes under np. Unlike the root test, it appends the
    ''' separator to FullPath before comparing. Returns the first match, or Nothing.
    ''' </summary>
    Private Function VisitNode(ByVal np As TreeNode, ByVal k As String) As TreeNode
        For Each nd As TreeNode In np.Nodes
            If (nd.FullPath.Trim.ToUpper & My.Resources.id_1469287800).Replace(My.Resources.id_440681001, My.Resources.id_1469287800) = k Then
                Return nd
            Else
                Dim n As TreeNode = VisitNode(nd, k)
                If Not (n Is Nothing) Then
                    Return n
                End If
            End If
        Next
        Return Nothing
    End Function

End Class
