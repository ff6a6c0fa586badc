' Edits an ordered list of find/replace tasks in lvTasks, turns the checked ones into compiled
' rules, and hands them to RepForm. Each row keeps its variation index in Tag, and subitems 1 to 5
' hold the action name, find text, replacement (with the replace mode index in that subitem's
' Tag), option letters and note. Rows come from AddTasks, from LoadTextTask (XML, falling back to
' a bracket-sectioned text format), from ImportTextFile and from the RegExLibFrm library, and
' SaveTextTaskAs writes them back as XML. ApplyTaskList runs PrepareFilters to fill
' AppState.TaskRules, then copies the plain find/replace pairs into the MainMod batch arrays.
' isFormLoadAllowItemCallFromControls is raised around bulk list changes so the check handlers
' stand aside, and _hasUnsavedChanges drives the Save button and the confirmation prompts.
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml
Imports System.IO.Path

Friend NotInheritable Class MainForm
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Set True by every edit path, including any check-box change, and False after a load, a
    ''' successful save or a clear. prepareBottomButtonPanel enables Save from it only when the list
    ''' has rows, and btnNew_Click and btnLoad_ClickEvent ask before discarding when it is True.
    ''' </summary>
    Public _hasUnsavedChanges As Boolean

    ''' <summary>
    ''' Holds only the file name without its folder after a save or load, and is emptied by a clear.
    ''' It serves as the save dialog's default name, in the window title and in the status text that
    ''' ApplyTaskList sends to RepForm.
    ''' </summary>
    Private loadedFile As String

    ''' <summary>
    ''' Set by SaveTextTaskAs: True only when the file was written completely.
    ''' </summary>
    Private isSaveSucceeded As Boolean

    ''' <summary>
    ''' Guard flag that is True from Load until Shown and around bulk list changes (move, duplicate,
    ''' remove, load, import, invert checks). While it is True, lvTasks_ItemCheck leaves the new
    ''' value alone and lvTasks_ItemChecked skips the button refresh. Each setter puts it back to
    ''' False afterwards, outside its Try block, so an exception does not leave it stuck.
    ''' </summary>
    Private isFormLoadAllowItemCallFromControls As Boolean = False
    ''' <summary>
    ''' Set True on every selection change and cleared by a key press, a mouse release, OK or
    ''' Cancel. lvTasks_ItemCheck undoes any check change that arrives while it is True.
    ''' </summary>
    Private isSelecting As Boolean = False

    ''' <summary>
    ''' The single zoom editor window. ShowLargeText replaces it when it is missing, hidden or
    ''' linked to the other combo box, and UpdateLargeText mirrors typing into it.
    ''' </summary>
    Private largeTextForm As ZoomText

    ''' <summary>
    ''' The guard stays raised until Shown, so check events fired while the form is being built are
    ''' ignored.
    ''' </summary>
    Private Sub frmNewTask_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        isFormLoadAllowItemCallFromControls = True

        ' The column check makes the one-time setup in fillListViewHeaders run only while the list
        ' has no columns.
        If Me.lvTasks.Columns.Count = 0 Then
            fillListViewHeaders()
        End If

        ' All editable fields and the task list share AppState.EditorFont, so they show text the
        ' same way.
        txtFind.Font = AppState.EditorFont
        txtReplace.Font = AppState.EditorFont
        txtFindDescr.Font = AppState.EditorFont
        txtRegExpression.Font = AppState.EditorFont
        lvTasks.Font = AppState.EditorFont

    End Sub

    ''' <summary>
    ''' From here on, check clicks by the user go through lvTasks_ItemCheck's filtering.
    ''' </summary>
    Private Sub frmNewTask_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        isFormLoadAllowItemCallFromControls = False
    End Sub

    Private Sub frmNewTask_FormClosing(sender As Object, _
                                        e As System.Windows.Forms.FormClosingEventArgs) _
                                    Handles MyBase.FormClosing

        ' FindReplaceForm is shown with this form as owner by btnFindReplace_Click, so it is
        ' hidden together with this form.
        If FindReplaceForm.Visible Then FindReplaceForm.Hide()
    End Sub

    ''' <summary>
    ''' One-time setup: column layout, autocomplete history from RepForm's regular expression
    ''' boxes, the option list and the variation types. The AddVariationType order sets each type's
    ''' index, and index 0, "Plain text", is what every "= 0" test in this form means.
    ''' cmbActionType is filled in the same order, so its index equals the item Tag.
    ''' </summary>
    Private Sub fillListViewHeaders()
        Try
            Me.Text = "Task list - <No name>"
            Dim lvcHeaders As ListView.ColumnHeaderCollection = lvTasks.Columns
            lvcHeaders.Clear()

            ' These column positions are the SubItems indices used everywhere else: 0 number, 1
            ' action name, 2 find text, 3 replacement, 4 option letters, 5 note.
            lvcHeaders.Insert(0, "#", 50)
            lvcHeaders(0).Tag = "ID"
            lvcHeaders.Insert(1, "Action", 100)
            lvcHeaders.Insert(2, "Find", 140)
            lvcHeaders.Insert(3, "Replace with", 140)
            lvcHeaders.Insert(4, "Options", 120)
            lvcHeaders.Insert(5, "Note", 200)

            ' The list is still empty here, so this disables OK, Save, Clear, Invert and the row
            ' buttons and shows "0 records".
            prepareBottomButtonPanel()

            txtFind.Items.Clear()
            ' The find and replace history is copied from RepForm's regular expression combo
            ' boxes. Each item is read as a String, so a non-string item would throw and end in
            ' the catch below.
            For Each text As String In RepForm.RE_FindCombo.Items
                txtFind.Items.Add(text)
            Next

            txtReplace.Items.Clear()
            For Each text As String In RepForm.RE_ReplaceCombo.Items
                txtReplace.Items.Add(text)
            Next

            cmbSelectNumber.Items.Clear()
            ' cmbSelectNumber starts with the short option list. cbMatchCase_CheckedChanged later
            ' swaps it with ReplaceDefaults.OptionNames, which is shifted by four positions.
            For Each item As String In ReplaceDefaults.ShortOptionNames
                cmbSelectNumber.Items.Add(item)
            Next
            cmbSelectNumber.SelectedIndex = 0

            With AppState.VariationTypes
                .AddVariationType("Plain text", "Simple characters, excluding special characters listed above, such as ""a"", ""triple pack"", ""z"" etc. (except quotation marks). To enter any value click ""Escape sequence"" button.", False, False, False)
                .AddVariationType("Numbers", "To enter any value click ""Escape sequence"" button.", True, False, True)
                .AddVariationType("Anything", "To enter any value click ""Escape sequence"" button.", True, False, True)
                .AddVariationType("Everything", "Select or clear sub-variables of all whole list.", True, False, True)
                .AddVariationType("Letters", "Select or clear sub-variables of all letters.", False, False, True)
                .AddVariationType("Digits", "Select or clear sub-variables of all digits.", False, False, True)
                .AddVariationType("Uppercase", "Select or clear sub-variables of uppercase letters.", True, False, True)
                .AddVariationType("Lowercase", "Select or clear sub-variables of lowercase letters.", True, False, True)
                .AddVariationType("Non-English letter", "Select or clear sub-variables of non-English letters.", True, False, True)
                .AddVariationType("Sign", "Select or clear all signs.", True, False, True)
                .AddVariationType("Control character", "Select or clear sub-variables of control characters.", True, False, True)
                .AddVariationType("Several spaces", "Select or clear sub-variables of several consecutive whitespace (space, tab) or new line (two line break) characters.", False, False, True)
                .AddVariationType("Special", "Select or clear sub-variables of special characters or words listed in the first paragraph above.", False, False, True)
                .AddVariationType("Uppercase, then lowercase", "First uppercase letter and rest in lowercase, such as ""Uppercase""", True, False, True)
                .AddVariationType("Lowercase, then uppercase", "First lowercase letter and rest in uppercase, such as ""lowercase""", True, False, True)
                .AddVariationType("Uppercases only", "Uppercase letters only, such as ""UPPERCASE""", True, False, True)
                .AddVariationType("Lowercases only", "Lowercase letters only, such as ""lowercase""", False, False, True)
                .AddVariationType("Non-English letters, then letters", "Non-English letter and letter characters, such as ""caña"" or ""ÇËÏ"" etc.", False, False, True)
                .AddVariationType("Letters and digits", "Letter and digit characters, such as ""a01"" or ""dvd5"" etc.", False, False, True)
                .AddVariationType("Letter characters", "All letter characters (English or non-English), such as ""abcñ"" or ""dvd"" etc.", False, False, True)
                .AddVariationType("Digits and letters", "Digit and letter characters, such as ""01a"" or ""5dvd"" etc.", False, False, True)
                .AddVariationType("Digit characters", "All digit characters, such as ""1012"" or ""175"" etc.", False, False, True)
                .AddVariationType("Line break", "Line break created by pressing ""Enter"" button, such as pressing of ""Enter"" between words.", True, True, True)
                .AddVariationType("New line", "New line created by pressing ""Enter"" twice, such as pressing of ""Enter"" twice between paragraphs or between words.", True, True, True)
            End With

            With cmbActionType.Items
                ' Names are added by position from VariationTypes, so a combo index can be passed
                ' straight to VariationProperty.
                For i As Integer = 0 To AppState.VariationTypes.Count() - 1
                    .Add(AppState.VariationTypes.Name(i))
                Next
            End With

            ' Index 0 is Plain text, and setting it fires cmbActionType_SelectedIndexChanged,
            ' which shows the find and replace fields.
            cmbActionType.SelectedIndex = 0

            btnFindReplace.Image = RepForm.RETestBtn.Image

        Catch ex As Exception
            MsgBox("An error occured while creating new task window. Error message: " + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Recomputes the record label and the enabled state of every list button from the current list
    ''' and selection. For example, 1 row gives "1 record", while 0 or 3 rows give "0 records" or "3
    ''' records".
    ''' </summary>
    Private Sub prepareBottomButtonPanel()
        Dim itemsCount As Integer = lvTasks.Items.Count
        lblItemsCount.Text = itemsCount & " record" & CStr(IIf(itemsCount <> 1, "s", String.Empty))

        If itemsCount = 0 Then
            btnOk.Enabled = False
            btnSave.Enabled = False
            btnClear.Enabled = False
            btnSelectInverse.Enabled = False
        Else
            btnOk.Enabled = True
            ' Save is enabled only when there is something unsaved, on top of the list having
            ' rows.
            btnSave.Enabled = _hasUnsavedChanges
            btnClear.Enabled = True
            btnSelectInverse.Enabled = True
        End If

        If (lvTasks.SelectedItems.Count > 0) Then

            ' SelectedIndices is in ascending order, so entry 0 is the topmost selected row. Up is
            ' disabled only when that row is already first.
            If lvTasks.SelectedIndices(0) > 0 Then
                btnUp.Enabled = True
            Else
                btnUp.Enabled = False
            End If

            ' Down stays enabled even when the bottom row is selected. MoveSelectedItems then
            ' stops without moving anything.
            btnDown.Enabled = True
            btnRemove.Enabled = True
            btnDuplicate.Enabled = True

        Else

            btnRemove.Enabled = False
            btnDuplicate.Enabled = False
            btnUp.Enabled = False
            btnDown.Enabled = False
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel only hides the form, so the list and its unsaved state survive until the form is
        ' shown again.
        isSelecting = False

        Me.Hide()

    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        MoveSelectedItems(lvTasks, False)
        _hasUnsavedChanges = True

        ' Moving rows changes their positions, so the "#" column is rewritten before the buttons
        ' are refreshed.
        renumerateFirstColumn()
        prepareBottomButtonPanel()

    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        MoveSelectedItems(lvTasks, True)
        _hasUnsavedChanges = True

        renumerateFirstColumn()
        prepareBottomButtonPanel()

    End Sub

    ''' <summary>
    ''' Each selected row trades places with its neighbour: clones are written into both slots, and
    ''' the moved row is reselected in its new slot. Moving up walks the selection from the top, and
    ''' moving down walks it from the bottom, so adjacent selected rows shift one after another as a
    ''' block. When the first row processed already sits at the edge, Exit For ends the whole pass
    ''' and nothing moves.
    ''' </summary>
    Private Sub MoveSelectedItems(ByRef lv As ListView, ByVal moveUp As Boolean)
        ' Replacing items raises check events. The guard keeps lvTasks_ItemCheck from altering
        ' them while the rows are rewritten.
        isFormLoadAllowItemCallFromControls = True

        Try
            With lv
                Dim index As Integer
                Dim tempItem As ListViewItem

                If moveUp Then
                    For i As Integer = 0 To .SelectedItems.Count - 1
                        index = .SelectedItems(i).Index
                        If index = 0 Then Exit For

                        tempItem = DirectCast(.Items(index - 1).Clone, ListViewItem)
                        .Items(index - 1) = DirectCast(.Items(index).Clone, ListViewItem)
                        .Items(index) = tempItem
                        .Items(index - 1).Selected = True
                    Next
                Else
                    For i As Integer = .SelectedItems.Count - 1 To 0 Step -1
                        index = .SelectedItems(i).Index
                        If index = .Items.Count - 1 Then Exit For

                        tempItem = DirectCast(.Items(index + 1).Clone, ListViewItem)
                        .Items(index + 1) = DirectCast(.Items(index).Clone, ListViewItem)
                        .Items(index) = tempItem
                        .Items(index + 1).Selected = True
                    Next
                End If

                .Refresh()
                .Focus()
            End With

        Catch ex As Exception
            MsgBox("An error occured while moving tasks.")
        End Try

        isFormLoadAllowItemCallFromControls = False

    End Sub

    ''' <summary>
    ''' Handles btnClear. It clears the rows and every piece of state built from them, asking first
    ''' only when there are unsaved changes.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        If _hasUnsavedChanges Then
            If MsgBox("Are you sure you want to delete current tast list with all items? (Tasks saved in files will not be deleted.)", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' Clearing TaskRules and BatchFT leaves no prepared filters from the old list.
        AppState.TaskRules = Nothing
        MainMod.BatchFT = Nothing
        _hasUnsavedChanges = False
        ' An empty name makes the next save dialog open without a suggested file name.
        loadedFile = String.Empty
        lvTasks.Items.Clear()
        clearActionPanel()
        prepareBottomButtonPanel()

        Me.Text = "Task list - <No name>"

        ' RepForm is switched to its batch tab with the label reset, so it no longer reports the
        ' old list.
        With RepForm
            .BatchLbl.Text = "<No name>"
            .TabControl2.SelectedIndex = 3
            .UpdateButtonStates()
        End With

    End Sub

    ''' <summary>
    ''' Writes each row's zero-based position into its first column. For example, after row 1 of
    ''' rows 0, 1, 2 is removed, the remaining rows read 0 and 1.
    ''' </summary>
    Private Sub renumerateFirstColumn()
        For Each li As ListViewItem In lvTasks.Items
            lvTasks.Items(li.Index).Text = CStr(li.Index)
        Next
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        RemoveSelectedTasks()
        renumerateFirstColumn()
    End Sub

    Private Sub btnDuplicate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDuplicate.Click
        DuplicateSelectedTasks()
        renumerateFirstColumn()
    End Sub

    Private Sub lvTasks_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lvTasks.ItemChecked
        ' Every check change counts as an edit, including the ones made during guarded bulk
        ' operations.
        _hasUnsavedChanges = True

        ' The panel refresh is skipped while the guard is raised, because the bulk operation
        ' refreshes it once at the end.
        If Not isFormLoadAllowItemCallFromControls Then
            prepareBottomButtonPanel()
        End If

    End Sub

    Private Sub lvTasks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvTasks.KeyDown
        isSelecting = False

        If e.KeyCode = Keys.Delete Then
            ' The Delete key follows the same path as the Remove button, renumbering included.
            RemoveSelectedTasks()
            renumerateFirstColumn()
        End If

        ' Ctrl+A selects every row. Each selection fires ItemSelectionChanged, which ends in the
        ' multi-selection summary.
        If e.KeyCode = Keys.A And e.Control Then
            If lvTasks.Items.Count > 0 Then
                For Each item As ListViewItem In lvTasks.Items
                    item.Selected = True
                Next
            End If
        End If

    End Sub

    Private Sub lvTasks_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvTasks.MouseUp
        isSelecting = False
    End Sub

    Private Sub lvTasks_ItemCheck(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.ItemCheckEventArgs) _
                                Handles lvTasks.ItemCheck
        ' Guarded bulk changes pass through unchanged. Only clicks by the user are filtered below.
        If isFormLoadAllowItemCallFromControls Then Exit Sub

        ' isSelecting is set by ItemSelectionChanged and cleared by KeyDown, MouseUp, OK and Cancel.
        ' A check change that arrives between a selection change and the next key press or mouse
        ' release is therefore undone.
        If isSelecting Then e.NewValue = e.CurrentValue

        If Control.ModifierKeys And Keys.Shift Then
            If Control.ModifierKeys And Keys.Control Then
                e.NewValue = e.CurrentValue
            End If
        End If

        ' Holding Shift or Control, alone or together, keeps the current check state. A click used
        ' to extend a selection therefore never toggles a box.
        If Control.ModifierKeys And (Keys.Shift Or Keys.Control) Then
            e.NewValue = e.CurrentValue
        End If

    End Sub

    ''' <summary>
    ''' Loads the single selected row into the edit panel. With several rows selected, it disables
    ''' the top panel and summarises their shared options instead. The event fires for each row
    ''' whose selection changes, so the counts are read from the list's current state.
    ''' </summary>
    Private Sub lvTasks_ItemSelectionChanged( _
                                    ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) _
                                Handles lvTasks.ItemSelectionChanged

        Dim variationIndex As Integer
        Dim isMatchCaseChecked As Boolean
        Dim replaceIndex As Integer

        Try

            isSelecting = True

            If lvTasks.Items.Count > 0 And lvTasks.SelectedItems.Count = 1 Then
                tlpTop.Enabled = True

                ' Tag is the variation index, which is also the cmbActionType index because the
                ' combo is filled in VariationTypes order. Setting it first shows the matching
                ' fields through cmbActionType_SelectedIndexChanged.
                variationIndex = CInt(lvTasks.SelectedItems(0).Tag)
                cmbActionType.SelectedIndex = variationIndex

                Dim lvsi As ListViewItem = lvTasks.SelectedItems(0)

                If variationIndex = 0 Then
                    ' Option letters map to check boxes: a word beginning, w whole word, d all
                    ' variations, s skip control, c match characters. The letter m is the reverse,
                    ' since its presence means match case is off.
                    Dim AdvOptions As String = lvsi.SubItems(4).Text

                    If AdvOptions.Contains("a") Then
                        cbWordBegining.CheckState = CheckState.Checked
                    Else
                        cbWordBegining.CheckState = CheckState.Unchecked
                    End If

                    If AdvOptions.Contains("w") Then
                        cbWholeWord.CheckState = CheckState.Checked
                    Else
                        cbWholeWord.CheckState = CheckState.Unchecked
                    End If

                    If AdvOptions.Contains("d") Then
                        cbAllVariations.CheckState = CheckState.Checked
                    Else
                        cbAllVariations.CheckState = CheckState.Unchecked
                    End If

                    ' Changing cbMatchCase here fires cbMatchCase_CheckedChanged, which refills
                    ' cmbSelectNumber with the list that matches this row before the index is set
                    ' below.
                    If AdvOptions.Contains("m") Then
                        cbMatchCase.CheckState = CheckState.Unchecked
                        isMatchCaseChecked = False
                    Else
                        cbMatchCase.CheckState = CheckState.Checked
                        isMatchCaseChecked = True
                    End If

                    If AdvOptions.Contains("s") Then
                        cbSkipControl.CheckState = CheckState.Checked
                    Else
                        cbSkipControl.CheckState = CheckState.Unchecked
                    End If

                    If AdvOptions.Contains("c") Then
                        cbMatchCharacters.CheckState = CheckState.Checked
                    Else
                        cbMatchCharacters.CheckState = CheckState.Unchecked
                    End If

                    txtFind.Text = lvsi.SubItems(2).Text

                    ' A missing Tag leaves replaceIndex at 0, which means a literal replacement.
                    If lvsi.SubItems(3).Tag IsNot Nothing Then
                        Integer.TryParse(lvsi.SubItems(3).Tag.ToString(), replaceIndex)
                    End If

                    cmbSelectNumber.SelectedIndex = replaceIndex

                    ' The typed replacement is shown only when the mode takes literal text.
                    ' Examples: index 0 shows it, index 2 with "m" shows it, index 2 without "m"
                    ' clears it, and index 4 with "m" clears it.
                    If replaceIndex > 0 And Not ((replaceIndex < 3) And (isMatchCaseChecked = False)) Then
                        txtReplace.Text = String.Empty
                    Else
                        txtReplace.Text = lvsi.SubItems(3).Text
                    End If

                Else
                    ' Non-plain tasks keep their single input in the option column, so it is shown
                    ' in the expression box.
                    txtRegExpression.Text = lvsi.SubItems(4).Text

                End If

                txtFindDescr.Text = lvsi.SubItems(5).Text

                prepareBottomButtonPanel()
            Else
                ' clearActionPanel resets cmbActionType to Plain text, which makes the check boxes
                ' visible. showMultiSelectionData may then hide them again.
                clearActionPanel()

                If lvTasks.SelectedItems.Count > 1 Then
                    tlpTop.Enabled = False
                    showMultiSelectionData()
                End If
            End If
        Catch ex As Exception
            MsgBox("An error occured while reading task list.")
        End Try

    End Sub

    ''' <summary>
    ''' Counts each option letter over the selected plain-text rows only. A box becomes Unchecked
    ''' when no row has the option, Checked when all do, and Indeterminate otherwise. For example,
    ''' with 3 plain rows where 2 contain "w", cbWholeWord becomes Indeterminate. Match case is
    ''' reversed because "m" means off, so 0 rows with "m" gives Checked. An Indeterminate box later
    ''' lets ReadLvsiProperty keep each row's own letter.
    ''' </summary>
    Private Sub showMultiSelectionData()
        Dim optionCounts(5) As Integer
        Dim readItemCount As Integer = 0

        For Each lvSelected As ListViewItem In lvTasks.SelectedItems
            If CInt(lvSelected.Tag) = 0 Then
                readItemCount += 1

                Dim variations As String = lvSelected.SubItems(4).Text

                If variations.Contains("a") Then
                    optionCounts(0) += 1
                End If
                If variations.Contains("w") Then
                    optionCounts(1) += 1
                End If
                If variations.Contains("d") Then
                    optionCounts(2) += 1
                End If
                If variations.Contains("m") Then
                    optionCounts(3) += 1
                End If
                If variations.Contains("s") Then
                    optionCounts(4) += 1
                End If
                If variations.Contains("c") Then
                    optionCounts(5) += 1
                End If
            End If
        Next

        ' When the selection holds no plain-text rows, the check boxes are hidden because no
        ' option applies.
        If readItemCount > 0 Then
            If optionCounts(0) = 0 Then
                cbWordBegining.CheckState = CheckState.Unchecked
            Else
                If optionCounts(0) < readItemCount Then
                    cbWordBegining.CheckState = CheckState.Indeterminate
                Else
                    cbWordBegining.CheckState = CheckState.Checked
                End If
            End If

            If optionCounts(1) = 0 Then
                cbWholeWord.CheckState = CheckState.Unchecked
            Else
                If optionCounts(1) < readItemCount Then
                    cbWholeWord.CheckState = CheckState.Indeterminate
                Else
                    cbWholeWord.CheckState = CheckState.Checked
                End If
            End If

            If optionCounts(2) = 0 Then
                cbAllVariations.CheckState = CheckState.Unchecked
            Else
                If optionCounts(2) < readItemCount Then
                    cbAllVariations.CheckState = CheckState.Indeterminate
                Else
                    cbAllVariations.CheckState = CheckState.Checked
                End If
            End If

            If optionCounts(3) = 0 Then
                cbMatchCase.CheckState = CheckState.Checked
            Else
                If optionCounts(3) < readItemCount Then
                    cbMatchCase.CheckState = CheckState.Indeterminate
                Else
                    cbMatchCase.CheckState = CheckState.Unchecked
                End If
            End If

            If optionCounts(4) = 0 Then
                cbSkipControl.CheckState = CheckState.Unchecked
            Else
                If optionCounts(4) < readItemCount Then
                    cbSkipControl.CheckState = CheckState.Indeterminate
                Else
                    cbSkipControl.CheckState = CheckState.Checked
                End If
            End If

            If optionCounts(5) = 0 Then
                cbMatchCharacters.CheckState = CheckState.Unchecked
            Else
                If optionCounts(5) < readItemCount Then
                    cbMatchCharacters.CheckState = CheckState.Indeterminate
                Else
                    cbMatchCharacters.CheckState = CheckState.Checked
                End If
            End If
            flpCheckboxes.Visible = True

        Else
            flpCheckboxes.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Inserts a clone of each selected row, in selection order, directly after the last selected
    ''' row, then selects only the copies. For example, with rows 1 and 3 of 5 selected, the copies
    ''' land at positions 4 and 5, ahead of the old row 4. The caller renumbers the rows afterwards.
    ''' </summary>
    Private Sub DuplicateSelectedTasks()
        isFormLoadAllowItemCallFromControls = True

        Try
            If lvTasks.SelectedItems.Count > 0 Then
                Dim alist As New ArrayList
                Dim index1 As Integer = lvTasks.SelectedIndices(lvTasks.SelectedIndices.Count - 1) + 1

                For i As Integer = 0 To lvTasks.SelectedItems.Count - 1
                    Dim lvi = DirectCast(lvTasks.SelectedItems(i).Clone, ListViewItem)
                    lvTasks.Items.Insert(index1 + i, lvi)
                    alist.Add(index1 + i)
                Next

                lvTasks.SelectedIndices.Clear()
                For Each idx As Integer In alist
                    lvTasks.Items(idx).Selected = True
                Next

                lvTasks.Refresh()
                lvTasks.Focus()

                _hasUnsavedChanges = True
                prepareBottomButtonPanel()
            End If

        Catch ex As Exception
            MsgBox("Error during procedure of task group.")
        End Try

        isFormLoadAllowItemCallFromControls = False

    End Sub

    Private Sub RemoveSelectedTasks()
        ' Guarded so the removals do not trigger per-item check handling. The caller renumbers the
        ' remaining rows.
        isFormLoadAllowItemCallFromControls = True

        Try
            If lvTasks.SelectedItems.Count > 0 Then
                For Each lvsi As ListViewItem In lvTasks.SelectedItems
                    lvTasks.Items.Remove(lvsi)
                Next

                _hasUnsavedChanges = True

                prepareBottomButtonPanel()

            End If

        Catch ex As Exception
            MsgBox("An error occured attempting to remove tasks form list.")

        End Try
        isFormLoadAllowItemCallFromControls = False

    End Sub

    Private Sub btnNewSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        btnSaveTextTask_Click()
    End Sub

    ''' <summary>
    ''' The dialog suggests loadedFile, which holds a name without a folder, so the dialog chooses
    ''' the folder.
    ''' </summary>
    Private Sub btnSaveTextTask_Click()

        Dim result As DialogResult

        With sfdSave
            .Title = "Save the named task as..."
            .Filter = "Text task files (*.ttx)|*.ttx|" & _
                      "XML Files (*.xml)|*.xml|" & _
                      "All files (*.*)|*.*"

            .CheckPathExists = True
            .OverwritePrompt = True
            .FileName = loadedFile
            result = .ShowDialog
        End With

        ' An empty name or any result other than OK leaves the form untouched.
        If sfdSave.FileName <> String.Empty And result = DialogResult.OK Then

            SaveTextTaskAs(sfdSave.FileName)
            ' When SaveTextTaskAs reports failure, the title, file name and unsaved flag stay as
            ' they were, so the list still counts as unsaved.
            If Not isSaveSucceeded Then Exit Sub

            loadedFile = GetFileName(sfdSave.FileName)

            Me.Text = "Task list - " & loadedFile

            MsgBox(loadedFile + " is now saved.", MsgBoxStyle.Information)

            _hasUnsavedChanges = False
            prepareBottomButtonPanel()
        End If

    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        btnLoad_ClickEvent()
    End Sub

    ''' <summary>
    ''' Public entry point for loading. The result is True once a file was chosen and handed to
    ''' LoadTextTask; LoadTextTask's own result is not consulted here.
    ''' </summary>
    Public Function btnLoad_ClickEvent() As Boolean
        ' Declining the prompt returns False before any dialog is shown, so nothing changes.
        If _hasUnsavedChanges Then
            If MsgBox("You may have some changes to save! Make sure you save them now, otherwise they will be lost! Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Return False
            End If
        End If

        With ofdLoad
            .FileName = String.Empty
            .Title = "Load saved task object..."
            .Filter = "Text task files (*.ttx)|*.ttx|" & _
                              "XML Files (*.xml)|*.xml|" & _
                              "All files (*.*)|*.*"
            .CheckPathExists = True
            .CheckFileExists = True

        End With

        Dim isSuccesfullyLoaded As Boolean = False
        If ofdLoad.ShowDialog = DialogResult.OK Then
            If ofdLoad.FileName <> String.Empty Then
                ' Guarded so the rows added by LoadTextTask do not pass through the check
                ' filtering.
                isFormLoadAllowItemCallFromControls = True

                LoadTextTask(ofdLoad.FileName)
                isSuccesfullyLoaded = True

                isFormLoadAllowItemCallFromControls = False

                prepareBottomButtonPanel()

            End If
        End If

        Return isSuccesfullyLoaded

    End Function

    ''' <summary>
    ''' Returns its input unchanged.
    ''' </summary>
    Private Function LineCheckFind(ByVal line As String) As String

        Return line

    End Function

    ''' <summary>
    ''' Doubles a leading "&lt;", so "&lt;a" becomes "&lt;&lt;a". Empty text is returned as it is,
    ''' so line(0) is never read on an empty string.
    ''' </summary>
    Private Function LineCheckReplce(ByVal line As String) As String
        If line = String.Empty Then
            Return line
        End If

        If line(0) = "<" Then
            Return ("<" + line)
        Else
            Return line
        End If

    End Function

    ''' <summary>
    ''' Writes the list as UTF-16 XML. The root is text_task_list with a version attribute. Each row
    ''' becomes a variation element carrying its type name and enabled state. Plain-text rows get
    ''' item, replacement and regexp children, created variations get a regexp child with their
    ''' input, and any row with a note gets a note child. isSaveSucceeded tells the caller whether
    ''' the whole document was written.
    ''' </summary>
    Private Sub SaveTextTaskAs(ByVal file As String)
        isSaveSucceeded = False
        Try

            Dim xmlWriterSettings As New XmlWriterSettings()
            xmlWriterSettings.Encoding = System.Text.Encoding.Unicode
            ' Entitize writes carriage returns in the text as character references, so multi-line
            ' find and replace text keeps its line breaks when read back.
            xmlWriterSettings.NewLineHandling = NewLineHandling.Entitize
            xmlWriterSettings.Indent = True

            Using xmlWriter As XmlWriter = XmlWriter.Create(file, xmlWriterSettings)

                With xmlWriter
                    .WriteStartDocument()
                    'Node start
                    .WriteStartElement("text_task_list") 'Root XmlNode Start
                    .WriteAttributeString("version", "3.1.0")

                    Dim actionMenuData As SessionState.VariationData

                    For Each lvsi As ListViewItem In lvTasks.Items
                        Dim variationIndex As Integer = CInt(lvsi.Tag)

                        actionMenuData = AppState.VariationTypes.VariationProperty(variationIndex)

                        'Node start
                        .WriteStartElement("variation")
                        .WriteAttributeString("type", actionMenuData.VariationName)
                        .WriteAttributeString("enabled", lvsi.Checked.ToString)

                        If variationIndex = 0 Then
                            'Node start
                            .WriteStartElement("item")
                            ' xml:space="preserve" asks readers that honour it to keep the
                            ' whitespace in the find text.
                            .WriteAttributeString("xml", "space", Nothing, "preserve")

                            .WriteString(lvsi.SubItems(2).Text)
                            'Node close
                            .WriteEndElement()

                            'Node start
                            .WriteStartElement("replacement")
                            Dim replace As Integer = 0

                            If lvsi.SubItems(3).Tag IsNot Nothing Then
                                Integer.TryParse(lvsi.SubItems(3).Tag.ToString(), replace)
                            End If

                            ' The change attribute is written only for non-zero modes. Its absence
                            ' is read back as mode 0.
                            If replace > 0 Then
                                .WriteAttributeString("change", CStr(replace))
                            End If

                            ' And binds tighter than Or, so the text is written for mode 0, or for
                            ' modes 1 and 2 with "m". For example, mode 4 without "m" gives a
                            ' replacement element that holds only change="4".
                            If (replace = 0) Or (replace < 3) And lvsi.SubItems(4).Text.Contains("m") Then
                                If lvsi.SubItems(3).Text <> String.Empty Then
                                    .WriteAttributeString("xml", "space", Nothing, "preserve")
                                End If

                                .WriteString(lvsi.SubItems(3).Text)

                            End If
                            'Node close
                            .WriteEndElement()

                            'Node start
                            .WriteStartElement("regexp")
                            ' For plain-text rows, regexp holds the option letters such as "mc",
                            ' not a pattern.
                            .WriteString(lvsi.SubItems(4).Text)
                            'Node close
                            .WriteEndElement()

                        ElseIf actionMenuData.IsCreatedVariation Then
                            .WriteElementString("regexp", lvsi.SubItems(4).Text)

                        End If

                        If lvsi.SubItems(5).Text <> String.Empty Then
                            .WriteElementString("note", lvsi.SubItems(5).Text)
                        End If
                        'Node close
                        .WriteEndElement() 'End Main XmlNode
                    Next

                    .WriteEndElement() 'End root XmlNode
                    .Flush() 'Write xml document
                End With
            End Using
            ' Set only after the Using block has closed the writer, so an error while flushing or
            ' closing leaves it False.
            isSaveSucceeded = True

        Catch ex As Exception
            MsgBox("An error occured attempting to save the file. " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the list with the rows read from an XML task file. Any exception while parsing or
    ''' building rows hands the file to OpenTaskAsTextFile, and only when that also fails is the
    ''' error shown and False returned.
    ''' </summary>
    Public Function LoadTextTask(ByVal file As String) As Boolean
        Dim cvp As SessionState.VariationData
        Dim newLvsi As ListViewItem
        Dim xmlVariantXmlNode As XmlNode
        Dim ReplaceWith As Integer

        Try
            lvTasks.Items.Clear()

            ' cvp is a structure kept across nodes. A variation element without a type attribute
            ' therefore reuses the previous element's type, and one before any typed element is
            ' skipped because the name is still empty.
            cvp.VariationName = String.Empty

            Dim xmlDoc As XmlDocument = New XmlDocument()
            ' With no resolver, external resources named in the file are not fetched while
            ' loading.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(file)

            Dim xmlCurrentXmlNode As XmlNode = xmlDoc.DocumentElement

            Dim i As Integer = 0

            ' The loop reuses the root variable. ChildNodes is evaluated once, before the first
            ' iteration, so the loop still walks the root's children.
            For Each xmlCurrentXmlNode In xmlCurrentXmlNode.ChildNodes
                If Not xmlCurrentXmlNode Is Nothing Then

                    Dim xmlCAC As XmlAttributeCollection = xmlCurrentXmlNode.Attributes

                    If xmlCAC.Count > 0 Then
                        Dim xmlCA As XmlAttribute
                        Dim isEnabled As Boolean = True

                        For Each xmlCA In xmlCAC
                            If xmlCA.Name = "type" Then
                                ' The lookup uses the first attribute's value, not xmlCA, so
                                ' "type" has to come first, as SaveTextTaskAs writes it.
                                cvp = AppState.VariationTypes.VariationProperty(xmlCAC(0).Value)
                            End If

                            If xmlCA.Name = "enabled" Then
                                ' CBool accepts the "True" and "False" strings that
                                ' Boolean.ToString produced on save.
                                isEnabled = CBool(xmlCA.Value)
                            End If
                        Next

                        If cvp.VariationName <> String.Empty Then
                            newLvsi = New ListViewItem With {.Text = CStr(i)}
                            newLvsi.SubItems.Add(cvp.VariationName)
                            newLvsi.SubItems.Add(String.Empty)
                            newLvsi.SubItems.Add(String.Empty)
                            newLvsi.SubItems.Add(String.Empty)
                            newLvsi.SubItems.Add(String.Empty)
                            newLvsi.SubItems.Add(String.Empty)
                            ' The variation ID becomes the Tag, which every other method reads as
                            ' the variation index.
                            newLvsi.Tag = cvp.ID
                            newLvsi.Checked = isEnabled

                            If cvp.ID > 0 Then newLvsi.BackColor = Color.LightYellow

                            Dim isInnerTextPlainText As Boolean = True

                            ReplaceWith = 0

                            ' Like without wildcards is an exact name match, so only the regexp,
                            ' item, replacement and note children are read.
                            For Each xmlVariantXmlNode In xmlCurrentXmlNode.ChildNodes

                                If xmlVariantXmlNode.Name Like "regexp" Then
                                    newLvsi.SubItems(4).Text = xmlVariantXmlNode.InnerText

                                    ' For plain-text rows, an "m" in the option letters marks the
                                    ' replacement as expression-mode, which picks the display name
                                    ' list below.
                                    If xmlVariantXmlNode.InnerText.Contains("m") Then
                                        isInnerTextPlainText = False
                                    End If
                                End If

                                If cvp.ID = 0 Then

                                    If xmlVariantXmlNode.Name Like "item" Then
                                        newLvsi.SubItems(2).Text = xmlVariantXmlNode.InnerText
                                    End If

                                    If xmlVariantXmlNode.Name Like "replacement" Then
                                        If xmlVariantXmlNode.Attributes("change") IsNot Nothing Then
                                            ReplaceWith = CInt(xmlVariantXmlNode.Attributes("change").Value())
                                        Else
                                            ReplaceWith = 0
                                        End If

                                        ' The mode goes into the replace subitem's Tag, where
                                        ' ItemSelectionChanged, SaveTextTaskAs and PrepareFilters
                                        ' read it.
                                        newLvsi.SubItems(3).Tag = ReplaceWith
                                        newLvsi.SubItems(3).Text = xmlVariantXmlNode.InnerText

                                    End If

                                End If

                                If xmlVariantXmlNode.Name Like "note" Then
                                    newLvsi.SubItems(5).Text = xmlVariantXmlNode.InnerText
                                End If

                            Next

                            ' Rebuilds the display text that AddTasks would produce. For example,
                            ' mode 2 without "m" shows ShortOptionNames(2), mode 2 with "m" keeps
                            ' the saved text, and mode 5 with "m" shows OptionNames(5).
                            If ReplaceWith > 0 Then
                                If isInnerTextPlainText Then
                                    newLvsi.SubItems(3).Text = "<Plain text> " & ReplaceDefaults.ShortOptionNames(ReplaceWith) & "."
                                Else
                                    If ReplaceWith > 2 Then
                                        newLvsi.SubItems(3).Text = "<Plain text> " & ReplaceDefaults.OptionNames(ReplaceWith) & "."
                                    End If
                                End If
                            End If

                            lvTasks.Items.Add(newLvsi)

                            i = i + 1

                        End If

                    End If
                End If

            Next xmlCurrentXmlNode

            _hasUnsavedChanges = False
            prepareBottomButtonPanel()
            ' Only the name is kept, so the save dialog later opens on the name without the
            ' folder.
            loadedFile = GetFileName(file)

            Me.Text = "Task list - " & loadedFile

            Return True

        Catch ex As Exception
            If OpenTaskAsTextFile(file) Then
                Return True
            End If

            MsgBox("This file is empty, invalid, or doesn't exist. " & _
            ex.Message)

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Reads a line-based format in which "[Find]" starts a task and "[Replace]", "[Options]",
    ''' "[Note]" and "[End]" switch the section. For example, the lines [Find], foo, bar, [Replace],
    ''' baz, [End] give find "foo" + CRLF + "bar" and replacement "baz". Lines before the first
    ''' [Find] or after [End] are ignored. A section header before any [Find] makes taskIndex -1 an
    ''' array index, which throws and returns False.
    ''' </summary>
    Private Function OpenTaskAsTextFile(ByVal file As String) As Boolean
        Try
            Dim line As String
            Dim mode As Integer = 0
            Dim taskIndex As Integer = -1
            Dim findTexts, replaceTexts, optionTexts, noteTexts As String()

            Dim itemLVSI As ListViewItem

            ' The slots start as Nothing, which compares equal to String.Empty, so the first line
            ' of a section gets no leading line break.
            ReDim findTexts(0), replaceTexts(0), optionTexts(0), noteTexts(0)
            Using reader As New IO.StreamReader(file)
                Do Until reader.EndOfStream

                    line = reader.ReadLine

                    If line = "[Find]" Then
                        mode = 1
                        taskIndex += 1
                        ReDim Preserve findTexts(taskIndex)
                        ReDim Preserve replaceTexts(taskIndex)
                        ReDim Preserve optionTexts(taskIndex)
                        ReDim Preserve noteTexts(taskIndex)
                    ElseIf line = "[Replace]" Then
                        mode = 2
                    ElseIf line = "[Options]" Then
                        mode = 3
                    ElseIf line = "[Note]" Then
                        mode = 4
                    ElseIf line = "[End]" Then
                        mode = 0
                    Else
                        Select Case mode
                            Case 1
                                If findTexts(taskIndex) <> String.Empty Then
                                    findTexts(taskIndex) &= vbCrLf
                                End If
                                findTexts(taskIndex) &= line
                            Case 2
                                If replaceTexts(taskIndex) <> String.Empty Then
                                    replaceTexts(taskIndex) &= vbCrLf
                                End If
                                replaceTexts(taskIndex) &= line
                            ' Option and note lines are joined with no separator, unlike find and
                            ' replace text.
                            Case 3
                                optionTexts(taskIndex) &= line
                            Case 4
                                noteTexts(taskIndex) &= line
                        End Select
                    End If
                Loop
            End Using

            ' The list is cleared only after the whole file was read without error.
            Me.lvTasks.Items.Clear()

            If taskIndex > -1 Then
                For i As Integer = 0 To taskIndex
                    itemLVSI = New ListViewItem
                    itemLVSI.Text = CStr(i)
                    itemLVSI.SubItems.Add("Plain text")
                    itemLVSI.SubItems.Add(findTexts(i))
                    itemLVSI.SubItems.Add(replaceTexts(i))
                    itemLVSI.SubItems.Add(optionTexts(i))
                    itemLVSI.SubItems.Add(noteTexts(i))
                    Me.lvTasks.Items.Add(itemLVSI)
                    ' Every task from this format becomes a checked Plain text row. The replace
                    ' subitem gets no Tag, which later reads as mode 0.
                    itemLVSI.Tag = 0
                    itemLVSI.Checked = True
                Next
            End If

            ' A file without any [Find] section returns False and leaves the list empty.
            If lvTasks.Items.Count > 0 Then
                _hasUnsavedChanges = False
                prepareBottomButtonPanel()
                loadedFile = GetFileName(file)

                Me.Text = "Task list - " & loadedFile

                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Sub txtFind_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFind.TextChanged
        ' txtFind uses TextChanged while txtReplace uses TextUpdate. The latter fires for user
        ' edits, so setting txtReplace.Text in code does not reach the zoom window.
        UpdateLargeText(txtFind)
    End Sub

    Private Sub txtReplace_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReplace.TextUpdate
        UpdateLargeText(txtReplace)
    End Sub

    ''' <summary>
    ''' Copies the combo text only when the zoom window is open and linked to this same combo, so
    ''' the other field's window is never overwritten.
    ''' </summary>
    Private Sub UpdateLargeText(ByRef comboBox As EnterSubmitComboBox)
        If largeTextForm IsNot Nothing AndAlso largeTextForm.Visible AndAlso largeTextForm.LinkedControl Is comboBox Then
            largeTextForm.EditText.Text = comboBox.Text
        End If
    End Sub

    Private Sub ShowLargeText(ByRef comboBox As EnterSubmitComboBox)
        Dim isNewForm As Boolean = False

        ' A new window is needed when none exists, when the open one is linked to the other combo
        ' (it is closed first), or when the existing one is hidden. A visible window for the same
        ' combo is only activated.
        If largeTextForm Is Nothing Then
            isNewForm = True
        ElseIf largeTextForm.LinkedControl IsNot comboBox Then
            isNewForm = True
            If largeTextForm.Visible Then
                largeTextForm.Close()
            End If
        ElseIf Not largeTextForm.Visible Then
            isNewForm = True
        Else
            largeTextForm.Activate()
        End If

        If isNewForm Then
            largeTextForm = New ZoomText
            largeTextForm.LinkedControl = comboBox
            largeTextForm.Show(Me)
        End If
    End Sub

    Private Sub btnFindLarge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindLarge.Click
        ShowLargeText(txtFind)
        ' ShowLargeText always leaves largeTextForm set, so the title can be assigned straight
        ' away.
        largeTextForm.Text = "Find text"
    End Sub

    Private Sub btnReplaceLarge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplaceLarge.Click
        ShowLargeText(txtReplace)
        largeTextForm.Text = "Replacement text"
    End Sub

    ''' <summary>
    ''' With nothing selected, a new row is built from the panel. With one row selected, that row is
    ''' overwritten. With several selected, only the option letters of their plain-text rows are
    ''' rewritten from the check boxes.
    ''' </summary>
    Private Sub AddTasks()
        Dim newLvsi, selectedLVSI As ListViewItem
        Dim variations As String
        Dim cntActionIndex As Integer
        Dim changeType As Integer
        Dim actionMenuData As SessionState.VariationData
        Dim changeTypeText As String

        Try

            Dim lvsirowcount As Integer = 0

            If lvTasks.Items.Count > 0 Then
                lvsirowcount = lvTasks.SelectedItems.Count
            End If

            variations = String.Empty

            If lvsirowcount <= 1 Then

                cntActionIndex = cmbActionType.SelectedIndex
                actionMenuData = AppState.VariationTypes.VariationProperty(cntActionIndex)

                Dim findText As String = String.Empty
                changeTypeText = String.Empty
                Dim note As String = String.Empty

                If cntActionIndex = 0 Then

                    ' A plain-text task needs find text. Returning before any row is touched
                    ' leaves the list and the unsaved flag unchanged.
                    If txtFind.Text = String.Empty Then
                        MsgBox("You need to add something to find.")
                        Exit Sub
                    End If

                    findText = txtFind.Text
                    changeTypeText = txtReplace.Text
                    ' With no current options to fall back on, an Indeterminate box counts as not
                    ' set.
                    variations = ReadLvsiProperty(String.Empty)
                    changeType = cmbSelectNumber.SelectedIndex
                    Dim replaceWith As Boolean = True
                    If variations.Contains("m") Then
                        replaceWith = False
                    End If

                    ' Sets the replacement display text. Without "m", any mode above 0 shows
                    ' ShortOptionNames, such as "<Plain text> " and the name and a period. With
                    ' "m", modes 1 and 2 keep the typed text, and higher modes show OptionNames.
                    ' The same rule rebuilds the text in LoadTextTask.
                    If changeType > 0 Then
                        If replaceWith Then
                            changeTypeText = "<Plain text> " & ReplaceDefaults.ShortOptionNames(changeType) & "."
                        Else
                            If Not ((changeType = 1) Or (changeType = 2)) Then
                                changeTypeText = "<Plain text> " & ReplaceDefaults.OptionNames(changeType) & "."
                            End If
                        End If
                    End If

                ElseIf actionMenuData.IsCreatedVariation Then
                    ' Created variations store their typed input in the option column, where
                    ' PrepareFilters reads it as the rule's Replacement.
                    variations = txtRegExpression.Text

                    If variations = String.Empty Then
                        MsgBox("You are likelly to use advanced regular expressions, however, you did not add anything to input. " & actionMenuData.Description)
                        Exit Sub
                    End If

                    If actionMenuData.IsNumeric Then
                        ' For numeric types, "12" passes while "1.5" or "12a" is refused. Other
                        ' types take their input as it is.
                        If Not Integer.TryParse(variations, 0) Then
                            MsgBox("The input must be a whole number. " & actionMenuData.Description)
                            Exit Sub
                        End If
                    End If

                End If

                note = txtFindDescr.Text

                If lvsirowcount = 0 Then
                    isFormLoadAllowItemCallFromControls = True
                    newLvsi = New ListViewItem
                    newLvsi.SubItems.Add(actionMenuData.VariationName)
                    newLvsi.SubItems.Add(findText)
                    ' The replace mode rides in the subitem's Tag so it survives without showing
                    ' in the column text.
                    Dim lvsi2 As New ListViewItem.ListViewSubItem(newLvsi, changeTypeText) With {.Tag = changeType}
                    newLvsi.SubItems.Add(lvsi2)
                    newLvsi.SubItems.Add(variations)

                    newLvsi.SubItems.Add(note)

                    If cntActionIndex > 0 Then
                        newLvsi.BackColor = Color.LightYellow
                    End If
                    newLvsi.Tag = cntActionIndex
                    newLvsi.Checked = True

                    ' Plain rows are appended at the end. Other types are inserted before the
                    ' first plain row, because PrepareFilters refuses a RequiresFirst type placed
                    ' after a plain one. For example, rows [special, plain, plain] receive a new
                    ' special row at position 1, and a list with no plain row receives it at the
                    ' top.
                    If cntActionIndex = 0 Then
                        newLvsi.Text = CStr(lvTasks.Items.Count)
                        lvTasks.Items.Add(newLvsi)
                        clearActionPanel()
                    Else
                        Dim recognitionIndex As Integer = 0
                        For i As Integer = 0 To lvTasks.Items.Count - 1
                            If CInt(lvTasks.Items(i).Tag) = 0 Then
                                recognitionIndex = i
                                Exit For
                            End If
                        Next
                        lvTasks.Items.Insert(recognitionIndex, newLvsi)
                        renumerateFirstColumn()
                    End If
                    isFormLoadAllowItemCallFromControls = False
                Else
                    ' The row keeps its position even when its type changes, and its number stays
                    ' valid because nothing moves.
                    selectedLVSI = lvTasks.SelectedItems(0)
                    selectedLVSI.SubItems(1).Text = actionMenuData.VariationName
                    selectedLVSI.SubItems(2).Text = findText
                    selectedLVSI.SubItems(3).Text = changeTypeText
                    selectedLVSI.SubItems(3).Tag = changeType
                    selectedLVSI.SubItems(4).Text = variations
                    selectedLVSI.SubItems(5).Text = note

                    If cntActionIndex > 0 Then
                        selectedLVSI.BackColor = Color.LightYellow
                    Else
                        ' Nothing resets the background to the default colour, the opposite of the
                        ' yellow that marks non-plain tasks.
                        selectedLVSI.BackColor = Nothing
                    End If

                    selectedLVSI.Tag = cntActionIndex

                    selectedLVSI = Nothing

                End If
            Else
                For Each lvsi As ListViewItem In lvTasks.SelectedItems
                    If CInt(lvsi.Tag) = 0 Then
                        ' Each row's current letters are passed in, so Indeterminate boxes keep
                        ' that row's own setting.
                        variations = ReadLvsiProperty(lvsi.SubItems(4).Text)

                        lvsi.SubItems(4).Text = variations
                    End If
                Next
                showMultiSelectionData()
            End If

            _hasUnsavedChanges = True

            prepareBottomButtonPanel()

        Catch ex As Exception
            MsgBox("An error occured while creating a line at task list. " + ex.Message)
        End Try

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddTasks()
    End Sub

    Private Function ReadLvsiProperty(ByVal currentOptions As String) As String
        Dim variations As String = String.Empty

        ' Rebuilds the option letters from the check boxes. VB evaluates And before Or, so each
        ' test reads "Checked, or Indeterminate and currentOptions already has the letter", and an
        ' Indeterminate box keeps each task's own setting. For "m" the wanted state is Unchecked,
        ' since "m" marks match case off. Example: currentOptions "ms", cbMatchCase and
        ' cbSkipControl Indeterminate, cbMatchCharacters Checked and cbWordBegining Unchecked gives
        ' "msc".
        If cbMatchCase.CheckState = CheckState.Unchecked Or cbMatchCase.CheckState = CheckState.Indeterminate And currentOptions.Contains("m") Then
            variations &= "m"

            If cbSkipControl.CheckState = CheckState.Checked Or cbSkipControl.CheckState = CheckState.Indeterminate And currentOptions.Contains("s") Then
                variations &= "s"
            End If

            If cbMatchCharacters.CheckState = CheckState.Checked Or cbMatchCharacters.CheckState = CheckState.Indeterminate And currentOptions.Contains("c") Then
                variations &= "c"
            End If
        End If

        ' With match case Indeterminate, a row gets either the s and c group or the d and w group,
        ' depending on its own "m", and never both. The letters always come out in the order m, s,
        ' c, d, w, a.
        If cbMatchCase.CheckState = CheckState.Checked Or cbMatchCase.CheckState = CheckState.Indeterminate And Not currentOptions.Contains("m") Then
            If cbAllVariations.CheckState = CheckState.Checked Or cbAllVariations.CheckState = CheckState.Indeterminate And currentOptions.Contains("d") Then
                variations &= "d"
            End If

            If cbWholeWord.CheckState = CheckState.Checked Or cbWholeWord.CheckState = CheckState.Indeterminate And currentOptions.Contains("w") Then
                variations &= "w"
            End If
        End If

        If cbWordBegining.CheckState = CheckState.Checked Or cbWordBegining.CheckState = CheckState.Indeterminate And currentOptions.Contains("a") Then
            variations &= "a"
        End If

        Return Trim(variations)
    End Function

    ''' <summary>
    ''' Setting the action type to 0 fires cmbActionType_SelectedIndexChanged and shows the
    ''' plain-text fields. The check boxes keep their states.
    ''' </summary>
    Private Sub clearActionPanel()
        cmbActionType.SelectedIndex = 0
        cmbSelectNumber.SelectedIndex = 0

        txtRegExpression.Text = String.Empty
        txtFind.Text = String.Empty
        txtReplace.Text = String.Empty
        txtFindDescr.Text = String.Empty

        prepareBottomButtonPanel()
    End Sub

    Private Sub btnNewEraseAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelectNone.Click
        ' Clearing the selection fires ItemSelectionChanged for each row that was selected.
        lvTasks.SelectedItems.Clear()
        clearActionPanel()

    End Sub

    Private Sub btnSavedSearches_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSavedSearches.Click
        RegExLibFrm.REtxt.Text = txtFind.Text
        RegExLibFrm.RepTxt.Text = txtReplace.Text
        ' The panel check boxes are paired with the library dialog's boxes here, and the same
        ' pairing is read back below.
        RegExLibFrm.RE_CS_Chk.Checked = cbWordBegining.Checked
        RegExLibFrm.RE_Multi_Chk.Checked = cbAllVariations.Checked
        RegExLibFrm.RE_SL_Chk.Checked = cbWholeWord.Checked
        RegExLibFrm.WholeWordsChk.Checked = cbSkipControl.Checked
        RegExLibFrm.RegExModeChk.Checked = cbMatchCase.Checked
        RegExLibFrm.RegExList.MultiSelect = True

        ' Cleared so that closing the library without a pick leaves them Nothing.
        MainMod.RegExSel = Nothing
        MainMod.RegExRep = Nothing
        MainMod.RegExName = Nothing

        RegExLibFrm.ShowDialog(Me)

        ' Strings compare with Nothing as empty, so an empty returned find text counts as no pick.
        ' The returned values were cleared above for this test.
        If MainMod.RegExSel <> Nothing Then
            ' With several library entries picked, each becomes a new row appended after the
            ' existing ones. The rows are left unchecked and have no Tag, which reads as 0, so
            ' they count as plain text but are skipped by PrepareFilters until checked.
            If RegExLibFrm.RegExList.SelectedItems.Count > 1 Then
                If MsgBox("Do you want to add " & RegExLibFrm.RegExList.SelectedItems.Count & " selected items to the task list?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    For Each selectedItem As ListViewItem In RegExLibFrm.RegExList.SelectedItems
                        Dim newItem As New ListViewItem
                        newItem.Text = CStr(lvTasks.Items.Count)
                        ' Library columns are name, find, replace and flags; the flags are not
                        ' turned into option letters, so each task starts with none.
                        newItem.SubItems.Add("Plain text")
                        newItem.SubItems.Add(selectedItem.SubItems(1))
                        newItem.SubItems.Add(selectedItem.SubItems(2))
                        newItem.SubItems.Add(String.Empty)
                        newItem.SubItems.Add(selectedItem.Text)
                        lvTasks.Items.Add(newItem)
                    Next

                    _hasUnsavedChanges = True
                    clearActionPanel()
                    prepareBottomButtonPanel()
                End If
            Else
                ' A single pick only fills the panel, and AddTasks must still be used to create
                ' the row.
                txtFind.Text = MainMod.RegExSel
                txtReplace.Text = MainMod.RegExRep
                txtFindDescr.Text = MainMod.RegExName
                cbWordBegining.Checked = RegExLibFrm.RE_CS_Chk.Checked
                cbAllVariations.Checked = RegExLibFrm.RE_Multi_Chk.Checked
                cbWholeWord.Checked = RegExLibFrm.RE_SL_Chk.Checked
                cbSkipControl.Checked = RegExLibFrm.WholeWordsChk.Checked
                cbMatchCase.Checked = RegExLibFrm.RegExModeChk.Checked
            End If
        End If

        RegExLibFrm.RegExList.MultiSelect = False
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim picker As New FilePickerDialog

        If picker.ShowDialog() = DialogResult.OK Then
            ' The picker's RememberChoice value is passed on as the plain-text flag, so it decides
            ' whether imported rows get the "m" option.
            ImportTextFile(picker.SelectedFile, picker.RememberChoice)
        End If
    End Sub

    ''' <summary>
    ''' Appends one plain-text row for each line of the file, with the find text before the first
    ''' separator and the replacement after it. For example, "cat,dog" gives find "cat" and
    ''' replacement "dog", while for "a,b,c" the "c" is dropped. Lines whose first field is empty
    ''' are skipped. The rows get no Tag and no mode, which later read as plain text with mode 0.
    ''' </summary>
    Private Sub ImportTextFile(ByVal file As String, ByVal isPlainText As Boolean)
        Dim newItem As ListViewItem
        Dim parts As String()
        Dim line As String
        Dim importedCount As Integer
        Dim reader As IO.StreamReader
        Dim separator As String = ","
        importedCount = 0
        Dim fileEncoding As Encoding

        Try
            Me.Cursor = Cursors.WaitCursor
            isFormLoadAllowItemCallFromControls = True

            fileEncoding = ReadWriteFiles.GetFileEncoding(file, String.Empty)
            ' The encoding is detected first, and ReadWrite sharing lets the file be read while
            ' another program holds it open.
            reader = New IO.StreamReader(New IO.FileStream(file, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite), fileEncoding)

            Using reader
                line = reader.ReadLine()

                Do While line IsNot Nothing
                    ' Once a line contains a tab, the separator stays a tab for every later line,
                    ' including those that only use commas.
                    If line.Contains(vbTab) Then
                        separator = vbTab
                    End If

                    parts = Split(line, separator)

                    If parts.Length > 0 AndAlso parts(0) <> String.Empty Then
                        newItem = New ListViewItem
                        newItem.Text = CStr(lvTasks.Items.Count)
                        newItem.Checked = True
                        newItem.SubItems.Add("Plain text")
                        newItem.SubItems.Add(parts(0))

                        If parts.Length > 1 Then
                            newItem.SubItems.Add(parts(1))
                        Else
                            newItem.SubItems.Add(String.Empty)
                        End If

                        If Not isPlainText Then
                            newItem.SubItems.Add("m")
                        Else
                            newItem.SubItems.Add(String.Empty)
                        End If

                        newItem.SubItems.Add(String.Empty)
                        lvTasks.Items.Add(newItem)
                        importedCount += 1
                    End If

                    line = reader.ReadLine()
                Loop
            End Using

            MsgBox(file & ": " & importedCount & " task(s) imported.")

            If importedCount > 0 Then
                _hasUnsavedChanges = True
                clearActionPanel()
                prepareBottomButtonPanel()
                ' Selects the first row of the whole list, which may be an older row rather than
                ' an imported one.
                lvTasks.Items(0).Selected = True
            End If

        Catch ex As Exception
            MsgBox("An error occured while importing the file. " & ex.Message)
        End Try

        isFormLoadAllowItemCallFromControls = False
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Enables only the boxes whose letters ReadLvsiProperty can keep for this state: d and w when
    ''' match case is on, s and c when it is off, and all four when it is Indeterminate.
    ''' </summary>
    Private Sub cbMatchCase_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbMatchCase.CheckStateChanged
        If cbMatchCase.CheckState = CheckState.Checked Then
            lblFind.Text = "Find:"
            cbSkipControl.Enabled = False
            cbAllVariations.Enabled = True
            cbWholeWord.Enabled = True
            cbMatchCharacters.Enabled = False
        ElseIf cbMatchCase.CheckState = CheckState.Unchecked Then
            lblFind.Text = "Is:"
            cbSkipControl.Enabled = True
            cbAllVariations.Enabled = False
            cbWholeWord.Enabled = False
            cbMatchCharacters.Enabled = True
        Else
            lblFind.Text = String.Empty
            cbSkipControl.Enabled = True
            cbAllVariations.Enabled = True
            cbWholeWord.Enabled = True
            cbMatchCharacters.Enabled = True
        End If

    End Sub

    Private Sub cmbActionType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbActionType.SelectedIndexChanged
        ' Index 0, Plain text, shows the find, replace and option controls. Every other type shows
        ' only the single expression box.
        If cmbActionType.SelectedIndex = 0 Then
            lblFind.Visible = True
            lblReplace.Visible = True
            txtFind.Visible = True
            txtReplace.Visible = True
            cmbSelectNumber.Visible = True
            btnFindLarge.Visible = True
            btnReplaceLarge.Visible = True
            btnSavedSearches.Visible = True
            flpCheckboxes.Visible = True
            txtRegExpression.Visible = False
            lblRegExpression.Visible = False
        Else
            lblFind.Visible = False
            lblReplace.Visible = False
            txtFind.Visible = False
            txtReplace.Visible = False
            cmbSelectNumber.Visible = False
            btnFindLarge.Visible = False
            btnReplaceLarge.Visible = False
            btnSavedSearches.Visible = False
            flpCheckboxes.Visible = False
            txtRegExpression.Visible = True
            lblRegExpression.Visible = True

            Dim variations As SessionState.VariationData = AppState.VariationTypes.VariationProperty(cmbActionType.SelectedIndex)
            ' The expression box is editable only for created variations, and the others get it
            ' emptied, so AddTasks stores no input for them.
            lblRegExpression.Enabled = variations.IsCreatedVariation
            txtRegExpression.Enabled = variations.IsCreatedVariation
            If Not variations.IsCreatedVariation Then
                txtRegExpression.Text = String.Empty
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds AppState.TaskRules from the checked rows, in list order, with compiled Regex objects
    ''' for plain-text rows. Every row is checked before the result is returned, so each problem
    ''' produces its own message. It returns False on the first empty list, any invalid row or any
    ''' exception.
    ''' </summary>
    Private Function PrepareFilters() As Boolean
        Dim index As Integer
        Dim lvsi As ListViewItem
        Dim options As String
        Dim variation As SessionState.VariationData
        Dim isValid As Boolean
        Dim replaceIndex As Integer
        Dim isPlainText, isBuilt As Boolean

        Try
            index = 0
            isValid = True
            Dim fileNameParts As String()
            Dim variationIndex As Integer
            Dim isFirstVariation As Boolean = True

            ' Sized for every row, then trimmed to the number of checked rows at the end. With an
            ' empty list, ReDim to -1 gives an empty array before the early return.
            ReDim AppState.TaskRules(lvTasks.Items.Count - 1)

            If lvTasks.Items.Count = 0 Then
                Return False
            End If

            For Each lvsi In lvTasks.Items
                If lvsi.Checked Then
                    ' Starts True so non-plain rows, which build no regex, pass the check below.
                    isBuilt = True
                    variationIndex = CInt(lvsi.Tag)
                    variation = AppState.VariationTypes.VariationProperty(variationIndex)
                    AppState.TaskRules(index).VariationName = variation.VariationName
                    ' Index keeps the task's list position, since unchecked tasks leave gaps in
                    ' the TaskRules numbering.
                    AppState.TaskRules(index).Index = lvsi.Index

                    If variationIndex > 0 Then
                        If variation.IsCreatedVariation Then
                            AppState.TaskRules(index).Replacement = lvsi.SubItems(4).Text
                        End If

                        ' isFirstVariation turns False after the first checked plain row, so a
                        ' RequiresFirst type anywhere below a plain row is refused.
                        If variation.RequiresFirst And Not isFirstVariation Then
                            MsgBox("Task " & lvsi.Text & " must be placed before any plain text task.", MsgBoxStyle.Exclamation, variation.Description)
                            isValid = False
                        End If

                        ' The input is split at the comma, and each part is checked for characters
                        ' that are not allowed in file names. For example, "a/b,c" reports "/".
                        ' Exit For ends the check at the first bad character found.
                        If variation.VariationName = "Uppercases only" Then
                            fileNameParts = AppState.TaskRules(index).Replacement.Split(","c)

                            For Each invalidChar As Char In IO.Path.GetInvalidFileNameChars()
                                If fileNameParts(0).Contains(CStr(invalidChar)) Then
                                    MsgBox("The file name contains the invalid character """ & invalidChar & """.", MsgBoxStyle.Exclamation)
                                    isValid = False
                                    Exit For
                                End If

                                If UBound(fileNameParts) > 0 AndAlso fileNameParts(1).Contains(CStr(invalidChar)) Then
                                    MsgBox("The file name contains the invalid character """ & invalidChar & """ after the comma.", MsgBoxStyle.Exclamation)
                                    isValid = False
                                    Exit For
                                End If
                            Next
                        End If
                    Else
                        isPlainText = True
                        AppState.TaskRules(index).SearchPattern = lvsi.SubItems(2).Text
                        options = lvsi.SubItems(4).Text

                        If options.Contains("m") Then
                            isPlainText = False
                        End If

                        ' CInt of a missing Tag gives 0, so imported rows are treated as mode 0.
                        replaceIndex = CInt(lvsi.SubItems(3).Tag)

                        ' This is the same literal-text rule as in the panel: index 0, or 1 or 2
                        ' with match case off, keeps SubItems(3) as the ReplaceText.
                        If replaceIndex > 0 And Not (replaceIndex < 3 And Not isPlainText) Then
                            AppState.TaskRules(index).ReplaceText = String.Empty

                            If isPlainText Then
                                ApplyPatternMode(AppState.TaskRules(index), replaceIndex)
                            Else
                                ' Subtracting 4 turns an OptionNames index back into the
                                ' ShortOptionNames numbering, matching the shift in
                                ' cbMatchCase_CheckedChanged. For example, 7 becomes 3, the
                                ' lowercase evaluator, while 3 or 4 become -1 or 0 and set only
                                ' ReplaceMode.
                                ApplyPatternMode(AppState.TaskRules(index), replaceIndex - 4)
                            End If
                        Else
                            AppState.TaskRules(index).ReplaceText = lvsi.SubItems(3).Text
                        End If

                        ' With "m", the letters c, s and a feed ConvertPatternForMode. Without it,
                        ' a, w and d become match case, Singleline and Multiline in
                        ' BuildRegexOptions.
                        If Not isPlainText Then
                            isBuilt = ConvertPatternForMode(AppState.TaskRules(index).SearchPattern, AppState.TaskRules(index).ReplaceText, AppState.TaskRules(index).Options, options.Contains("c"), options.Contains("s"), options.Contains("a"), replaceIndex)
                        Else
                            isBuilt = BuildRegexOptions(AppState.TaskRules(index).SearchPattern, AppState.TaskRules(index).ReplaceText, AppState.TaskRules(index).Options, options.Contains("a"), options.Contains("w"), options.Contains("d"), False)
                        End If

                        isFirstVariation = False

                        If isBuilt Then
                            ' The Regex constructor can throw on a bad option combination. The
                            ' catch below then reports it and returns False.
                            AppState.TaskRules(index).Matcher = New Regex(AppState.TaskRules(index).SearchPattern, AppState.TaskRules(index).Options)
                        End If
                    End If

                    If Not isBuilt Then
                        MsgBox("Task " & lvsi.Text & " contains an invalid expression.")
                        isValid = False
                    End If

                    index += 1
                End If
            Next

            ' Shrinks the array to the checked rows. When none are checked, this gives an empty
            ' array and the result is still True.
            ReDim Preserve AppState.TaskRules(index - 1)
            Return isValid

        Catch ex As Exception
            MsgBox("An error occured while preparing the task list. " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only ever sets flags to True and never clears them, so it expects a freshly ReDim'd rule.
    ''' Modes 3 to 5 install a match evaluator. Any other value sets ReplaceMode alone.
    ''' </summary>
    Private Sub ApplyPatternMode(ByRef rule As ReplaceDefaults.RegexRule, ByVal replaceMode As Integer)
        ' The raw value is stored even when no case below matches it, because ApplyTaskList reads
        ' ReplaceMode to decide which rules become batch pairs.
        rule.ReplaceMode = replaceMode
        Select Case rule.ReplaceMode

            Case 1
                rule.ReplaceWithFileName = True

            Case 2
                rule.ReplaceWithFilePath = True

            Case 3
                rule.Evaluator = AddressOf RegexTextHelper.LowerMatchValue
                rule.UseEvaluator = True

            Case 4
                rule.Evaluator = AddressOf RegexTextHelper.UpperMatchValue
                rule.UseEvaluator = True

            Case 5
                rule.Evaluator = AddressOf RegexTextHelper.ProperCaseMatchValue
                rule.UseEvaluator = True

        End Select
    End Sub

    ''' <summary>
    ''' Prepares a pattern and replacement for expression tasks and returns the option set through
    ''' the ByRef arguments. Compiled is always included, and IgnoreCase is added when
    ''' matchCaseCheck is False. The culture and ECMAScript settings come from MainMod. The pattern
    ''' is checked by FindReplace.TestReg unless usingGlobalString is True, and PrepareFilters
    ''' always passes False.
    ''' </summary>
    Friend Shared Function BuildRegexOptions(ByRef myPattern As String, _
                                ByRef myReplaceString As String, _
                                ByRef optionsCombination As RegexOptions, _
                                ByVal matchCaseCheck As Boolean, _
                                ByVal singleLineCheck As Boolean, _
                                ByVal multiLineCheck As Boolean, _
                                ByVal usingGlobalString As Boolean) As Boolean
        ' Both strings are rewritten in place, so the caller's rule holds the processed forms that
        ' the Regex constructor and the batch arrays use.
        myPattern = FindReplace.NormalizeIndented(myPattern)
        myReplaceString = FindReplace.ReplaceSpecialChars(myReplaceString)

        optionsCombination = RegexOptions.Compiled

        If Not matchCaseCheck Then
            optionsCombination = optionsCombination Or RegexOptions.IgnoreCase 'insensitive case
        End If

        If singleLineCheck Then
            'The period (.) matches any character, \n included
            optionsCombination = optionsCombination Or RegexOptions.Singleline
        End If

        If multiLineCheck Then
            ' ^ will match right after any \n and $ will match right before a \n
            optionsCombination = optionsCombination Or RegexOptions.Multiline
        End If

        If MainMod.CultureInvariant Then
            optionsCombination = optionsCombination Or RegexOptions.CultureInvariant
        End If

        ' In .NET, ECMAScript may only be combined with IgnoreCase, Multiline and Compiled. With
        ' Singleline or CultureInvariant also set, the Regex constructor throws
        ' ArgumentOutOfRangeException, which the caller's catch reports.
        If MainMod.ECMACompatible Then
            'Does ECMA compliant JavaScript style matching
            optionsCombination = optionsCombination Or RegexOptions.ECMAScript
        End If

        ' The pattern is only checked here; the Regex object itself is built by the caller.
        If usingGlobalString Then
            'global string specified by the user
            Return True
        Else
            Return FindReplace.TestReg(myPattern)
        End If


    End Function

    'Does the preliminary work with the pattern and replacement strings
    Private Function ConvertPatternForMode(ByRef myPattern As String, _
                        ByRef myReplaceString As String, _
                        ByRef theseOptions As RegexOptions, _
                        ByVal prettyPrint As Boolean, _
                        ByVal wrapPattern As Boolean, _
                        ByVal matchCase As Boolean, _
                        ByVal replaceCase As Integer) As Boolean

        ' Turns the find text into an escaped pattern and sets the replacement for the chosen
        ' mode. With prettyPrint, the text is first stripped of one resolved substring, and a
        ' resolved separator is placed between every pair of characters, so "abc" becomes a,
        ' separator, b, separator, c. Escaping follows, and wrapPattern then puts the same
        ' resolved string at both ends. The mode adjusts the pattern and replacement further.
        Dim tempString As String
        Dim myIndex As Integer

        If prettyPrint = True Then

            tempString = myPattern.Replace(StringResolver.ResolveString(918939515), String.Empty)
            myPattern = String.Empty

            For myIndex = 0 To tempString.Length - 1
                If myIndex < tempString.Length - 1 Then
                    myPattern = myPattern & tempString(myIndex) & StringResolver.ResolveString(918939506)
                Else
                    myPattern = myPattern & tempString(myIndex)
                End If
            Next
        End If

        ' Escaping runs after the separators are inserted, and the prettyPrint replacement below
        ' runs afterwards on the escaped result.
        myPattern = FindReplace.AddEscapeChars(myPattern)

        If prettyPrint = True Then
            myPattern = myPattern.Replace(StringResolver.ResolveString(918937736), StringResolver.ResolveString(918939506))
        End If


        If wrapPattern = True Then
            myPattern = StringResolver.ResolveString(918917102) & myPattern & StringResolver.ResolveString(918917102)
        End If

        If myReplaceString IsNot Nothing Then myReplaceString = myReplaceString.Replace(StringResolver.ResolveString(918937756), StringResolver.ResolveString(918937748))

        Select Case replaceCase

            ' Modes 1 and 2 wrap the pattern in the same prefix and suffix. Mode 1 appends a
            ' resolved string to the replacement, and mode 2 puts it in front.
            Case 1
                myPattern = StringResolver.ResolveString(918937771) + myPattern + StringResolver.ResolveString(918937763)
                myReplaceString = myReplaceString + StringResolver.ResolveString(918937787)

            Case 2
                myPattern = StringResolver.ResolveString(918937771) + myPattern + StringResolver.ResolveString(918937763)
                myReplaceString = StringResolver.ResolveString(918937787) + myReplaceString

            Case 3
                myReplaceString = String.Empty

            Case 4
                ' One space for each character of the final pattern, counted after all the edits
                ' above, so a 7-character pattern gives 7 spaces.
                myReplaceString = Space(Len(myPattern))

            Case 5, 6
                myReplaceString = String.Empty
        End Select

        ' Unlike BuildRegexOptions, no culture or ECMAScript flags are added on this path.
        theseOptions = RegexOptions.Compiled

        If Not matchCase Then
            theseOptions = theseOptions Or RegexOptions.IgnoreCase 'insensitive case
        End If

        Return FindReplace.TestReg(myPattern)
    End Function

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        isSelecting = False
        ApplyTaskList()
    End Sub

    ''' <summary>
    ''' Public so callers outside the form can apply the list. On success it rebuilds
    ''' MainMod.BatchFT, BatchRT and BatchRXOpts from the plain rules with ReplaceMode below 1,
    ''' updates RepForm's batch label, and closes the dialog with OK. On failure it returns False
    ''' and the form stays open.
    ''' </summary>
    Public Function ApplyTaskList() As Boolean
        Dim statusText As String
        Dim i As Integer
        Dim specialCount As Integer
        Dim pairIndex As Integer

        If PrepareFilters() Then
            ' Resetting BatchFT makes the first pair land at index 1. BatchRT and BatchRXOpts are
            ' resized to the same length by the ReDim Preserve below.
            MainMod.BatchFT = Nothing
            For i = 0 To AppState.TaskRules.Length - 1
                If AppState.TaskRules(i).VariationName <> "Plain text" Then
                    specialCount += 1
                ElseIf AppState.TaskRules(i).ReplaceMode < 1 Then
                    ' Process runs one find/replace pair per index from 1 on. Special tasks and
                    ' the file name, path and case modes (ReplaceMode 1 to 5) have no such pair.
                    pairIndex = If(MainMod.BatchFT Is Nothing, 1, MainMod.BatchFT.Length)
                    ReDim Preserve MainMod.BatchFT(pairIndex), MainMod.BatchRT(pairIndex), MainMod.BatchRXOpts(pairIndex)
                    MainMod.BatchFT(pairIndex) = AppState.TaskRules(i).SearchPattern
                    ' Process applies the special-character rules to each pair, so an expression task
                    ' (without the "m" option) hands on its replacement as typed.
                    With lvTasks.Items(AppState.TaskRules(i).Index)
                        MainMod.BatchRT(pairIndex) = If(.SubItems(4).Text.Contains("m"), AppState.TaskRules(i).ReplaceText, .SubItems(3).Text)
                    End With
                    MainMod.BatchRXOpts(pairIndex) = AppState.TaskRules(i).Options
                End If
            Next

            statusText = "Task list: " & loadedFile & vbCrLf

            If specialCount > 0 Then
                statusText = statusText & specialCount.ToString() & " special task(s), "
            End If

            ' The replacement count includes plain rules with modes 1 to 5, even though they get
            ' no batch pair. For example, 5 rules with 2 special ones give "2 special task(s), 3
            ' replacement task(s)".
            statusText = statusText & (AppState.TaskRules.Length - specialCount) & " replacement task(s)"

            With RepForm
                .BatchLbl.Text = statusText
                .TabControl2.SelectedIndex = 3
                .UpdateButtonStates()
            End With

            ' A dialog result rather than Close keeps the list for the next opening; Hide would
            ' leave RepForm disabled under Mono.
            Me.DialogResult = DialogResult.OK
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub btnFindReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindReplace.Click
        ' The shared FindReplaceTarget value is set before the form opens, on both the Show and
        ' the BringToFront paths.
        AppState.FindReplaceTarget = 1

        If FindReplaceForm.Visible Then
            FindReplaceForm.BringToFront()
        Else
            FindReplaceForm.Show(Me)

            ' The form's fields are filled from the panel only when both are empty, so text
            ' already entered there is kept.
            If FindReplaceForm.PatternBox.Text = String.Empty And FindReplaceForm.ReplacementBox.Text = String.Empty Then
                With FindReplaceForm
                    .PatternBox.Text = txtFind.Text
                    .ReplacementBox.Text = txtReplace.Text
                    .RegexCheck.Checked = cbAllVariations.Checked
                    .MatchCaseCheck.Checked = cbMatchCase.Checked
                    .WholeWordCheck.Checked = cbWholeWord.Checked
                End With
            End If
        End If
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' FindFrm searches lvTasks directly in list mode, and Using disposes it once the dialog
        ' closes.
        Using dialog As New FindFrm
            dialog.ListMode = True
            dialog.lv = lvTasks
            dialog.ShowDialog(Me)
        End Using
    End Sub

    Private Sub btnSelectInverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectInverse.Click
        Try
            ' Guarded so lvTasks_ItemCheck does not undo the toggles, and so ItemChecked skips a
            ' refresh for each row.
            isFormLoadAllowItemCallFromControls = True

            For Each li As ListViewItem In lvTasks.Items
                li.Checked = Not li.Checked
            Next

            isFormLoadAllowItemCallFromControls = False

            _hasUnsavedChanges = True

            prepareBottomButtonPanel()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' And binds tighter than Or, so the replacement box is disabled for any mode above 0 with
    ''' match case on, or above 2 with it off. For example, with match case on, index 1 disables it;
    ''' with match case off, index 2 keeps it enabled and index 3 disables it. This is the same
    ''' literal-text rule used when saving and preparing rules.
    ''' </summary>
    Private Sub cmbSelectNumber_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSelectNumber.SelectedIndexChanged
        If cbMatchCase.Checked And cmbSelectNumber.SelectedIndex > 0 Or _
        Not cbMatchCase.Checked And cmbSelectNumber.SelectedIndex > 2 Then
            txtReplace.Enabled = False
            btnReplaceLarge.Enabled = False
        Else
            txtReplace.Enabled = True
            btnReplaceLarge.Enabled = True
        End If

    End Sub

    Private Sub cbMatchCase_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbMatchCase.CheckedChanged
        ' Read before Items.Clear, which resets SelectedIndex to -1.
        Dim variationSelected As Integer = cmbSelectNumber.SelectedIndex

        If cbMatchCase.Checked Then
            cmbSelectNumber.Items.Clear()

            For Each item As String In ReplaceDefaults.ShortOptionNames
                cmbSelectNumber.Items.Add(item)
            Next

            If variationSelected = 0 Then
                cmbSelectNumber.SelectedIndex = 0

            Else
                ' OptionNames sits 4 positions further than ShortOptionNames for the same choice.
                ' For example, 6 becomes 2, and 3 would become -1, which is clamped to the plain
                ' text choice at 0.
                variationSelected = variationSelected - 4
                If variationSelected < 0 Then variationSelected = 0

                cmbSelectNumber.SelectedIndex = variationSelected

            End If
        Else
            cmbSelectNumber.Items.Clear()

            For Each item As String In ReplaceDefaults.OptionNames
                cmbSelectNumber.Items.Add(item)
            Next

            If variationSelected = 0 Then
                cmbSelectNumber.SelectedIndex = 0
            Else
                ' The reverse shift, so short index 2 becomes 6. Index 0 stays 0 in both lists.
                cmbSelectNumber.SelectedIndex = variationSelected + 4
            End If

        End If
    End Sub
End Class
