' Handles the events of a search-and-replace window whose results sit in a list view: each row
' holds a file name in its text and a folder in sub-item 1, and the two are joined with
' Path.Combine whenever a row must be opened, rerun, copied or shown in Explorer. Check-state
' handlers keep AutoStartCheckBox in step with the rows they check or uncheck. Many input events
' only mark AppState.FileCacheUpToDate False so the next search treats the file cache as stale.
' HasConflict is flipped by TogglePause and read by RunOrResume and UpdateControlStates, which
' pick the next search path and the apply button image from it. A single PreviewForm is kept in
' OpenDetailForm and bound to one of four combo boxes at a time.
Imports System.IO


Partial Friend NotInheritable Class MainForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The one preview window in use; ShowDetailForm replaces it with a new instance whenever it is
    ''' missing, hidden or bound to a different input.
    ''' </summary>
    Public OpenDetailForm As PreviewForm
    ''' <summary>
    ''' When True, RunOrResume reruns the selected result instead of starting a file search, and the
    ''' apply button shows GetBitmap14 rather than GetBitmap13.
    ''' </summary>
    Public HasConflict As Boolean

    Public Sub ExportListToFile(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim enclosingChar As String = Chr(34)
        ' Holds the number of the open output file so the Catch block can close it; FreeFile never
        ' returns 0, so 0 means nothing is open.
        Dim openFileNo As Integer = 0
        Try
            If ResultList.Items.Count = 0 Then
                MsgBox("No results to export!")
            Else
                With GetSaveDialog
                    .Filter = "CSV files|*.csv"
                    .CheckPathExists = True
                    .OverwritePrompt = True
                End With
                If GetSaveDialog.ShowDialog() = DialogResult.OK Then
                    Dim i, j As Integer
                    Dim fileNo As Integer = FreeFile()
                    FileOpen(fileNo, GetSaveDialog.FileName, OpenMode.Output)
                    openFileNo = fileNo
                    ' The header row joins the column captions with commas and adds no trailing
                    ' comma after the last column.
                    For i = 0 To ResultList.Columns.Count - 1
                        Print(fileNo, ResultList.Columns.Item(i).Text)
                        If i < ResultList.Columns.Count - 1 Then Print(fileNo, ",")
                    Next
                    ' Printing an empty line ends the current output line, which closes the header
                    ' row or the data row.
                    PrintLine(fileNo, String.Empty)
                    For i = 0 To ResultList.Items.Count - 1
                        ' Cells are wrapped in double quotes, their own quotes doubled, but the
                        ' header row is written bare.
                        Print(fileNo, enclosingChar & ResultList.Items(i).Text.Replace(enclosingChar, enclosingChar & enclosingChar) & enclosingChar)
                        ' Sub-item 0 is the item's own text, written above, so this starts at 1;
                        ' rows take their cell count from their own sub-items, not from the
                        ' header.
                        For j = 1 To ResultList.Items(i).SubItems.Count - 1
                            ' A cell holding He said "hi" is written as "He said ""hi""",
                            ' following the usual CSV quoting.
                            Print(fileNo, "," & enclosingChar & ResultList.Items(i).SubItems(j).Text.Replace(enclosingChar, enclosingChar & enclosingChar) & enclosingChar)
                        Next
                        PrintLine(fileNo, String.Empty)
                    Next
                    FileClose(fileNo)
                    ' Reset after a successful close so that an exception from the message box
                    ' below does not close the same file number a second time.
                    openFileNo = 0
                    MsgBox(GetSaveDialog.FileName & " file has been created successfully!", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            If openFileNo <> 0 Then
                Try
                    ' Errors while closing are swallowed so the original exception message is
                    ' still the one shown.
                    FileClose(openFileNo)
                Catch
                End Try
            End If
            MsgBox("Error when exporting to file: " & ex.Message)
        End Try
    End Sub

    Private Sub OnCancelClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Stopping is signalled in two places, the worker's cancellation flag and the shared
        ' AppState flag, so code that polls either one sees the request.
        Worker.CancelAsync()
        AppState.StopRequested = True
    End Sub

    Private Sub OnClearPathClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' An empty path is passed to LoadFile to clear the loaded location.
        Call LoadFile(String.Empty)
    End Sub

    Private Sub OpenFocusedItem(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' With no focused item, FocusedItem is Nothing and this throws, which lands in the
            ' Catch and shows the message; if both parts are empty, Path.Combine returns an empty
            ' string and nothing is opened.
            Dim filePath As String = Path.Combine(ResultList.FocusedItem.SubItems(1).Text, ResultList.FocusedItem.Text)
            If filePath <> String.Empty Then
                Call ShellHelper.OpenShellTarget(filePath, Me.Handle)
            End If
        Catch
            MsgBox("Cannot open containing folder.")
        End Try
    End Sub

    Public Sub RunOrResume()
        ' TogglePause clears HasConflict before calling this, so from there it always takes the
        ' PrepareFileSearch branch.
        If HasConflict Then
            StartSelected(False)
        Else
            TextSearchHelper.PrepareFileSearch(True, Nothing, False)
        End If
    End Sub

    Private Sub TogglePause(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Each click flips HasConflict and swaps the apply button image, using the same image
        ' pairing that UpdateControlStates applies.
        If HasConflict Then
            HasConflict = False
            GetApplyButton.Image = ImageResources.GetBitmap13()
            RunOrResume()
        Else
            HasConflict = True
            Call StartSelected(False)
            GetApplyButton.Image = ImageResources.GetBitmap14()
        End If
    End Sub

    Private Sub RestartRun(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call StartSelected(True)
    End Sub

    ''' <summary>
    ''' Works only when exactly one result is selected. Search options are read into a new
    ''' OperationState, and a False return from ReadSearchOptions aborts without a message. When sb
    ''' is True, the hit window is reset to start at hit 1 with AppState.LinePreview as its limit
    ''' before the search runs.
    ''' </summary>
    Private Sub StartSelected(ByVal sb As Boolean)
        Try
            If ResultList.SelectedItems.Count = 1 Then
                Dim doc As ReplaceDefaults.OperationState = New ReplaceDefaults.OperationState

                If SearchController.ReadSearchOptions(doc) = False Then Exit Sub

                If sb Then
                    TextSearchHelper.StartHit = 1
                    TextSearchHelper.HitLimit = AppState.LinePreview
                End If

                ' Replacement is forced on whatever the options said, and single-file scope is
                ' refused here, matching the apply button that UpdateControlStates disables for
                ' that scope.
                doc.ShowReplacements = True
                doc.Replace = True
                If doc.SearchType = ReplaceDefaults.SearchScope.SingleFile Then Exit Sub

                Call TextSearchHelper.PrepareFileSearch(False, doc, False)

            End If
        Catch
            MsgBox("Cannot refresh.")
        End Try
    End Sub

    Private Sub RunFocusedItem(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim filePath As String = Path.Combine(ResultList.FocusedItem.SubItems(1).Text, ResultList.FocusedItem.Text)
            If filePath <> String.Empty Then
                ' Differs from RunFocusedItemAlternate only in the two Boolean flags passed to
                ' RunFileSearch, here True then False.
                Call TextSearchHelper.RunFileSearch(filePath, True, False)
            End If
        Catch
            MsgBox("Cannot refresh.")
        End Try
    End Sub

    Private Sub RunFocusedItemAlternate(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim filePath As String = Path.Combine(ResultList.FocusedItem.SubItems(1).Text, ResultList.FocusedItem.Text)
            If filePath <> String.Empty Then
                ' The flags are swapped relative to RunFocusedItem; the error text ties this
                ' variant to a new window.
                Call TextSearchHelper.RunFileSearch(filePath, False, True)
            End If
        Catch
            MsgBox("Cannot open in New Window.")
        End Try
    End Sub

    Private Sub BrowseAndLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The focused row's path only decides whether the dialog opens; the file chosen in the
        ' dialog is what gets loaded.
        If ResultList.FocusedItem Is Nothing Then Exit Sub
        Dim selectedResult As String = Path.Combine(ResultList.FocusedItem.SubItems(1).Text, ResultList.FocusedItem.Text)
        ' A String compared with = Nothing is also True for an empty string, so an empty combined
        ' path exits too. With no focused item the sub exits before the line above.
        If selectedResult = Nothing Then Exit Sub
        With GetOpenDialog
            .FileName = String.Empty
            .Filter = "(*.*)|*.*"
            .Title = "Select the new search location"
            .InitialDirectory = AppState.LastOpenedFile
            .CheckFileExists = True
            If GetOpenDialog.ShowDialog() = DialogResult.OK AndAlso GetOpenDialog.FileName <> Nothing Then
                ' Stored before loading so that ReloadLastFile reopens this file and the next
                ' dialog starts from it.
                AppState.LastOpenedFile = GetOpenDialog.FileName
                Call LoadFile(AppState.LastOpenedFile)
            End If
        End With
    End Sub

    Private Sub ReloadLastFile(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call LoadFile(AppState.LastOpenedFile)
    End Sub

    Private Sub OpenFocusedExternally(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Open the result's location in a Windows Explorer window.
        Try
            Dim filePath As String = Path.Combine(ResultList.FocusedItem.SubItems(1).Text, ResultList.FocusedItem.Text)
            If filePath <> String.Empty Then
                Dim psi As New ProcessStartInfo
                psi.FileName = "explorer.exe"
                psi.UseShellExecute = True
                psi.WindowStyle = ProcessWindowStyle.Normal
                ' The /select switch opens the containing folder with the item highlighted; the
                ' quotes keep a path with spaces as one argument.
                psi.Arguments = String.Format("/select,""{0}""", filePath)
                Process.Start(psi)
            End If
        Catch
            MsgBox("Cannot open location in Windows Explorer Window.", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub CheckSelectedItems(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Check all selected listview items.
        For j As Integer = 0 To ResultList.Items.Count - 1
            If ResultList.Items(j).Selected Then
                ResultList.Items(j).Checked = True
            End If
        Next
        ' Enabled and ticked even when no row was selected, so nothing actually became checked.
        AutoStartCheckBox.Enabled = True
        AutoStartCheckBox.CheckState = CheckState.Checked
    End Sub

    Private Sub UncheckSelectedItems(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Uncheck all selected listview items.

        Dim checked As Boolean
        For j As Integer = 0 To ResultList.Items.Count - 1
            If ResultList.Items(j).Selected Then ResultList.Items(j).Checked = False
            ' Counts every checked row, including unselected ones, so the check box is disabled
            ' only when no row anywhere remains checked.
            If ResultList.Items(j).Checked Then checked = True
        Next
        If checked = False Then
            AutoStartCheckBox.Enabled = False
            Exit Sub
        End If
        AutoStartCheckBox.Enabled = True
    End Sub

    Private Sub ToggleFocusedCheck(ByVal sener As System.Object, ByVal e As System.EventArgs)
        ' Check/uncheck the focused item.

        If ResultList.FocusedItem Is Nothing Then Exit Sub
        Dim currItemIdx As Integer = ResultList.FocusedItem.Index
        ' Unchecking the last checked row disables AutoStartCheckBox; unchecking while others stay
        ' checked leaves it as it was; checking a row enables and ticks it.
        If currItemIdx >= 0 Then
            If ResultList.Items(currItemIdx).Checked Then
                ResultList.Items(currItemIdx).Checked = False
                Dim anyChecked As Boolean = False

                ' Check if any item is still checked.
                For i As Integer = 0 To ResultList.Items.Count - 1
                    If ResultList.Items(i).Checked Then
                        anyChecked = True
                        Exit For
                    End If
                Next
                If anyChecked = False Then
                    AutoStartCheckBox.Enabled = False
                    Exit Sub
                End If
            Else
                ResultList.Items(currItemIdx).Checked = True
                AutoStartCheckBox.Enabled = True
                AutoStartCheckBox.CheckState = CheckState.Checked
            End If
        End If
    End Sub

    Private Sub InvertAllChecks(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Despite its name, this becomes True when at least one row goes from unchecked to
        ' checked. Example: rows checked, unchecked, checked become unchecked, checked, unchecked,
        ' the flag is True, and the check box is enabled.
        Dim isAllUnchecked As Boolean

        For j As Integer = 0 To ResultList.Items.Count - 1
            If ResultList.Items(j).Checked Then
                ResultList.Items(j).Checked = False
            Else
                ResultList.Items(j).Checked = True
                isAllUnchecked = True
            End If
        Next
        If isAllUnchecked = False Then
            AutoStartCheckBox.Enabled = False
            Exit Sub
        End If
        AutoStartCheckBox.Enabled = True
    End Sub

    Private Sub UncheckAllItems(ByVal sende As System.Object, ByVal e As System.EventArgs)
        ' Uncheck All

        Try
            For j As Integer = 0 To ResultList.Items.Count - 1
                ResultList.Items(j).Checked = False
            Next
            ' With every row unchecked, auto-start has nothing to act on, so it is disabled here.
            AutoStartCheckBox.Enabled = False
        Catch
            MsgBox("Cannot uncheck some of the items.")
        End Try
    End Sub

    Private Sub OnFilesDropped(ByVal sende As System.Object, ByVal e As DragEventArgs)
        ' Folder paths will be separated by ';'.

        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                ' Retrieve the list of dropped paths
                Dim DirList() As String = TryCast(e.Data.GetData(DataFormats.FileDrop), String())
                Dim dirPath As String = String.Empty

                ' Only existing directories are kept. Dropping C:\a (folder), C:\b.txt (file) and
                ' C:\c (folder) gives C:\a;C:\c; dropping only files sets the input to an empty
                ' string.
                For Each dir As String In DirList
                    If Directory.Exists(dir) Then
                        If dirPath <> String.Empty Then dirPath &= ";"
                        dirPath &= dir
                    End If
                Next
                FolderPathsInput.Text = dirPath
                ' The folder list has changed, so cached file results no longer match.
                AppState.FileCacheUpToDate = False
            End If
        Catch
            MsgBox("Cannot add folder to search location.")
        End Try
    End Sub

    Private Sub OnDragEnterCopy(ByVal sender As System.Object, ByVal e As DragEventArgs)
        e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' This and the similar ClearModifiedOn handlers below do nothing but mark the file cache stale
    ''' when the event they are wired to fires.
    ''' </summary>
    Private Sub ClearModifiedOnClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AppState.FileCacheUpToDate = False
    End Sub

    Private Sub ClearModifiedOnKeyUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AppState.FileCacheUpToDate = False
    End Sub

    Private Sub OnSingleFileDropped(ByVal sender As System.Object, ByVal e As DragEventArgs)
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                ' Only the first dropped path is used; a dropped folder fails File.Exists and
                ' leaves the input unchanged.
                Dim filePath As String = TryCast(e.Data.GetData(DataFormats.FileDrop), String())(0)
                If File.Exists(filePath) Then
                    GetInputBox.Text = filePath
                End If
            End If
        Catch
            MsgBox(StringResolver.ResolveString(918888726))
        End Try
    End Sub

    Private Sub OnSingleFileDragEnter(ByVal sender As System.Object, ByVal e As DragEventArgs)
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub ClearModifiedOnTick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AppState.FileCacheUpToDate = False
    End Sub

    Private Sub ClearModifiedOnLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AppState.FileCacheUpToDate = False
    End Sub

    Private Sub ClearModifiedOnRelease(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AppState.FileCacheUpToDate = False
    End Sub

    Private Sub ClearModifiedOnEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AppState.FileCacheUpToDate = False
    End Sub

    Private Sub OnSourceIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call SwapProfileSettings()
    End Sub

    Private Sub OnSourceChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call SwapProfileSettings()
    End Sub

    Private Sub SwapProfileSettings()
        ' The fields of the active tab are copied into ProfileDialog, with SecondProfileOption
        ' recording which tab they came from. When the selected index is neither 0 nor 1, the
        ' dialog opens with whatever values it already held.
        If GetTabControlTwo.SelectedIndex = 1 Then
            My.Forms.ProfileDialog.SecondProfileOption.Checked = True
            My.Forms.ProfileDialog.FindTextBox.Text = SetInputTwo.Text
            My.Forms.ProfileDialog.ReplaceTextBox.Text = GetTextBoxTwo.Text
            My.Forms.ProfileDialog.SharedOptionCheck.Checked = GetCheckBoxFour.Checked
            My.Forms.ProfileDialog.SecondOptionACheck.Checked = GetCheckBoxFive.Checked
            My.Forms.ProfileDialog.SecondOptionBCheck.Checked = GetCheckBoxSix.Checked
        ElseIf GetTabControlTwo.SelectedIndex = 0 Then
            My.Forms.ProfileDialog.SecondProfileOption.Checked = False
            My.Forms.ProfileDialog.FindTextBox.Text = SetInputKey.Text
            My.Forms.ProfileDialog.ReplaceTextBox.Text = FourthInput.Text
            My.Forms.ProfileDialog.SharedOptionCheck.Checked = GetCheckBoxThree.Checked
            My.Forms.ProfileDialog.FirstOptionACheck.Checked = GetCheckBoxTwo.Checked
            My.Forms.ProfileDialog.FirstOptionBCheck.Checked = ConfirmCheck.Checked
        End If
        ' Both values are cleared before the modal dialog so that, afterwards, a non-empty pattern
        ' shows the dialog supplied one; comparing with Nothing is also True for an empty string,
        ' so an empty pattern counts as none.
        AppState.LibraryPattern = Nothing
        AppState.LibraryReplacement = Nothing
        My.Forms.ProfileDialog.ShowDialog(Me)
        If AppState.LibraryPattern <> Nothing Then
            ' The values go back to the tab chosen by the dialog's option, which may differ from
            ' the tab that was active, and that tab is then selected.
            If My.Forms.ProfileDialog.SecondProfileOption.Checked Then
                SetInputTwo.Text = AppState.LibraryPattern
                GetTextBoxTwo.Text = AppState.LibraryReplacement
                GetCheckBoxFour.Checked = My.Forms.ProfileDialog.SharedOptionCheck.Checked
                GetCheckBoxFive.Checked = My.Forms.ProfileDialog.SecondOptionACheck.Checked
                GetCheckBoxSix.Checked = My.Forms.ProfileDialog.SecondOptionBCheck.Checked
                GetTabControlTwo.SelectedIndex = 1
            Else
                SetInputKey.Text = AppState.LibraryPattern
                FourthInput.Text = AppState.LibraryReplacement
                GetCheckBoxThree.Checked = My.Forms.ProfileDialog.SharedOptionCheck.Checked
                GetCheckBoxTwo.Checked = My.Forms.ProfileDialog.FirstOptionACheck.Checked
                ConfirmCheck.Checked = My.Forms.ProfileDialog.FirstOptionBCheck.Checked
                GetTabControlTwo.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub ShowOptionsDialog(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The tool window is hidden first so it does not stay over the modal options dialog.
        If My.Forms.ToolWindow.Visible Then My.Forms.ToolWindow.Hide()
        My.Forms.OptionsDialog.ShowDialog(Me)
    End Sub

    Private Sub OnEnterKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled before running the search keeps the Enter key from reaching
            ' the control as ordinary input.
            e.Handled = True
            OnRunClick(Nothing, Nothing)
        End If
    End Sub

    Private Sub OnEnterKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            OnRunClick(Nothing, Nothing)
        End If
    End Sub

    Private Sub BrowseSourcePath(ByVal sende As System.Object, ByVal e As System.EventArgs)
        Try
            Dim location As String = GetInputBox.Text
            With GetOpenDialog
                .FileName = String.Empty
                If location <> String.Empty Then
                    ' A path ending in a separator has no file name, so the dialog starts in that
                    ' folder; for a full file path whose folder exists, that path is preselected
                    ' instead. Example: C:\data\ gives the initial directory C:\data, while
                    ' C:\data\a.txt preselects a.txt.
                    If Path.GetFileName(location) = String.Empty Then
                        .InitialDirectory = Path.GetDirectoryName(location)
                    ElseIf Directory.Exists(Path.GetDirectoryName(location)) Then
                        .FileName = location
                    End If
                End If
                ' The archive extensions are listed alongside *.*, so they appear in the filter
                ' text although *.* already matches them.
                .Filter = "(*.*;*.zip;*.bz2;*.gz;*.tar;*.7z;*.rar)|*.*;*.zip;*.bz2;*.gz;*.tar;*.7z;*.rar"
                .Title = "Select the search location"
                .Multiselect = False
                .CheckFileExists = True
                If .ShowDialog() = DialogResult.OK AndAlso .FileName <> String.Empty Then GetInputBox.Text = .FileName
            End With
        Catch
            MsgBox("Cannot select the search location.")
        End Try
    End Sub

    Private Sub OnKeyUpNoOp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    End Sub

    Private Sub SyncCheckedSetting(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' An indeterminate state counts as unchecked.
        If GetCheckBoxOne.CheckState = CheckState.Checked Then
            AppState.ScanSubs = True
        Else
            AppState.ScanSubs = False
        End If

        AppState.FileCacheUpToDate = False
    End Sub

    Private Sub ShowLogWindow(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If My.Forms.LogWindow.Visible Then
            My.Forms.LogWindow.BringToFront()
        Else
            My.Forms.LogWindow.Show(Me)
        End If
    End Sub

    Private Sub ShowHelpText(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call AppState.OpenPath(StringResolver.ResolveString(918888794))
    End Sub

    Private Sub RebuildIndex(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The wait cursor covers both update calls and is restored only after they return.
        Me.Cursor = Cursors.WaitCursor
        Call UpdateChecker.DownloadLatestVersion()
        Call UpdateChecker.CheckForUpdate(False)
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub ShowDetailForm(ByRef sender As EnterSubmitComboBox)
        Dim needCreateWindow As Boolean = False
        ' Four cases: with no window, one is created; with a window bound to another input, that
        ' window is closed if visible and replaced; with a hidden window for this input, a new one
        ' replaces it; with a visible window for this input, it is only brought forward.
        If OpenDetailForm Is Nothing Then
            needCreateWindow = True
        ElseIf OpenDetailForm.SourceInput IsNot sender Then
            needCreateWindow = True
            If OpenDetailForm.Visible Then
                OpenDetailForm.Close()
            End If
        ElseIf OpenDetailForm.Visible = False Then
            needCreateWindow = True
        Else
            OpenDetailForm.Activate()
        End If
        If needCreateWindow Then
            OpenDetailForm = New PreviewForm
            ' Binding the input lets UpdateDetailText tell which combo box this window is showing.
            OpenDetailForm.SourceInput = sender
            OpenDetailForm.Show(Me)
        End If
    End Sub

    Private Sub OpenFirstItemDetail(ByVal sender As Object, ByVal e As EventArgs)
        Call ShowDetailForm(SetInputKey)
        ' The title is set after ShowDetailForm, so it applies to the window that was just created
        ' or activated.
        OpenDetailForm.Text = "Before"
    End Sub

    Private Sub OpenSecondItemDetail(ByVal sender As Object, ByVal e As EventArgs)
        Call ShowDetailForm(SetInputTwo)
        OpenDetailForm.Text = "S_arch"
    End Sub

    Private Sub OpenThirdItemDetail(ByVal sender As Object, ByVal e As EventArgs)
        Call ShowDetailForm(GetTextBoxTwo)
        OpenDetailForm.Text = "you_want"
    End Sub

    Private Sub OpenFourthItemDetail(ByVal s_ As Object, ByVal e As EventArgs)
        Call ShowDetailForm(FourthInput)
        OpenDetailForm.Text = "After"
    End Sub

    Private Sub UpdateDetailText(ByRef as_ As EnterSubmitComboBox)
        ' The non-short-circuit And evaluates both tests, which is harmless here because the
        ' Nothing check has already passed; only a visible window bound to this same input gets
        ' the new text.
        If OpenDetailForm IsNot Nothing AndAlso (OpenDetailForm.Visible And OpenDetailForm.SourceInput Is as_) Then
            OpenDetailForm.PreviewTextBox.Text = as_.Text
        End If
    End Sub

    Private Sub RefreshFirstDetail(ByVal sender As Object, ByVal e As EventArgs)
        Call UpdateDetailText(SetInputKey)
    End Sub

    Private Sub RefreshFourthDetail(ByVal sender As Object, ByVal e As EventArgs)
        Call UpdateDetailText(FourthInput)
    End Sub

    Private Sub RefreshSecondDetail(ByVal sender As Object, ByVal e As EventArgs)
        Call UpdateDetailText(SetInputTwo)
    End Sub

    Private Sub RefreshThirdDetail(ByVal sender As Object, ByVal e As EventArgs)
        Call UpdateDetailText(GetTextBoxTwo)
    End Sub

    Private Sub ToggleInfoPanel(ByVal sender As Object, ByVal e As EventArgs)
        If My.Forms.InfoPanel.Visible Then
            My.Forms.InfoPanel.Hide()
        Else
            My.Forms.InfoPanel.Show(Me)
        End If
    End Sub

    Private Sub ShowInfoPanel(ByVal sender As Object, ByVal e As EventArgs)
        If My.Forms.InfoPanel.Visible = False Then My.Forms.InfoPanel.Show(Me)
    End Sub

    Private Sub ShowSettingsDialog(ByVal sender As Object, ByVal e As EventArgs)
        My.Forms.SettingsDialog.ShowDialog(Me)
    End Sub

    Private Sub ShowAboutDialog(ByVal sender As Object, ByVal e As EventArgs)
        My.Forms.AboutDialog.ShowDialog(Me)
    End Sub

    Private Sub ShowCreditsDialog(ByVal sender As Object, ByVal e As EventArgs)
        Dim velcInstance = New FileTransferForm
        ' A fresh form is built each time and set to its finished state before it is shown. It is
        ' disposed explicitly because a form shown with ShowDialog is not disposed when it closes.
        velcInstance.ShowFinishedState()
        velcInstance.ShowDialog(Me)
        velcInstance.Dispose()
    End Sub

    Private Sub CopySelectedPaths(ByVal sender As Object, ByVal e As EventArgs)
        ' Copy the full paths of the selected results to the clipboard.
        Try
            If ResultList.Items.Count > 0 Then
                Dim location As String
                Dim clipboardText As String = String.Empty
                ' Paths are joined with CRLF, one per selected row, so two selected rows give two
                ' lines.
                For Each item As ListViewItem In ResultList.SelectedItems
                    If clipboardText <> String.Empty Then clipboardText &= vbCrLf
                    location = Path.Combine(item.SubItems(1).Text, item.Text)
                    clipboardText &= location
                Next
                ' With nothing selected the string stays empty and the clipboard is left
                ' untouched, since Clipboard.SetText rejects an empty string.
                If clipboardText <> String.Empty Then
                    Clipboard.SetText(clipboardText)
                End If
            End If
        Catch ex As Exception
            MsgBox("Cannot copy the selected search results." & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub OnSearchKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' Unlike OnEnterKeyDown, this passes PauseButton as the sender and marks the key
            ' handled after the search call.
            Call OnRunClick(PauseButton, Nothing)
            e.Handled = True
        End If
    End Sub

    Public Sub UpdateControlStates()
        PauseButton.Enabled = True
        StopButton.Enabled = True
        ExtraActionButton.Enabled = True

        ' All three buttons start enabled and are then turned off per tab: tab 2 disables the
        ' extra action, tab 0 disables stop, and tab 3 with no TaskRules disables all three.
        If GetTabControlTwo.SelectedIndex = 2 Then ExtraActionButton.Enabled = False
        If GetTabControlTwo.SelectedIndex = 0 Then StopButton.Enabled = False
        If GetTabControlTwo.SelectedIndex = 3 AndAlso AppState.TaskRules Is Nothing Then
            PauseButton.Enabled = False
            StopButton.Enabled = False
            ExtraActionButton.Enabled = False
        End If
        ' The refresh-all command is unavailable only while the settings tab is showing.
        If GetMainTabs.SelectedTab IsNot SettingsTab Then RefreshAllCommand.Enabled = True Else RefreshAllCommand.Enabled = False

        ' Single-file scope always disables apply, matching StartSelected, which refuses that
        ' scope; otherwise apply is available unless AppState.PreviewAll is set.
        If AppState.LastSearch.SearchType = ReplaceDefaults.SearchScope.SingleFile Then
            GetApplyButton.Enabled = False
        Else
            GetApplyButton.Enabled = Not AppState.PreviewAll
        End If

        If HasConflict Then
            GetApplyButton.Image = ImageResources.GetBitmap14()
        Else
            GetApplyButton.Image = ImageResources.GetBitmap13()
        End If
    End Sub
End Class
