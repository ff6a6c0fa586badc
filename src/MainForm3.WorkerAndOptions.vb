' Runs the main form's search in stages on a BackgroundWorker and also handles the option controls
' around it. The DoWork handler branches on the shared state's Options value. The completed
' handler moves Options on from Initial to startSearchInFiles or Done, and from startSearchInFiles
' to continueSearchInFiles or pauseSearch. It restarts Worker with the same state object until
' Options reaches Done, and then the results are shown. Progress reports move new rows from the
' shared ReplaceDefaults.ListItems into ResultList, and a second worker builds a highlighted RTF
' preview of the selected row away from the UI thread.
Imports System.ComponentModel

Partial Friend NotInheritable Class MainForm3
    Inherits Form

    ''' <summary>
    ''' Count of ReplaceDefaults.ListItems entries already added to ResultList. UpdateListItems
    ''' copies only the entries from this index on, and the count is reset to 0 before each new
    ''' search pass.
    ''' </summary>
    Private _loadedCount As Integer
    ''' <summary>
    ''' While True, ResultList is repainted after each batch of rows. It is set True when a pass
    ''' starts and cleared once more than 30 rows are loaded, so early rows appear at once and later
    ''' batches skip the forced update.
    ''' </summary>
    Private _isLoaded As Boolean

    ''' <summary>
    ''' Switches the form between its busy layout (False) and idle layout (True). StartButton's
    ''' Visible is always the inverse of the flag. When enabling, UpdateControlStates applies the
    ''' finer per-control rules. When disabling, StopButton is also turned off and the two filter
    ''' forms are hidden. Focus returns to the thumbnail and the form repaints in both cases.
    ''' </summary>
    Public Sub SetControlsEnabled(ByVal isEnabled As Boolean)
        HelpMenuItem.Enabled = isEnabled
        EditMenuItem.Enabled = isEnabled
        PasteMenuItem.Enabled = isEnabled
        GetButtonFour.Enabled = isEnabled
        NextButton.Enabled = isEnabled
        GetButtonTen.Enabled = isEnabled
        StartButton2.Enabled = isEnabled
        ResetButton.Enabled = isEnabled
        PrevButton.Enabled = isEnabled
        HelpButton.Enabled = isEnabled
        GetMainTabs.Enabled = isEnabled
        MainTabs.Enabled = isEnabled
        GetTabControlTwo.Enabled = isEnabled
        OptionTabs.Enabled = isEnabled
        StartButton.Visible = Not isEnabled
        PauseButton.Enabled = isEnabled
        DeleteButton.Enabled = isEnabled

        If isEnabled = True Then
            UpdateControlStates()
        Else
            StopButton.Enabled = False
            If My.Forms.StringFilterForm.Visible Then
                My.Forms.StringFilterForm.Hide()
            End If
            If My.Forms.SizeFilterForm.Visible Then
                My.Forms.SizeFilterForm.Hide()
            End If
        End If
        GetThumbPicture.Focus()
        Refresh()

    End Sub

    Private Sub OnRefreshClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        UpdateControlStates()
    End Sub

    Private Sub OnFormatIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' PageSelector indexes 0 to 2 keep the code page combo and its button usable, and any
        ' index of 3 or more disables both. For example, index 3 disables them, while -1 (no
        ' selection) enables them.
        If PageSelector.SelectedIndex >= 3 Then
            CodePageCombo.Enabled = False
            GetButtonEight.Enabled = False
        Else
            CodePageCombo.Enabled = True
            GetButtonEight.Enabled = True
        End If
    End Sub

    Private Sub OnModeIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only index 0, or -1 when nothing is selected, leaves GetTextBoxTwo and GetButtonNine
        ' enabled. Index 1 or higher disables both.
        If GetThemeCombo.SelectedIndex >= 1 Then
            GetTextBoxTwo.Enabled = False
            GetButtonNine.Enabled = False
        Else
            GetTextBoxTwo.Enabled = True
            GetButtonNine.Enabled = True
        End If
    End Sub

    Private Sub OnOptionIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only index 1 disables NameInput, and every other index, including -1, enables it.
        If FilterCombo.SelectedIndex = 1 Then
            NameInput.Enabled = False
        Else
            NameInput.Enabled = True
        End If
    End Sub

    Private Sub OnClipboardCheckRequested(ByVal sender As Object, ByVal e As System.EventArgs)
        UpdateClipboardStatus()
    End Sub

    ''' <summary>
    ''' Writes the clipboard's text length into ProgressLabel and also returns it. When the
    ''' clipboard holds no text, a fixed message is shown and 0 is returned. For 1234 characters,
    ''' FormatNumber(1234, 0) gives the digits grouped by the current culture, for example "1,234",
    ''' and the function returns 1234.
    ''' </summary>
    Public Function UpdateClipboardStatus() As Integer
        Dim Length As Integer = 0
        If Clipboard.ContainsText Then
            Length = Clipboard.GetText.Length
            ProgressLabel.Text = StringResolver.ResolveString(918889107) & FormatNumber(Length, 0) & StringResolver.ResolveString(918889141)
        Else
            ProgressLabel.Text = StringResolver.ResolveString(918889154)
        End If
        UpdateClipboardStatus = Length
    End Function

    Private Sub OnTabSelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' On the settings tab the clipboard count is refreshed, AutoStartCheckBox is hidden and
        ' the option controls are disabled. On the filter tab the checkbox stays hidden but the
        ' options are enabled. On any other tab all three are available.
        If GetMainTabs.SelectedTab Is SettingsTab Then
            UpdateClipboardStatus()
            AutoStartCheckBox.Visible = False
            OptionTabs.Enabled = False
            AutoSaveCheck.Enabled = False
        ElseIf GetMainTabs.SelectedTab Is FilterTab Then
            AutoStartCheckBox.Visible = False
            OptionTabs.Enabled = True
            AutoSaveCheck.Enabled = True
        Else
            AutoStartCheckBox.Visible = True
            OptionTabs.Enabled = True
            AutoSaveCheck.Enabled = True
        End If
        ' The toolbar and splitter states are recomputed after every tab change, whichever branch
        ' ran.
        SetToolBarButtonStatus()
        SetSplitterState()
    End Sub

    Private Sub OnPrimaryActionClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        RunPrimaryAction()
    End Sub

    Private Sub OnSecondaryActionClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        RunSecondaryAction()
    End Sub

    Private Sub OnStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        SetSplitterState()
    End Sub

    Private Sub OnOptionsClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' ReservedFlag decides which dialog opens, and when it is clear the licence form opens
        ' instead. Before the options dialog opens, the fourth page of GetTabControlTwo is
        ' selected and the size filter form is hidden. Both dialogs are modal and owned by this
        ' form.
        If AppState.ReservedFlag Then
            GetTabControlTwo.SelectedIndex = 3
            If My.Forms.SizeFilterForm.Visible Then
                My.Forms.SizeFilterForm.Hide()
            End If
            My.Forms.OptionsForm.ShowDialog(Me)
        Else
            My.Forms.LicenceForm.ShowDialog(Me)
        End If
    End Sub

    Private Sub OnShowPanelClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The popup is shown modeless the first time and then centred over this form. For example,
        ' with form Left 100, Width 800 and popup Width 300, the popup's Left is 100 + 250 = 350.
        ' If it is already open it only gets focus.
        If Not My.Forms.PopupMenuForm.Visible Then
            My.Forms.PopupMenuForm.Show(Me)
            My.Forms.PopupMenuForm.Left = CInt(Me.Left + (Me.Width - My.Forms.PopupMenuForm.Width) / 2)
            My.Forms.PopupMenuForm.Top = CInt(Me.Top + (Me.Height - My.Forms.PopupMenuForm.Height) / 2)
        Else
            My.Forms.PopupMenuForm.Focus()
        End If
    End Sub

    Private Sub OnNewItemClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A new picker is made on each click and given PathInput as its combo box. It is disposed
        ' after the modal dialog closes, because a form shown with ShowDialog is not disposed when
        ' it closes.
        Dim picker As New EntryPickerForm With {
            .PathComboBox = PathInput
        }
        picker.RefreshEntries()
        picker.ShowDialog(Me)
        picker.Dispose()
    End Sub

