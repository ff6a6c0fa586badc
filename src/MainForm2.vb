''' <summary>
''' Hosts a text-processing window around a rich text editor: the user picks an operation from a
''' combo box and runs it against the whole editor text, or uses the buttons, edit menu and keyboard
''' for clearing, saving, clipboard, case and find. Each batch operation reads Editor.Lines or
''' Editor.Text, builds a new result, and writes it back by selecting everything and replacing the
''' selection or appending. The combo box item order filled at load must match the Select Case
''' indices in OnBtnActionClick, which dispatches to the worker methods. Closing by the user only
''' hides the form, so the same instance and its text persist between showings.
''' </summary>
Friend NotInheritable Class MainForm2

    Private Sub MainForm2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Populate combobox
            OperationBox.Items.Clear()
            With OperationBox.Items
                .Add(StringResolver.ResolveString(918892928))
                .Add(StringResolver.ResolveString(918892963))
                .Add(StringResolver.ResolveString(918893002))
                .Add(StringResolver.ResolveString(918893013))
                .Add(StringResolver.ResolveString(918893055))
                .Add(StringResolver.ResolveString(918892804))
                .Add(StringResolver.ResolveString(918892841))
                .Add(StringResolver.ResolveString(918892852))
                .Add(StringResolver.ResolveString(918892909))
                .Add(StringResolver.ResolveString(918893192))
                .Add(StringResolver.ResolveString(918893245))
            End With
            ' Selecting the first entry makes sure the Run button always has a valid index to
            ' dispatch.
            OperationBox.SelectedIndex = 0

            ' Set preferences
            Editor.WordWrap = AppState.PreviewWrap
            ' ForcedBoth keeps both scroll bars visible even when the text fits.
            Editor.ScrollBars = RichTextBoxScrollBars.ForcedBoth
            Editor.Font = AppState.EditorFont
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' Clear
    Private Sub ClearText()
        ' Only an Ok answer clears the text; Cancel or closing the box leaves it untouched.
        If MsgBox(StringResolver.ResolveString(918893270), MsgBoxStyle.OkCancel, StringResolver.ResolveString(918893305)) = MsgBoxResult.Ok Then
            Editor.Clear()
        End If
    End Sub

    Private Sub OnBtnClear(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearButton.Click
        Call ClearText()
    End Sub

    ' Command Close
    Private Sub MainForm2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' User-initiated closes are cancelled and the form is hidden instead, unless
        ' AppState.ClosingForms is set or the close comes from another source such as shutdown, in
        ' which case the form really closes.
        If (Not AppState.ClosingForms) And (e.CloseReason = CloseReason.UserClosing) Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub OnBtnCloseClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Hide()
    End Sub

    ' File Save
    Private Sub OnBtnSaveFileClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        ' The dialog is reconfigured on every click, so these settings hold even if other code
        ' changed them.
        With SaveDialog
            .Filter = StringResolver.ResolveString(918943211)
            .Title = StringResolver.ResolveString(918893060)
            .OverwritePrompt = True
            .CheckPathExists = True
            .SupportMultiDottedExtensions = True
        End With
        If (SaveDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            If (SaveDialog.FileName <> String.Empty) Then
                ' PlainText writes only the characters, dropping any rich text formatting.
                Editor.SaveFile(SaveDialog.FileName, RichTextBoxStreamType.PlainText)
            End If
        End If
    End Sub

    ' Extract unique lines
    Private Sub DeleteDuplicateLines()
        ' arrayData holds the distinct lines in first-seen order; arraySize counts its filled
        ' slots, and the array stays Nothing until the first line is kept.
        Dim arrayData() As String = Nothing
        Dim arraySize As Integer = 0
        Dim strCurrentLine As String
        Dim i, j, RemovedLines As Integer
        Dim blIsNew As Boolean
        Try
            RemovedLines = 0
            Cursor = Cursors.WaitCursor

            ' Updates progress bar
            ProgressBar.Step = 1
            ' One progress step per input line, so the bar reaches its maximum after the scan
            ' loop.
            ProgressBar.Maximum = Editor.Lines.Length
            ProgressBar.Value = 0
            ProgressBar.Visible = True

            ' Set status
            StatusLabel.Text = StringResolver.ResolveString(918893076)
            Refresh()

            ' Read text from textbox
            For Each strCurrentLine In Editor.Lines
                blIsNew = True
                If Not (arrayData Is Nothing) Then
                    ' Linear search over the lines kept so far; the first match marks the line as
                    ' a duplicate and counts it.
                    For j = 0 To arraySize - 1 Step 1
                        If (arrayData(j) = strCurrentLine) Then
                            blIsNew = False
                            RemovedLines = RemovedLines + 1
                            Exit For
                        End If
                    Next j
                End If
                If blIsNew Then
                    ' The array grows by one slot per distinct line. Example: lines a, b, a, c
                    ' keep a, b, c with RemovedLines = 1.
                    ReDim Preserve arrayData(arraySize)
                    arrayData(arraySize) = strCurrentLine
                    arraySize = arraySize + 1
                End If

                ' Updates progress bar
                ProgressBar.PerformStep()
            Next
            ' The editor is emptied before the kept lines are appended back; with an empty editor
            ' arrayData stays Nothing and nothing is appended.
            Editor.SelectAll()
            Editor.SelectedText = String.Empty

            ' Add removed lines to textbox
            ProgressBar.Value = 0
            StatusLabel.Text = StringResolver.ResolveString(918893111)
            Refresh()
            If Not (arrayData Is Nothing) Then
                ProgressBar.Maximum = UBound(arrayData)
                For i = 0 To UBound(arrayData)
                    Editor.AppendText(arrayData(i))
                    ' The separator goes only between lines, so the rebuilt text has no trailing
                    ' separator after the last kept line.
                    If (i < UBound(arrayData)) Then
                        Editor.AppendText(StringResolver.ResolveString(918927034))
                    End If
                    ' Updates progress bar
                    ProgressBar.PerformStep()
                Next i
            End If

            ' The status reports how many duplicate lines were dropped.
            StatusLabel.Text = CStr(RemovedLines) & StringResolver.ResolveString(918893148)
            Cursor = Cursors.Default
            ProgressBar.Visible = False
        Catch ex As System.Exception
            MsgBox(StringResolver.ResolveString(918893156) + ex.Message)
            Cursor = Cursors.Default
        End Try
    End Sub

    ' Sort text by lines
    Private Sub ReadSortDataFromText(ByVal blReverse As Boolean)
        Dim arrayData As ArrayList
        Dim strCurrentLine, strFinalText As String
        Dim i, iCount As Integer
        Try
            Cursor = Cursors.WaitCursor

            ' Set status
            StatusLabel.Text = StringResolver.ResolveString(918893468)
            Refresh()

            ' Read text from textbox
            arrayData = New System.Collections.ArrayList()
            For Each strCurrentLine In Editor.Lines
                arrayData.Add(strCurrentLine)
            Next
            ' ArrayList.Sort uses the default comparer for the strings; reversing the sorted list
            ' gives descending order.
            arrayData.Sort()
            If blReverse Then
                arrayData.Reverse()
            End If

            'Clear textbox
            Editor.SelectAll()
            Editor.SelectedText = String.Empty

            'Add sorted lines to textbox
            i = 0
            strFinalText = String.Empty
            iCount = arrayData.Count
            For Each strCurrentLine In arrayData
                i = i + 1
                strFinalText = strFinalText & strCurrentLine
                If (i < iCount) Then strFinalText = strFinalText & StringResolver.ResolveString(918927034)
            Next
            Editor.AppendText(strFinalText)

        Catch ex As System.Exception
            MsgBox(StringResolver.ResolveString(918893483) + ex.Message)
        End Try
        ' Cursor and status are reset after the Try block, so they run whether or not the sort
        ' failed.
        Cursor = Cursors.Default

        ' Set status
        StatusLabel.Text = StringResolver.ResolveString(918893493)
    End Sub

    ' Remove all spaces in the beginning and end of lines and empty lines
    Private Sub RemoveSpacesExtraSpaces()
        Dim strCurrentLine, strFinalText As String
        Try
            strFinalText = String.Empty
            Cursor = Cursors.WaitCursor

            StatusLabel.Text = StringResolver.ResolveString(918893533)
            Refresh()

            ' Read from textbox
            For Each strCurrentLine In Editor.Lines
                ' Each line is trimmed at both ends and then loses every occurrence of the
                ' resolved string; lines left empty are dropped. Example: "  x ", "", " y" becomes
                ' "x" and "y".
                strCurrentLine = Trim(strCurrentLine)
                strCurrentLine = Replace(strCurrentLine, StringResolver.ResolveString(918927149), String.Empty)
                If (Len(strCurrentLine) > 0) Then
                    ' The separator is added only once something has been kept, so the result
                    ' never starts with one.
                    If (Len(strFinalText) > 0) Then strFinalText = strFinalText & StringResolver.ResolveString(918927034)
                    strFinalText = strFinalText & strCurrentLine
                End If
            Next
            Editor.SelectAll()
            ' Replacing the full selection swaps the whole text in one assignment.
            Editor.SelectedText = strFinalText
        Catch ex As System.Exception
            MsgBox(StringResolver.ResolveString(918893483) + ex.Message)
        End Try
        Cursor = Cursors.Default
        StatusLabel.Text = StringResolver.ResolveString(918893536)
    End Sub

    ''' <summary>
    ''' Replaces every occurrence of one resolved string across the whole text with strValue;
    ''' operations 6 to 10 differ only in the replacement passed, and String.Empty deletes the
    ''' occurrences.
    ''' </summary>
    Private Sub RemoveExtraSpaces(ByVal strValue As String)
        Try
            With Editor
                .SelectAll()
                .SelectedText = .Text.Replace(StringResolver.ResolveString(918916561), strValue)
            End With
        Catch
            ' Do nothing.
        End Try
    End Sub

    Private Sub ChangeCaseAllText(ByVal blToUpperCase As Boolean)
        Try
            With Editor
                ' Selecting all first makes the case change apply to the entire text rather than
                ' the current selection.
                .SelectAll()
                If (blToUpperCase) Then
                    .SelectedText = .SelectedText.ToUpper
                Else
                    .SelectedText = .SelectedText.ToLower
                End If
            End With
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FindAndReplaceText(ByVal sender As Object, ByVal e As System.EventArgs) Handles FindButton.Click
        FindAndReplaceText()
    End Sub

    Private Sub FindAndReplaceText()
        ' The editor control itself is handed to the dialog through its doc field, so changes made
        ' there act on this form's text; Using disposes the dialog after the modal call returns.
        Using objPoneWindow As FindFrm = New FindFrm()
            objPoneWindow.doc = Editor
            objPoneWindow.ShowDialog(Me)
        End Using
    End Sub

    Private Sub PasteTextOLE(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasteButton.Click
        Editor.Paste()
    End Sub

    Private Sub DoEditFindAndReplace(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Editor.KeyUp
        ' Ctrl+F on key release opens the same dialog as the Find button and menu item.
        If (e.KeyCode = Keys.F) And (e.Control = True) Then
            FindAndReplaceText()
        End If
    End Sub

    Private Sub DoEditCut(ByVal sender As Object, ByVal e As System.EventArgs) Handles CutMenuItem.Click
        Editor.Cut()
    End Sub

    Private Sub DoEditCopy(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyMenuItem.Click
        Editor.Copy()
    End Sub

    Private Sub DoEditPaste(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasteMenuItem.Click
        Editor.Paste()
    End Sub

    Private Sub DoEditFindAndReplace(ByVal sender As Object, ByVal e As System.EventArgs) Handles FindMenuItem.Click
        FindAndReplaceText()
    End Sub

    Private Sub DoEditClear(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearMenuItem.Click
        ClearText()
    End Sub

    Private Sub DoConvertToUppercase(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpperCaseMenuItem.Click
        Try
            Dim SelStart As Integer
            Dim SelLength As Integer
            ' The selection is saved because assigning SelectedText collapses it; reselecting
            ' afterwards keeps the converted text highlighted.
            SelStart = Editor.SelectionStart
            SelLength = Editor.SelectionLength
            Editor.SelectedText = Editor.SelectedText.ToUpper
            Editor.Select(SelStart, SelLength)
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DoConvertToLowercase(ByVal sender As Object, ByVal e As System.EventArgs) Handles LowerCaseMenuItem.Click
        Try
            Dim SelStart As Integer
            Dim SelLength As Integer
            ' Same save-convert-reselect pattern as the uppercase handler, using ToLower.
            SelStart = Editor.SelectionStart
            SelLength = Editor.SelectionLength
            Editor.SelectedText = Editor.SelectedText.ToLower
            Editor.Select(SelStart, SelLength)
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DoEditSelectAll(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectAllMenuItem.Click
        Editor.SelectAll()
    End Sub

    Private Sub DoEditUndo(ByVal sender As Object, ByVal e As System.EventArgs) Handles UndoMenuItem.Click
        Editor.Undo()
    End Sub

    Private Sub DoEditRedo(ByVal sender As Object, ByVal e As System.EventArgs) Handles RedoMenuItem.Click
        Editor.Redo()
    End Sub

    ''' <summary>
    ''' Undo and redo labels are rebuilt each time the menu opens, appending the editor's pending
    ''' action name when one exists and otherwise showing a fixed label with the item disabled.
    ''' </summary>
    Private Sub DoDropDownOpening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles EditMenu.Opening
        If Editor.CanUndo Then
            UndoMenuItem.Text = StringResolver.ResolveString(918893318) & Editor.UndoActionName
            UndoMenuItem.Enabled = True
        Else
            UndoMenuItem.Text = StringResolver.ResolveString(918894150)
            UndoMenuItem.Enabled = False
        End If
        If Editor.CanRedo Then
            RedoMenuItem.Text = StringResolver.ResolveString(918893338) & Editor.RedoActionName
            RedoMenuItem.Enabled = True
        Else
            RedoMenuItem.Text = StringResolver.ResolveString(918894190)
            RedoMenuItem.Enabled = False
        End If
    End Sub

    Private Sub OnBtnActionClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RunButton.Click
        Try
            ' The indices follow the order items were added in MainForm2_Load; reordering that
            ' list without updating these cases runs the wrong operation.
            Select Case OperationBox.SelectedIndex
                Case 0
                    Call DeleteDuplicateLines()
                Case 1
                    Call RemoveSpacesExtraSpaces()
                Case 2
                    Call ReadSortDataFromText(False)
                Case 3
                    Call ReadSortDataFromText(True)
                Case 4
                    Call ChangeCaseAllText(True)
                Case 5
                    Call ChangeCaseAllText(False)
                Case 6
                    Call RemoveExtraSpaces(String.Empty)
                Case 7
                    Call RemoveExtraSpaces(StringResolver.ResolveString(918927125))
                Case 8
                    Call RemoveExtraSpaces(StringResolver.ResolveString(918927149))
                Case 9
                    Call RemoveExtraSpaces(StringResolver.ResolveString(918914773))
                Case 10
                    Call RemoveExtraSpaces(StringResolver.ResolveString(918924295))
                ' Reached only if no item is selected (index -1) or the list gained extra entries.
                Case Else
                    ' Invalid parameter
                    MsgBox(StringResolver.ResolveString(918893358))
            End Select
        Catch ex As System.Exception
            MsgBox(StringResolver.ResolveString(918893360) + ex.Message)
        End Try
    End Sub

End Class
