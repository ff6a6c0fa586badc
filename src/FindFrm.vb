''' <summary>
''' Search dialog that looks for the text in FindTxt either in a rich text document or, when
''' ListMode is set, in the rows of a ListView. Find and the Enter key start from the beginning,
''' while Find Next resumes after the current selection or selected row. The caller sets doc or lv
''' and ListMode before showing the form, and a Nothing doc falls back to the scratch pad editor.
''' Results appear in InfoLbl.
''' </summary>
Public Class FindFrm

    Public doc As RichTextBox = Nothing
    Public lv As ListView = Nothing
    ''' <summary>
    ''' Chooses FindText over FindRte for every search trigger; FindText uses lv directly, so lv
    ''' must be assigned whenever this is True.
    ''' </summary>
    Public ListMode As Boolean = False

    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

    End Sub

    Private Sub FindFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.InfoLbl.Text = String.Empty
    End Sub

    Private Sub CloseBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseBtn.Click
        ' Hiding rather than closing keeps doc, lv and the typed text for the next time the form
        ' is shown.
        Me.Hide()
    End Sub

    Private Sub FindBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FindBtn.Click
        If Me.ListMode Then
            Me.FindText(True)
        Else
            Me.FindRte(True)
        End If
    End Sub

    Private Sub FindNextBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FindNextBtn.Click
        If Me.ListMode Then
            Me.FindText(False)
        Else
            Me.FindRte(False)
        End If
    End Sub

    Private Sub FindRte(ByVal newfind As Boolean)
        Try
            Dim ix As Integer
            Dim theDoc As RichTextBox
            ' With no document assigned, the scratch pad is searched.
            If Me.doc Is Nothing Then
                theDoc = ScratchPadFrm.ExtTxt
            Else
                theDoc = Me.doc
            End If
            Dim FromIx As Integer
            Dim ts As String = Me.FindTxt.Text
            FromIx = 0
            If Not newfind Then
                ' RichTextBox.Find selects each match, so after a 4-character hit at position 10,
                ' Find Next starts at 14.
                FromIx = theDoc.SelectionStart + theDoc.SelectionLength
            End If
            ix = theDoc.Find(ts, FromIx, RichTextBoxFinds.None)
            If ix > -1 Then
                Me.InfoLbl.Text = "Text found at character pos. " & CStr(ix)
            Else
                Me.InfoLbl.Text = "Text not found"
            End If
            ' Focus goes back to the document so the selection made by Find is visible.
            theDoc.Focus()
        Catch ex As Exception
            MsgBox("Error while searching text")
        End Try
    End Sub

    Private Sub FindText(ByVal newfind As Boolean)
        Try
            Dim ts As String = Me.FindTxt.Text
            If ts <> String.Empty Then
                Dim bfound As Boolean = False
                ' Both the pattern and each cell are lowered, making the match case-insensitive.
                ts = ts.ToLower

                Dim ix As Integer = 0
                ' Start from selected List item
                If Not newfind And lv.SelectedItems.Count > 0 Then
                    ' Resumes at the row after the first selected one; from the last row the loop
                    ' never runs and "Text not found" is reported, with no wrap-around.
                    ix = lv.SelectedIndices(0) + 1
                End If

                ' Find first item containing ts
                While ix < lv.Items.Count
                    Dim itm As ListViewItem = lv.Items(ix)
                    Dim j As Integer
                    ' Columns 0 and 1 are never searched; matching starts at subitem 2.
                    For j = 2 To itm.SubItems.Count - 1
                        ' if found
                        If itm.SubItems(j).Text.ToLower.Contains(ts) Then
                            ' Leaves only the matching row selected, so SelectedIndices(0) points
                            ' at it for the next Find Next.
                            lv.SelectedItems.Clear()
                            itm.Selected = True
                            itm.EnsureVisible()
                            bfound = True
                            Exit For
                        End If
                    Next
                    If bfound Then
                        Exit While
                    Else
                        ix = ix + 1
                    End If
                End While

                If bfound Then
                    Me.InfoLbl.Text = "Text found"
                    lv.Focus()
                Else
                    Me.InfoLbl.Text = "Text not found"
                End If
            End If
        Catch ex As Exception
            MsgBox("Error while searching text")
        End Try
    End Sub

    Private Sub FindTxt_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FindTxt.KeyUp
        ' Enter acts like Find, restarting from the top rather than continuing.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            If Me.ListMode Then
                Me.FindText(True)
            Else
                Me.FindRte(True)
            End If
        End If
    End Sub

End Class