#Region "Worker"
    ''' <summary>
    ''' Runs on the worker thread. Initial reads the sources, while continueSearchInFiles and
    ''' pauseSearch run the search, and any other Options value does no work. The same state object
    ''' is handed back through e.Result so that OnWorkCompleted can choose the next stage.
    ''' </summary>
    Private Sub RunClipboardWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        Dim bgWorker As BackgroundWorker
        bgWorker = CType(sender, BackgroundWorker)

        Dim state As ReplaceDefaults.OperationState = CType(e.Argument, ReplaceDefaults.OperationState)

        If state.Options = ReplaceDefaults.MatchOptions.Initial Then
            ClipboardReader.ReadSources(bgWorker, state)
        ElseIf state.Options = ReplaceDefaults.MatchOptions.continueSearchInFiles Or state.Options = ReplaceDefaults.MatchOptions.pauseSearch Then
            SearchEngine.RunSearch(bgWorker, state)
        End If

        ' A cancellation is recorded on the state, and OnWorkCompleted then finishes the search as
        ' if a pauseSearch pass had ended. CancellationPending becomes True only after CancelAsync
        ' has been called.
        If bgWorker.CancellationPending Then
            state.IsCancelled = True
        End If
        e.Result = state

    End Sub

    ''' <summary>
    ''' Runs on the UI thread and uses ProgressPercentage as a channel. Positive values move the
    ''' bar. The value -99 carries a NamePair whose Value is shown as the current file name, and the
    ''' handler returns before loading rows. Any other value loads new rows and shows the pair's Key
    ''' on the status bar.
    ''' </summary>
    Private Sub OnWorkProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)

        ' Zero and negative values are never written to the bar, so the -99 marker does not reach
        ' SearchProgressBar.Value.
        If e.ProgressPercentage > 0 Then
            SearchProgressBar.Value = e.ProgressPercentage
        End If
        Dim pair, pair1 As ReplaceDefaults.NamePair

        If e.ProgressPercentage = -99 Then

            If e.UserState IsNot Nothing Then
                pair = CType(e.UserState, ReplaceDefaults.NamePair)
                FileNameLabel.Text = pair.Value
            End If
            Return
        End If

        UpdateListItems()
        If e.UserState IsNot Nothing Then
            pair1 = CType(e.UserState, ReplaceDefaults.NamePair)
            GetStatusLabelOne.Text = pair1.Key
            ' Update repaints the status strip at once instead of waiting for the next paint
            ' message.
            StatusBar.Update()
        End If
    End Sub

    ''' <summary>
    ''' Adds to ResultList the entries appended to ReplaceDefaults.ListItems since the last call.
    ''' For example, with _loadedCount at 10 and a Count of 14, items 10 to 13 are added and
    ''' _loadedCount becomes 14. If the count has not grown, nothing happens.
    ''' </summary>
    Private Sub UpdateListItems()
        Dim enumeratorCount As Integer = ReplaceDefaults.ListItems.Count
        If enumeratorCount > _loadedCount Then
            Dim pp As Integer = _loadedCount

            For i As Integer = pp To enumeratorCount - 1
                ' Only rows whose second column, the folder that OnLabelEdited combines with the
                ' name, has text get an icon, and the icon is looked up from the row's name.
                If ReplaceDefaults.ListItems(i).SubItems(1).Text <> String.Empty Then
                    ReplaceDefaults.ListItems(i).ImageIndex = ResultPresenter.GetIconIndex(ReplaceDefaults.ListItems(i).Text)
                End If
                ResultList.Items.Add(ReplaceDefaults.ListItems(i))
            Next
            _loadedCount = enumeratorCount
            If _isLoaded Then
                ResultList.Update()
                ' For example, once a batch brings _loadedCount to 31, _isLoaded is cleared and
                ' later batches rely on normal painting.
                If _loadedCount > 30 Then
                    _isLoaded = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after each pass and moves the stage machine on. For
    ''' startSearchInFiles, or after a confirmed replace, Worker is started again with the same
    ''' state. Restarting works here because the worker is no longer busy when its completed event
    ''' is raised. When the stage reaches Done, the results are shown.
    ''' </summary>
    Private Sub OnWorkCompleted(sender As Object, e As RunWorkerCompletedEventArgs)

        Dim state As ReplaceDefaults.OperationState = CType(e.Result, ReplaceDefaults.OperationState)
        FileNameLabel.Text = String.Empty

        ' A cancelled pass of any kind falls into the pauseSearch branch below, so the rows found
        ' so far are loaded and the results are shown.
        If state.IsCancelled Then
            state.Options = ReplaceDefaults.MatchOptions.pauseSearch
        End If

        ' After the sources have been read, no source files means Done. Otherwise the state falls
        ' through to the start branch within this same call.
        If state.Options = ReplaceDefaults.MatchOptions.Initial Then
            If ClipboardReader.SourceFiles Is Nothing Then
                state.Options = ReplaceDefaults.MatchOptions.Done
            Else
                state.Options = ReplaceDefaults.MatchOptions.startSearchInFiles
            End If
        End If

        If state.Options = ReplaceDefaults.MatchOptions.startSearchInFiles Then  ' Run the text search in another thread 
            SearchProgressBar.Style = ProgressBarStyle.Blocks
            SearchProgressBar.Value = 0
            SearchProgressBar.Refresh()
            ' One skip flag per source file, created fresh for each search. For example, 5 files
            ' give flags at indexes 0 to 4.
            SearchEngine._fileSkipped = New Boolean(ClipboardReader.SourceFiles.Length - 1) {}
            ' Only with both Replace and ConfirmReplaceCount set does the search take two passes.
            ' This pass runs as continueSearchInFiles and may be followed by a second one;
            ' otherwise a single pass runs as pauseSearch.
            If state.Replace And state.ConfirmReplaceCount Then
                state.Options = ReplaceDefaults.MatchOptions.continueSearchInFiles
                Thumbnail.Image = ImageResources.GetBitmap02()
                GetToolTip.SetToolTip(Thumbnail, StringResolver.ResolveString(918937827))
            Else
                state.Options = ReplaceDefaults.MatchOptions.pauseSearch
                If state.Replace Then
                    Thumbnail.Image = ImageResources.GetBitmap03()
                    GetToolTip.SetToolTip(Thumbnail, StringResolver.ResolveString(918889212))
                Else
                    Thumbnail.Image = ImageResources.GetBitmap02()
                    GetToolTip.SetToolTip(Thumbnail, StringResolver.ResolveString(918939149))
                End If
            End If

            ' The counters are reset before the pass so the new totals do not include the earlier
            ' stage.
            _loadedCount = 0
            _isLoaded = True
            state.FileIndex = 0
            state.TotalMatchCount = 0
            state.MatchedFileCount = 0
            state.ReadOnlyCount = 0
            Worker.RunWorkerAsync(state)


        ElseIf state.Options = ReplaceDefaults.MatchOptions.continueSearchInFiles Then
            ' The first pass of a replace that needs confirmation has just finished.
            UpdateListItems()
            ' The user is asked for confirmation only when a replace found matches and no stop was
            ' requested. In every other case the search ends as Done.
            If state.Replace And state.TotalMatchCount > 0 And Not AppState.StopRequested Then   ' a search result was found... refresh the screen 
                If state.ShowPreview Then

                    ' With PreviewAll, the combined RTF in state.Header is shown at once.
                    ' Otherwise the first result row is selected, so the single-file preview runs
                    ' with hits numbered from 1 up to LinePreview.
                    If AppState.PreviewAll Then
                        LogTextBox.Rtf = state.Header
                        StatusLabel.BackColor = Color.PaleVioletRed
                        If state.Source = ReplaceDefaults.SourceType.Clipboard Then
                            StatusLabel.Text = StringResolver.ResolveString(918888969)
                        Else
                            StatusLabel.Text = StringResolver.ResolveString(918889021) & CStr(state.MatchedFileCount) & StringResolver.ResolveString(918928861)
                        End If
                    Else
                        TextSearchHelper.StartHit = 1
                        TextSearchHelper.HitLimit = AppState.LinePreview
                        If ResultList.Items.Count > 0 Then
                            ' ShowReplacements is set only while the first item is being selected,
                            ' so handlers raised by that selection see it. It is cleared straight
                            ' after.
                            AppState.LastSearch.ShowReplacements = True
                            ResultList.Items.Item(0).Selected = True
                            AppState.LastSearch.ShowReplacements = False
                            ' HasConflict set to True makes OnPasteWorkCompleted colour the status
                            ' label PaleVioletRed.
                            HasConflict = True
                        End If

                    End If

                End If

                GetStatusLabelOne.Text = StringResolver.ResolveString(918889051)

                ' A resolved default label is used unless this is a filtered search with
                ' PageSelector past index 0, in which case the selector's text is used.
                Dim RefinedFilter As String = StringResolver.ResolveString(918924374)
                If state.SearchType = ReplaceDefaults.SearchScope.Filtered And PageSelector.SelectedIndex > 0 Then
                    RefinedFilter = PageSelector.Text
                End If

                ' The message depends on source and destination. Clipboard and scratch pad sources
                ' report only the total match count, while file sources also report the matched
                ' file count. A clipboard or scratch pad source with any other destination leaves
                ' the text empty.
                Dim FolderToSearch As String = String.Empty
                If state.Source = ReplaceDefaults.SourceType.Clipboard Or state.Source = ReplaceDefaults.SourceType.ScratchPad Then
                    If state.Destination = ReplaceDefaults.PasteDestination.ClipBoard Then
                        FolderToSearch = RefinedFilter & StringResolver.ResolveString(918924295) & CStr(state.TotalMatchCount) & StringResolver.ResolveString(918889058)
                    ElseIf state.Destination = ReplaceDefaults.PasteDestination.ScratchPad Then
                        FolderToSearch = RefinedFilter & StringResolver.ResolveString(918924295) & CStr(state.TotalMatchCount) & StringResolver.ResolveString(918889349)
                    End If
                Else
                    If state.Destination = ReplaceDefaults.PasteDestination.ClipBoard Then
                        FolderToSearch = RefinedFilter & StringResolver.ResolveString(918924295) & CStr(state.TotalMatchCount) & StringResolver.ResolveString(918889383) & CStr(state.MatchedFileCount) & StringResolver.ResolveString(918889396)
                    ElseIf state.Destination = ReplaceDefaults.PasteDestination.ScratchPad Then
                        FolderToSearch = RefinedFilter & StringResolver.ResolveString(918924295) & CStr(state.TotalMatchCount) & StringResolver.ResolveString(918889383) & CStr(state.MatchedFileCount) & StringResolver.ResolveString(918889431)
                    Else
                        FolderToSearch = RefinedFilter & StringResolver.ResolveString(918924295) & CStr(state.TotalMatchCount) & StringResolver.ResolveString(918889383) & CStr(state.MatchedFileCount) & StringResolver.ResolveString(918889465)
                    End If
                End If


                Thumbnail.Image = Nothing
                ' No ends the search as Done with Replace cleared. Yes clears the list, resets the
                ' counters and runs the second pass as pauseSearch.
                If MsgBox(FolderToSearch, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, StringResolver.ResolveString(918889051)) = MsgBoxResult.No Then
                    state.Options = ReplaceDefaults.MatchOptions.Done
                    state.Replace = False
                Else
                    HasConflict = False
                    ResultList.Items.Clear()
                    Thumbnail.Image = ImageResources.GetBitmap03()
                    state.Options = ReplaceDefaults.MatchOptions.pauseSearch

                    state.FileIndex = 0
                    state.TotalMatchCount = 0
                    state.MatchedFileCount = 0
                    state.ReadOnlyCount = 0
                    Worker.RunWorkerAsync(state)
                End If
            Else  ' Nothing of interest was found
                state.Options = ReplaceDefaults.MatchOptions.Done
            End If
        ElseIf state.Options = ReplaceDefaults.MatchOptions.pauseSearch Then
            ' A single pass, or the second pass of a confirmed replace, ends here.
            UpdateListItems()
            state.Options = ReplaceDefaults.MatchOptions.Done
            ' The whole-result preview is shown here only for single passes. The confirmed case
            ' already showed it before asking the question.
            If state.ShowPreview And AppState.PreviewAll And Not (state.Replace And state.ConfirmReplaceCount) Then
                StatusLabel.BackColor = Color.LightSteelBlue
                If state.Source = ReplaceDefaults.SourceType.Clipboard Then
                    StatusLabel.Text = StringResolver.ResolveString(918889224)
                Else
                    StatusLabel.Text = StringResolver.ResolveString(918889252) & CStr(state.MatchedFileCount) & StringResolver.ResolveString(918928861)
                End If
                LogTextBox.Rtf = state.Header
            End If
        End If

        ' Done can be reached either earlier in this call or here, and ShowResult runs once when
        ' it is.
        If state.Options = ReplaceDefaults.MatchOptions.Done Then
            ResultPresenter.ShowResult(state)
            ' With ArgUnattended, the session value becomes the process exit code and the form
            ' closes as soon as the results are shown.
            If AppState.ArgUnattended Then
                ' The Session value is converted with CInt, so it must fit in an Integer.
                Environment.ExitCode = CInt(state.Session)
                Me.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keeps the menu toggle in step. The menu's handler writes back to PreviewToggle, but
    ''' CheckedChanged fires only when the value actually changes, so the two handlers do not loop.
    ''' </summary>
    Private Sub OnPreviewCheckChanged(sender As System.Object, e As System.EventArgs)
        ApplyPreviewPanelState()
        PreviewMenuToggle.Checked = PreviewToggle.Checked
    End Sub

    Private Sub OnPreviewSyncChanged(sender As System.Object, e As System.EventArgs)
        PreviewToggle.Checked = PreviewMenuToggle.Checked
    End Sub

    ''' <summary>
    ''' Panel2 holds the preview. When the preview is shown, single-file previews are in use and
    ''' exactly one row is selected, the preview is rebuilt starting from hit 1.
    ''' </summary>
    Public Sub ApplyPreviewPanelState()
        If PreviewToggle.Checked Then
            GetMainSplitter.Panel2Collapsed = False
            SearchProgressBar.Cursor = Cursors.SizeNS
            If Not AppState.PreviewAll And ResultList.Items.Count > 0 And ResultList.SelectedItems.Count = 1 Then
                HasConflict = False
                TextSearchHelper.StartHit = 1
                TextSearchHelper.HitLimit = AppState.LinePreview
                TextSearchHelper.PrepareFileSearch(True, Nothing, False)
            End If
            GetRefreshButton.Enabled = True
            GetPrintMenuItem.Enabled = True
        Else

            GetMainSplitter.Panel2Collapsed = True
            SearchProgressBar.Cursor = Cursors.Default
            GetRefreshButton.Enabled = False
            GetPrintMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' LabelEdit is switched on only for this edit, and OnLabelEdited switches it off again.
    ''' </summary>
    Private Sub OnBeginLabelEdit(sender As Object, e As EventArgs)
        If ResultList.FocusedItem IsNot Nothing Then
            ResultList.LabelEdit = True
            ResultList.FocusedItem.BeginEdit()
        End If
    End Sub

    ''' <summary>
    ''' Renames the file on disk to the edited label. An empty label or the unchanged name cancels
    ''' the edit. A label edit cancelled by the user gives Nothing, which VB compares as equal to
    ''' String.Empty, so it is cancelled too.
    ''' </summary>
    Private Sub OnLabelEdited(sender As Object, e As LabelEditEventArgs)
        Try

            Select Case e.Label
                Case String.Empty, ResultList.FocusedItem.Text
                    e.CancelEdit = True
                Case Else

                    If ResultList.Items.Count > 0 Then
                        ' The second column holds the directory and Text holds the name, and the
                        ' new name is combined with the same directory. For example, "C:\data"
                        ' with "a.txt" and a label of "b.txt" moves the file to "C:\data\b.txt".
                        ' If the move fails, the error is shown and the row keeps its old name.
                        Dim Fullpath As String = IO.Path.Combine(ResultList.FocusedItem.SubItems(1).Text, ResultList.FocusedItem.Text)
                        Dim newFileName As String = IO.Path.Combine(ResultList.FocusedItem.SubItems(1).Text, e.Label)
                        Try
                            Dim fInfo As New IO.FileInfo(Fullpath)
                            fInfo.MoveTo(newFileName)
                        Catch ex As Exception
                            MsgBox(ex.Message)
                            e.CancelEdit = True
                        End Try
                    End If
            End Select
            ResultList.LabelEdit = False
        Catch ex As Exception
            MsgBox(StringResolver.ResolveString(918889290) & ex.Message)
        End Try


    End Sub
