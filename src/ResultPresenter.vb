''' <summary>
''' Finishes a search or replace run and presents its outcome. ShowResult takes the run's
''' OperationState and updates the main form's status text, progress bar, thumbnail and result list.
''' It records the inputs that were used into their history lists and delivers the collected Log
''' text to the clipboard or the scratch pad. It then empties Log, stores the state as
''' AppState.LastSearch, re-enables the controls and, for replace runs with file logging on, writes
''' a summary through AppState.LogMessage. StopRequested is read and then reset, so each run sees
''' its own stop request only once. GetIconIndex separately maps a file name's extension to an image
''' index in the main form's IconList, loading each extension's icon once.
''' </summary>
Module ResultPresenter
    ''' <summary>
    ''' Changes fields of SearchParams (Replace, Session, Log) and then stores it as
    ''' AppState.LastSearch. The clipboard and scratch pad steps read Log before it is
    ''' emptied, so that order must hold.
    ''' </summary>
    Public Sub ShowResult(ByRef SearchParams As ReplaceDefaults.OperationState)
        Try
            ' Progress updates are switched off and the stopwatch is stopped before Elapsed is
            ' read below, so the status text shows the final duration of the run.
            AppState.ProgressBarUpdating = False

            ' stop the stopwatch.
            SearchParams.Timer.Stop()

            ' VB's Or evaluates both flags. Once either flag is set, both are cleared, so neither
            ' is still set after this run.
            If AppState.ArgFindRequested Or AppState.ArgReplaceRequested Then
                AppState.ArgFindRequested = False
                AppState.ArgReplaceRequested = False
            End If

            ' elapsed time
            My.Forms.MainForm3.StatusText.Text = StringResolver.ResolveString(918937776) & AppState.FormatDuration(SearchParams.Timer.Elapsed.TotalSeconds)

            ' hide the search progress label
            My.Forms.MainForm3.SearchProgressLabel.Visible = False
            ' A Marquee bar ignores Value. Switching back to Blocks lets the Value set for this
            ' run show.
            If My.Forms.MainForm3.SearchProgressBar.Style = ProgressBarStyle.Marquee Then
                My.Forms.MainForm3.SearchProgressBar.Style = ProgressBarStyle.Blocks
            End If

            ' A cancelled run resets the bar and shows the cancel image. Otherwise the image
            ' depends on whether files matched and whether the run was a replace run.
            If SearchParams.IsCancelled Then
                ' reset the progress bar to 0
                My.Forms.MainForm3.SearchProgressBar.Value = 0

                ' Clearing Replace on a cancelled run sends every later branch (summary
                ' text, clipboard, scratch pad, log file) down the non-subfolder path. It must
                ' stay ahead of those tests.
                If AppState.StopRequested And SearchParams.Options > 0 Then
                    SearchParams.Replace = False
                End If
                My.Forms.MainForm3.Thumbnail.Image = ImageResources.GetBitmap15()
                My.Forms.MainForm3.ToolTip.SetToolTip(My.Forms.MainForm3.Thumbnail, StringResolver.ResolveString(918937820))

                ' Session moves to Cancelled only from None, so a session state that is already
                ' set is kept.
                If SearchParams.IsCancelled And SearchParams.Session = ReplaceDefaults.ReplaceSession.None Then
                    SearchParams.Session = ReplaceDefaults.ReplaceSession.Cancelled
                End If

                ' On cancel, any Buffer text is shown unless ArgUnattended is set. The same Buffer
                ' is also added to the log file text further down.
                If Not SearchParams.Buffer = String.Empty Then
                    If Not AppState.ArgUnattended Then
                        MsgBox(SearchParams.Buffer)
                    End If
                End If
            Else
                ' Image choice for a finished run: matches with Replace use one bitmap, matches
                ' without Replace use another, and a MatchedFileCount of zero uses a third.
                If SearchParams.MatchedFileCount > 0 Then
                    If SearchParams.Replace Then
                        My.Forms.MainForm3.Thumbnail.Image = ImageResources.GetBitmap11()
                        My.Forms.MainForm3.ToolTip.SetToolTip(My.Forms.MainForm3.Thumbnail, StringResolver.ResolveString(918937827))
                    Else
                        My.Forms.MainForm3.Thumbnail.Image = ImageResources.GetBitmap01()
                        My.Forms.MainForm3.ToolTip.SetToolTip(My.Forms.MainForm3.Thumbnail, StringResolver.ResolveString(918937601))
                    End If
                Else
                    My.Forms.MainForm3.Thumbnail.Image = ImageResources.GetBitmap10()
                    My.Forms.MainForm3.ToolTip.SetToolTip(My.Forms.MainForm3.Thumbnail, StringResolver.ResolveString(918937634))
                End If
            End If

            Dim strPlural As String
            ' The plural suffix is left off only when MatchedFileCount is exactly 1; both 0 and 2 or
            ' more get it.
            If SearchParams.MatchedFileCount <> 1 Then
                strPlural = StringResolver.ResolveString(918923779)
            Else
                strPlural = String.Empty
            End If
            Dim strMessage As String = String.Empty
            ' strStopped is appended only to the status label text, never to strMessage, so the
            ' summary box and the log file line leave it out.
            Dim strStopped As String = String.Empty
            If SearchParams.StopOnError Then
                strStopped = StringResolver.ResolveString(918937677)
            End If

            If SearchParams.Replace Then
                ' For clipboard or scratch pad sources the message carries only TotalMatchCount.
                ' If such a run's Destination is neither ClipBoard nor ScratchPad, strMessage
                ' stays empty and the status label shows only strStopped.
                If SearchParams.Source = ReplaceDefaults.SourceType.Clipboard Or SearchParams.Source = ReplaceDefaults.SourceType.ScratchPad Then
                    If SearchParams.Destination = ReplaceDefaults.PasteDestination.ClipBoard Then
                        strMessage = SearchParams.TotalMatchCount & StringResolver.ResolveString(918937709)
                    ElseIf SearchParams.Destination = ReplaceDefaults.PasteDestination.ScratchPad Then
                        strMessage = SearchParams.TotalMatchCount & StringResolver.ResolveString(918937992)
                    End If
                ElseIf SearchParams.Destination = ReplaceDefaults.PasteDestination.ClipBoard Then
                    strMessage = SearchParams.Length & StringResolver.ResolveString(918938038) & SearchParams.TotalMatchCount & StringResolver.ResolveString(918938078) & SearchParams.MatchedFileCount & StringResolver.ResolveString(918938085) & strPlural & StringResolver.ResolveString(918938105)
                ElseIf SearchParams.Destination = ReplaceDefaults.PasteDestination.ScratchPad Then
                    strMessage = SearchParams.Length & StringResolver.ResolveString(918938038) & SearchParams.TotalMatchCount & StringResolver.ResolveString(918938078) & SearchParams.MatchedFileCount & StringResolver.ResolveString(918938085) & strPlural & StringResolver.ResolveString(918937876)
                Else
                    strMessage = SearchParams.Length & StringResolver.ResolveString(918938038) & SearchParams.TotalMatchCount & StringResolver.ResolveString(918937934) & SearchParams.MatchedFileCount & StringResolver.ResolveString(918938085) & strPlural
                End If
                My.Forms.MainForm3.StatusLabelOne.Text = strMessage & strStopped

                ' StopRequested is still set at this point. It is cleared only after the result
                ' list and history have been updated.
                If AppState.StopRequested Then
                    MsgBox(StringResolver.ResolveString(918937939))
                End If

                ' The read-only note is added after the status label was set, so it reaches the
                ' summary box and the log file but not the label.
                If SearchParams.ReadOnlyCount > 0 Then
                    strMessage = strMessage & StringResolver.ResolveString(918938272) & SearchParams.ReadOnlyCount & StringResolver.ResolveString(918938318)
                End If

                ' The summary box appears only for runs that did not paste to the clipboard or
                ' scratch pad, had TotalMatchCount above zero, and were not told to skip the
                ' preview.
                If Not (SearchParams.Destination = ReplaceDefaults.PasteDestination.ScratchPad Or SearchParams.Destination = ReplaceDefaults.PasteDestination.ClipBoard) And SearchParams.TotalMatchCount > 0 AndAlso Not AppState.ArgUnattended Then
                    MsgBox(strMessage, MsgBoxStyle.Information, StringResolver.ResolveString(918938120))
                End If
            Else
                ' A search-only run from the clipboard reports just TotalMatchCount. Every other
                ' source gets the Length, match and file counts.
                If SearchParams.Source = ReplaceDefaults.SourceType.Clipboard Then
                    strMessage = SearchParams.TotalMatchCount & StringResolver.ResolveString(918938151)
                Else
                    strMessage = SearchParams.Length & StringResolver.ResolveString(918938038) & SearchParams.TotalMatchCount & StringResolver.ResolveString(918938078) & SearchParams.MatchedFileCount & StringResolver.ResolveString(918938085) & strPlural
                End If
                My.Forms.MainForm3.StatusLabelOne.Text = strMessage & strStopped
            End If

            ' set the file counts and display text
            If SearchParams.Length = 0 And Not SearchParams.IsCancelled Then
                My.Forms.MainForm3.StatusLabel2.Text = StringResolver.ResolveString(918938180)
                My.Forms.MainForm3.StatusLabel2.Visible = True
            End If
            ' With items processed but TotalMatchCount at zero, an empty result list also unchecks
            ' AutoStartCheckBox.
            If SearchParams.Length > 0 And SearchParams.TotalMatchCount = 0 Then
                If My.Forms.MainForm3.ResultList.Items.Count = 0 Then
                    My.Forms.MainForm3.AutoStartCheckBox.Checked = False
                End If
                My.Forms.MainForm3.StatusLabel2.Text = StringResolver.ResolveString(918938222)
                My.Forms.MainForm3.StatusLabel2.Visible = True
            End If

            ' AutoStartCheckBox is enabled only when MarkedFiles is set and the list has items.
            ' Nothing in this routine disables it.
            If SearchParams.MarkedFiles And My.Forms.MainForm3.ResultList.Items.Count > 0 Then
                My.Forms.MainForm3.AutoStartCheckBox.Enabled = True
            End If

            ' Each search type records its own find box into history, and its replace box too when
            ' Replace is set. StringSearch and RegularExpression use different text boxes.
            If SearchParams.SearchType = ReplaceDefaults.SearchScope.StringSearch Then
                AppState.AddToHistory(My.Forms.MainForm3.InputKey.Text, My.Forms.MainForm3.InputKey)
                If SearchParams.Replace Then
                    AppState.AddToHistory(My.Forms.MainForm3.ReplaceKeyInput.Text, My.Forms.MainForm3.ReplaceKeyInput)
                End If
            End If

            If SearchParams.SearchType = ReplaceDefaults.SearchScope.RegularExpression Then
                AppState.AddToHistory(My.Forms.MainForm3.InputTwo.Text, My.Forms.MainForm3.InputTwo)
                If SearchParams.Replace Then
                    AppState.AddToHistory(My.Forms.MainForm3.TextBoxTwo.Text, My.Forms.MainForm3.TextBoxTwo)
                End If
            End If

            ' The output folder goes into ContentInput's history for any replace run that names
            ' one. The NewFileInFolder step below passes it to the same call again.
            If SearchParams.Replace And Not SearchParams.OutputFolder = String.Empty Then
                AppState.AddToHistory(SearchParams.OutputFolder, My.Forms.MainForm3.ContentInput)
            End If

            If SearchParams.SearchType = ReplaceDefaults.SearchScope.WildcardPattern Then
                AppState.AddToHistory(My.Forms.MainForm3.SearchInput.Text, My.Forms.MainForm3.SearchInput)
            End If

            ' Tab 1 records only InputBox. Any other tab records the start path, file type filter
            ' and exclude filter taken from SearchParams rather than from the boxes' text.
            If My.Forms.MainForm3.MainTabs.SelectedIndex = 1 Then
                AppState.AddToHistory(My.Forms.MainForm3.InputBox.Text, My.Forms.MainForm3.InputBox)
            Else
                AppState.AddToHistory(SearchParams.StartPath, My.Forms.MainForm3.SearchBox)
                AppState.AddToHistory(SearchParams.FileTypeFilter, My.Forms.MainForm3.PathInput)
                AppState.AddToHistory(SearchParams.ExcludeFilter, My.Forms.MainForm3.TitleInput)
            End If

            '...................
            'Write the Clipboard
            '...................
            If SearchParams.Replace And SearchParams.Destination = ReplaceDefaults.PasteDestination.ClipBoard And SearchParams.TotalMatchCount > 0 Then
                ' With AutoSaveCheck checked, the clipboard is emptied first, so the GetText test
                ' below fails and only Log is written. Otherwise, existing text "abc" with a
                ' non-clipboard source becomes "abc", a separator, then Log. A clipboard source
                ' has its clipboard replaced by Log.
                If My.Forms.MainForm3.AutoSaveCheck.Checked Then
                    Clipboard.Clear()
                End If

                If Clipboard.GetText.Length > 0 And Not SearchParams.Source = ReplaceDefaults.SourceType.Clipboard Then
                    Clipboard.SetText(Clipboard.GetText & StringResolver.ResolveString(918927034) & SearchParams.Log.ToString, TextDataFormat.UnicodeText)
                Else
                    Clipboard.SetText(SearchParams.Log.ToString, TextDataFormat.UnicodeText)
                End If
                ' An open ClipboardViewer is reloaded so it shows the new clipboard text.
                If My.Forms.ClipboardViewer.Visible Then
                    My.Forms.ClipboardViewer.LoadClipboard()
                End If
            End If

            '...................
            'Write the Scratch Pad 
            '...................
            If ((SearchParams.Replace And SearchParams.Destination = ReplaceDefaults.PasteDestination.ScratchPad) Or SearchParams.Extract) And SearchParams.TotalMatchCount > 0 Then
                ' Extract runs write to the scratch pad even without Replace. Log text is
                ' appended, so earlier scratch pad content stays.
                My.Forms.ScratchPad.ScratchPadText.AppendText(SearchParams.Log.ToString)
                If SearchParams.Extract Then
                    My.Forms.ScratchPad.InstructionsLabel.Text = SearchParams.TotalMatchCount & StringResolver.ResolveString(918938230)
                End If

                ' An open scratch pad is brought to the front, and a hidden one is shown with
                ' MainForm3 as its owner.
                If My.Forms.ScratchPad.Visible Then
                    My.Forms.ScratchPad.BringToFront()
                Else
                    My.Forms.ScratchPad.Show(My.Forms.MainForm3)
                End If
            End If

            ' Write NewFileInFolder
            If SearchParams.Destination = ReplaceDefaults.PasteDestination.NewFileInFolder Then
                AppState.AddToHistory(SearchParams.OutputFolder, My.Forms.MainForm3.ContentInput)
            End If

            ' reset the output for the next search
            SearchParams.Log.Length = 0
            ' This is stored after Log was emptied, so LastSearch never carries the
            ' previous run's log text.
            AppState.LastSearch = SearchParams
            ' enable the controls again
            My.Forms.MainForm3.SetControlsEnabled(True)

            ' select the first item in the list
            If My.Forms.MainForm3.ResultList.Items.Count > 0 Then
                My.Forms.MainForm3.ResultList.Items.Item(0).Selected = True
            End If

            ' StopRequested is cleared only after both of its uses above, so the next run starts
            ' without a pending stop.
            AppState.StopRequested = False
            ' The log entry is built only for replace runs with LogToFile on. By this point
            ' strMessage already includes the read-only note.
            If SearchParams.Replace And AppState.LogToFile Then
                Dim _logString As New System.Text.StringBuilder

                ' A dirty run logs the count of AppState.TaskRules and, further down, LabelThree's
                ' text. A clean run logs the search and replacement strings of Rules(0), so Rules
                ' must then hold at least one entry or the Catch below handles the exception.
                If SearchParams.IsDirty Then
                    _logString.AppendLine(StringResolver.ResolveString(918938512) & AppState.TaskRules.Length & StringResolver.ResolveString(918938556))
                End If

                _logString.AppendLine(StringResolver.ResolveString(918938571) & SearchParams.Source.ToString)
                ' Only Folder and SingleFile sources add StartPath. Other sources log just the
                ' enum name from ToString.
                If SearchParams.Source = ReplaceDefaults.SourceType.Folder Or SearchParams.Source = ReplaceDefaults.SourceType.SingleFile Then
                    _logString.AppendLine(SearchParams.StartPath)
                End If

                _logString.AppendLine(StringResolver.ResolveString(918938590) & SearchParams.Destination.ToString)
                If SearchParams.Destination = ReplaceDefaults.PasteDestination.NewFileInFolder Then
                    _logString.AppendLine(SearchParams.OutputFolder)
                End If

                If Not SearchParams.IsDirty Then
                    If SearchParams.SearchType = ReplaceDefaults.SearchScope.RegularExpression Then
                        _logString.Append(StringResolver.ResolveString(918922657))
                    Else
                        _logString.Append(StringResolver.ResolveString(918927226))
                    End If

                    _logString.AppendLine(SearchParams.Rules(0).SearchString)
                    _logString.AppendLine(StringResolver.ResolveString(918922544) & SearchParams.Rules(0).Replacement)
                Else
                    _logString.AppendLine(My.Forms.MainForm3.LabelThree.Text)
                End If

                If SearchParams.IsCancelled Then
                    _logString.AppendLine(StringResolver.ResolveString(918938576))
                End If

                ' Output, Buffer and strMessage follow in that order, each on its own line. Empty
                ' Output and Buffer are skipped.
                If SearchParams.Output.Length > 0 Then
                    _logString.AppendLine(SearchParams.Output.ToString)
                End If

                If Not SearchParams.Buffer = String.Empty Then
                    _logString.AppendLine(SearchParams.Buffer)
                End If
                _logString.AppendLine(strMessage)
                AppState.LogMessage(_logString.ToString)
            End If
        Catch ex As Exception
            ' Any exception in the steps above ends ShowResult early and is reported in a message
            ' box. Every step after the failing one, such as SetControlsEnabled(True) or clearing
            ' StopRequested, is then skipped.
            MsgBox(StringResolver.ResolveString(918938618) & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Extension is passed through Path.GetExtension, so both a file name such as "notes.txt" and a
    ''' bare ".txt" yield ".txt". For "archive.tar.gz" only ".gz" is kept.
    ''' </summary>
    Public Function GetIconIndex(ByVal Extension As String) As Integer
        ' get the file extension of the file
        Dim strExt As String = System.IO.Path.GetExtension(Extension)

        ' A name without an extension gets a fixed fallback key. Because VB string equality treats
        ' Nothing like an empty string, a Nothing result takes this path too.
        If strExt = String.Empty Then
            strExt = StringResolver.ResolveString(918938396)
        End If

        'if the imagelist doesn't already contain the image, add it
        If Not My.Forms.MainForm3.IconList.Images.ContainsKey(strExt) Then
            Try
                'get the icon for the file extension and add it to the imagelist
                My.Forms.MainForm3.IconList.Images.Add(strExt, IconLoader.GetFileIcon(strExt, True, True))
            Catch
                ' If loading the icon throws, -1 is returned and nothing is added, so the next
                ' call for that extension tries again.
                Return -1
            End Try
        End If

        ' IndexOfKey gives the position of the cached or just-added image.
        Return My.Forms.MainForm3.IconList.Images.IndexOfKey(strExt)
    End Function

End Module