#End Region

#Region "Options"
    ''' <summary>
    ''' One handler serves both choices. OptionOne drives four controls and GetModeRadio drives four
    ''' others.
    ''' </summary>
    Private Sub OnOptionsCheckChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ContentInput.Enabled = OptionOne.Checked
        BrowseButton.Enabled = OptionOne.Checked
        CompressCheck.Enabled = OptionOne.Checked
        GetHelpLink.Enabled = OptionOne.Checked
        GetNameTextBox.Enabled = GetModeRadio.Checked
        GetPathTextBox.Enabled = GetModeRadio.Checked
        GetNoteLabel.Enabled = GetModeRadio.Checked
        GetHintLabel.Enabled = GetModeRadio.Checked
    End Sub

    Private Sub OnLimitCheckChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        GetLimitInput.Enabled = GetEnableLogCheck.Checked
    End Sub

    ''' <summary>
    ''' This handler and the next make the two check boxes exclude each other, because checking
    ''' either one disables the other.
    ''' </summary>
    Private Sub OnFirstToggleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        GetShowHintCheck.Enabled = Not GetAutoSaveCheck.Checked
    End Sub

    Private Sub OnSecondToggleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        GetAutoSaveCheck.Enabled = Not GetShowHintCheck.Checked
    End Sub

    ''' <summary>
    ''' DoWork for the preview worker. It highlights the file text in an off-screen RichTextBox
    ''' using PreviewFont, then stores the RTF in Operation.Header and the first matching line in
    ''' the queued operation. The box is disposed even if highlighting throws.
    ''' </summary>
    Private Sub RunPasteWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim queued As ReplaceDefaults.QueuedOperation
        Dim firstMatchLine As Integer
        Dim preview As RichTextBox

        queued = CType(e.Argument, ReplaceDefaults.QueuedOperation)
        preview = New RichTextBox()
        Try
            preview.Font = AppState.PreviewFont
            firstMatchLine = TextSearchHelper.SearchAndHighlight(queued.FileText, queued.FilePath, queued.Operation, False, preview, 0)
            queued.Operation.Header = preview.Rtf
            queued.FirstMatchLine = firstMatchLine
            e.Result = queued
        Finally
            preview.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. If a cancel was requested while the preview was being built, the flag
    ''' is cleared and the preview is started again instead of showing the old result.
    ''' </summary>
    Private Sub OnPasteWorkCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Dim queued As ReplaceDefaults.QueuedOperation
        Dim hitCount As Integer
        Dim ex As Exception
        Try
            If Not TextSearchHelper.CancelRequested Then
                GetLogoPicture.Image = Nothing
                GetLogoPicture.Visible = False
                ' The result is applied only if a row is still selected.
                If ResultList.SelectedItems.Count > 0 Then
                    queued = CType(e.Result, ReplaceDefaults.QueuedOperation)
                    ' The first matching line is kept in the Tag of the third column of the selected
                    ' row.
                    ResultList.SelectedItems(0).SubItems(2).Tag = queued.FirstMatchLine
                    ' The file text is emptied once its preview has been built.
                    queued.FileText = String.Empty
                    LogTextBox.Rtf = queued.Operation.Header
                    LogTextBox.SelectionStart = 0
                    If HasConflict Then
                        StatusLabel.BackColor = Color.PaleVioletRed
                    Else
                        StatusLabel.BackColor = Color.LightSteelBlue
                    End If
                    ' A dirty operation disables both paging buttons and shows a status line that
                    ' names the file.
                    If queued.Operation.IsDirty Then
                        GetHelpButton.Enabled = False
                        GetButtonFive.Enabled = False
                        If HasConflict Then
                            StatusLabel.Text = StringResolver.ResolveString(918889298) & queued.FilePath
                        Else
                            StatusLabel.Text = StringResolver.ResolveString(918891679) & queued.FilePath
                        End If
                    Else
                        hitCount = TextSearchHelper.TotalMatches
                        ' LineMode takes the hit count from the row's third column instead of
                        ' TotalMatches. Non-numeric text there throws and lands in the catch.
                        If queued.Operation.LineMode Then
                            hitCount = CInt(ResultList.SelectedItems(0).SubItems(2).Text)
                        End If
                        If hitCount > 0 Then
                            If HasConflict Or queued.Operation.ShowReplacements Then
                                StatusLabel.Text = StringResolver.ResolveString(918891683) & CStr(TextSearchHelper.StartHit) & StringResolver.ResolveString(918944117) & CStr(TextSearchHelper.HitLimit) & StringResolver.ResolveString(918920008) & CStr(hitCount) & StringResolver.ResolveString(918888600) & queued.FilePath
                                StatusLabel.BackColor = Color.PaleVioletRed
                            Else
                                StatusLabel.Text = StringResolver.ResolveString(918891741) & CStr(TextSearchHelper.StartHit) & StringResolver.ResolveString(918944117) & CStr(TextSearchHelper.HitLimit) & StringResolver.ResolveString(918920008) & CStr(hitCount) & StringResolver.ResolveString(918888600) & queued.FilePath
                                StatusLabel.BackColor = Color.LightSteelBlue
                            End If
                        Else
                            StatusLabel.Text = queued.FilePath
                            StatusLabel.BackColor = Color.LightSteelBlue
                        End If
                        ' GetHelpButton is enabled only when there are more hits than HitLimit,
                        ' for example 25 hits with a limit of 10. GetButtonFive is enabled
                        ' whenever StartHit is past 1.
                        If TextSearchHelper.TotalMatches <= TextSearchHelper.HitLimit Then
                            GetHelpButton.Enabled = False
                        Else
                            GetHelpButton.Enabled = True
                        End If
                        If TextSearchHelper.StartHit = 1 Then
                            GetButtonFive.Enabled = False
                        Else
                            GetButtonFive.Enabled = True
                        End If
                    End If
                    ' NamesOnly searches never enable apply. Other searches enable it only when
                    ' single-file previews are in use.
                    If queued.Operation.SearchType = ReplaceDefaults.SearchScope.NamesOnly Then
                        GetApplyButton.Enabled = False
                    Else
                        GetApplyButton.Enabled = Not AppState.PreviewAll
                    End If
                End If
            Else
                TextSearchHelper.CancelRequested = False
                TextSearchHelper.PrepareFileSearch(True, Nothing, False)
            End If
        Catch ex
            LogTextBox.AppendText(StringResolver.ResolveString(918891758))
            ' One specific HResult gets a fixed message, and every other error gets its full chain
            ' of messages.
            If ex.HResult = -2147024809 Then
                LogTextBox.AppendText(StringResolver.ResolveString(918891527))
            Else
                LogTextBox.AppendText(GetFullErrorMessage(ex))
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Works recursively down the chain, joining each inner exception's message after a resolved
    ''' separator. For example, an outer "A" with an inner "B" gives "A", then the separator, then
    ''' "B".
    ''' </summary>
    Public Function GetFullErrorMessage(ByVal ex As Exception) As String
        Dim message As String = ex.Message
        If ex.InnerException IsNot Nothing Then
            message = message & StringResolver.ResolveString(918891957) & GetFullErrorMessage(ex.InnerException)
        End If
        Return message
    End Function

    ''' <summary>
    ''' The history is refreshed in both branches, so the window always opens or comes to the front
    ''' with current contents.
    ''' </summary>
    Private Sub ShowHistoryWindow()
        If Not My.Forms.HistoryForm.Visible Then
            My.Forms.HistoryForm.RefreshHistory()
            My.Forms.HistoryForm.Show(Me)
        Else
            My.Forms.HistoryForm.RefreshHistory()
            My.Forms.HistoryForm.BringToFront()
            My.Forms.HistoryForm.Focus()
        End If
    End Sub

    Private Sub OnHistoryButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowHistoryWindow()
    End Sub

    Private Sub OnHistoryMenuClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowHistoryWindow()
    End Sub

    ''' <summary>
    ''' Validating handler. The first invalid file-name character found cancels leaving the box and
    ''' is named in a message. The handler returns after that, so only one message appears.
    ''' </summary>
    Private Sub ValidateFileNameText(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        For Each invalidChar As Char In IO.Path.GetInvalidFileNameChars()
            If GetNameTextBox.Text.Contains(CStr(invalidChar)) Then
                e.Cancel = True
                MsgBox(StringResolver.ResolveString(918925526) & CStr(invalidChar) & StringResolver.ResolveString(918925564), MsgBoxStyle.Exclamation)
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Uses the file-name character set, so path separators are also rejected in this box.
    ''' </summary>
    Private Sub ValidateDescriptionText(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        For Each invalidChar As Char In IO.Path.GetInvalidFileNameChars()
            If GetPathTextBox.Text.Contains(CStr(invalidChar)) Then
                e.Cancel = True
                MsgBox(StringResolver.ResolveString(918925526) & CStr(invalidChar) & StringResolver.ResolveString(918925322), MsgBoxStyle.Exclamation)
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' An empty box is reset to the minimum when it is left, and both Text and Value are set so the
    ''' shown text and the stored number agree.
    ''' </summary>
    Private Sub OnCountBoxLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        If GetTimeoutInput.Text = String.Empty Then
            GetTimeoutInput.Text = GetTimeoutInput.Minimum.ToString
            GetTimeoutInput.Value = GetTimeoutInput.Minimum
        End If
    End Sub

    ''' <summary>
    ''' Besides restoring the minimum, an empty limit also unchecks the logging option.
    ''' </summary>
    Private Sub OnLimitBoxLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        If GetLimitInput.Text = String.Empty Then
            GetLimitInput.Text = GetLimitInput.Minimum.ToString
            GetLimitInput.Value = GetLimitInput.Minimum
            GetEnableLogCheck.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Removes several tab pages and hides menu items and buttons. The Copy menu item is shown in
    ''' their place using the Export item's image.
    ''' </summary>
    Private Sub ShowMinimalLayout()
        GetMainTabs.TabPages.Remove(SettingsTab)
        MainTabs.TabPages.Remove(ExtraTab)
        GetTabControlTwo.TabPages.Remove(GetTabPageFour)
        GetTabControlTwo.TabPages.Remove(MainTab)
        OptionTabs.TabPages.Remove(GetSecondaryTab)
        OptionOne.Enabled = False
        GetModeRadio.Enabled = False
        SpacerOne.Visible = False
        SpacerTwo.Visible = False
        GetMenuSeparatorTwo.Visible = False
        SaveMenuItem.Visible = False
        GetResetMenuItem.Visible = False
        GetExportMenuItem.Visible = False
        GetCopyMenuItem.Visible = True
        GetCopyMenuItem.Image = GetExportMenuItem.Image
        GetOkButton.Visible = False
        GetFooterLabel.Visible = False
        SpacerThree.Visible = False
        GetOpenMenuItem.Visible = False
        ViewMenuItem.Visible = False
        GetMenuItemTen.Visible = False
        StopButton.Visible = False
        GetStatusLabel.ForeColor = Color.DarkOliveGreen
    End Sub

#End Region

    ''' <summary>
    ''' Both this handler and the next open the licence dialog modally, owned by this form.
    ''' </summary>
    Private Sub OnOptionsMenuClicked(sender As System.Object, e As System.EventArgs)
        My.Forms.LicenceForm.ShowDialog(Me)
    End Sub

    Private Sub OnOptionsButtonClicked(sender As System.Object, e As System.EventArgs)
        My.Forms.LicenceForm.ShowDialog(Me)
    End Sub
End Class
