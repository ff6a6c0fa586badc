' Prepares and launches a background search-and-replace run from the main form's current settings.
' StartSearch first calls ReadSearchOptions, which resets the per-run fields of the shared
' OperationState and builds its rule list from the selected search tab. StartSearch then fills in
' the input source (folder, single file or clipboard), picks a replace destination, resets the
' GUI, and hands the state to the form's Worker through RunWorkerAsync. The file list travels in
' three parallel arrays on ClipboardReader (name, index, containing folder), which StartSearch
' fills before the worker starts. Most validation failures show a message unless
' AppState.ArgUnattended is set, record a ReplaceSession value in Session, and return before the
' GUI is touched.
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.IO

Module SearchController

    ''' <summary>
    ''' arguments is passed ByRef, so Session and every field filled in here stay visible to the
    ''' caller after a rejected start. Some exits leave Session as it was: a zero ReservedCount, a
    ''' No answer to the replace prompt, and the silent ReadSearchOptions failures.
    ''' </summary>
    Sub StartSearch(ByRef arguments As ReplaceDefaults.OperationState)
        Try
            ' With ReservedCount at 0 the call returns with no message, and StopRequested and
            ' ListItems are left unchanged.
            If AppState.ReservedCount = 0 Then Exit Sub
            ' Cleared before any validation, so it is False even when this start is rejected
            ' further down.
            AppState.StopRequested = False

            ReplaceDefaults.ListItems = New List(Of ListViewItem)

            'Set up the start conditions of the thread
            If Not ReadSearchOptions(arguments) Then Exit Sub

            ' ReadSearchOptions resets IsDirty to False, and only its changeFileNamePath case sets
            ' it again. So only cloned TaskRules go through ApplyOptions.
            If arguments.IsDirty Then
                ' -1 marks the count as not yet computed. FirstRuleIndex takes whatever ApplyOptions
                ' leaves here.
                arguments.RuleIndex = -1

                If Not SearchEngine.ApplyOptions(arguments) Then
                    If Not AppState.ArgUnattended Then
                        MsgBox(StringResolver.ResolveString(918919701), MsgBoxStyle.Information, StringResolver.ResolveString(918919775))
                    End If
                    arguments.Session = ReplaceDefaults.ReplaceSession.StopDueToError
                    Exit Sub
                End If

                ' Copied only after ApplyOptions succeeds. A run that is not dirty keeps its
                ' previous FirstRuleIndex while RuleIndex is 0.
                arguments.FirstRuleIndex = arguments.RuleIndex

            End If


            ' Clearing MarkedFiles for clipboard and single-file sources also makes the GUI reset
            ' below clear the result list.
            If arguments.Source <> ReplaceDefaults.SourceType.Folder Then
                arguments.MarkedFiles = False
            End If

            ' Because And does not short-circuit, Rules(0) is read on every run, so
            ' ReadSearchOptions must leave at least one rule. The prompt appears only when the
            ' rule's ReplaceText is empty and no pattern-mode flag is set. Answering No returns
            ' without setting Session.
            If arguments.Replace And Not AppState.ArgUnattended And arguments.Rules(0).ReplaceText = String.Empty And Not (arguments.IsDirty Or arguments.Rules(0).ReplaceWithFileName Or arguments.Rules(0).ReplaceWithFilePath Or arguments.Rules(0).UseEvaluator) Then
                If MsgBox(arguments.Rules(0).SearchPattern & StringResolver.ResolveString(918938661), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            End If

            If arguments.Source = ReplaceDefaults.SourceType.Folder Then
                ' Each empty field falls back to the matching main-form text box, so a value
                ' already placed in arguments takes priority over the form.
                If arguments.StartPath = String.Empty Then arguments.StartPath = My.Forms.GetMainForm().LocationInput().Text
                If arguments.FileTypeFilter = String.Empty Then arguments.FileTypeFilter = My.Forms.GetMainForm().PathInput().Text
                If arguments.ExcludeFilter = String.Empty Then arguments.ExcludeFilter = My.Forms.GetMainForm().TitleInput().Text

                ' Only StartPath and FileTypeFilter are required. An empty ExcludeFilter is
                ' accepted.
                If arguments.StartPath = String.Empty Then
                    If Not AppState.ArgUnattended Then
                        MsgBox(StringResolver.ResolveString(918938727), MsgBoxStyle.Information)
                    End If
                    arguments.Session = ReplaceDefaults.ReplaceSession.emptyBox
                    Exit Sub
                ElseIf arguments.FileTypeFilter = String.Empty Then
                    If Not AppState.ArgUnattended Then
                        MsgBox(StringResolver.ResolveString(918939010), MsgBoxStyle.Information)
                    End If
                    arguments.Session = ReplaceDefaults.ReplaceSession.emptyBox
                    Exit Sub
                End If

                ' A filter with neither a start nor an end counts as unset and takes the AppState
                ' default. A filter with only one bound is kept as it is.
                If Not arguments.FileDateFilter.HasEnd And Not arguments.FileDateFilter.HasStart Then arguments.FileDateFilter = AppState.FileFilter
                If Not arguments.FolderDateFilter.HasEnd And Not arguments.FolderDateFilter.HasStart Then arguments.FolderDateFilter = AppState.FolderFilter

            End If

            If arguments.Source = ReplaceDefaults.SourceType.SingleFile Then
                ' As in the folder branch, a StartPath already in arguments wins over the input
                ' box.
                If arguments.StartPath = String.Empty Then arguments.StartPath = My.Forms.GetMainForm().GetInputBox().Text

                ' For a single file, StartPath holds the file path.
                If Not IO.File.Exists(arguments.StartPath) Then
                    If Not AppState.ArgUnattended Then
                        MsgBox(StringResolver.ResolveString(918939082), MsgBoxStyle.Information)
                    End If
                    arguments.Session = ReplaceDefaults.ReplaceSession.singleFileNotFound
                    Exit Sub
                End If
                ' A one-element list (upper bound 0) in the same three-array layout the folder
                ' branch builds. TotalFiles and Length equal the entry count, as at the folder
                ' branch.
                ClipboardReader.l_SingleFileNamePath = New String(0) {}
                ClipboardReader.l_SingleFileIndex = New Integer(0) {}

                ClipboardReader.l_StartList = New String(0) {}
                ' Example: a StartPath of C:\data\a.txt stores a.txt as the name and C:\data,
                ' followed by the resolved string, as the folder.
                ClipboardReader.l_SingleFileNamePath(0) = Path.GetFileName(arguments.StartPath)
                ClipboardReader.l_SingleFileIndex(0) = 0
                ClipboardReader.l_StartList(0) = Path.GetDirectoryName(arguments.StartPath) & StringResolver.ResolveString(918916597)

                arguments.TotalFiles = 1
                arguments.Length = 1
            End If

            If arguments.Source = ReplaceDefaults.SourceType.Clipboard Then
                If My.Forms.GetMainForm().UpdateClipboardStatus() = 0 Then
                    If Not AppState.ArgUnattended Then MsgBox(StringResolver.ResolveString(918939109), MsgBoxStyle.Information)
                    arguments.Session = ReplaceDefaults.ReplaceSession.emptyBox
                    Exit Sub
                End If
                ' The clipboard is treated as one entry with a resolved-string name and an empty
                ' folder, so the same three-array layout and counts of 1 apply as for a single
                ' file.
                ClipboardReader.l_SingleFileNamePath = New String(0) {}
                ClipboardReader.l_SingleFileIndex = New Integer(0) {}
                ClipboardReader.l_StartList = New String(0) {}
                ClipboardReader.l_SingleFileNamePath(0) = StringResolver.ResolveString(918919653)
                ClipboardReader.l_SingleFileIndex(0) = 0
                ClipboardReader.l_StartList(0) = String.Empty
                arguments.TotalFiles = 1
                arguments.Length = 1
                arguments.ClipboardText = Clipboard.GetText(TextDataFormat.UnicodeText)
            End If

            ' The tab-based choices below run only while Destination is still None, so a
            ' destination already present in arguments is kept. The LogTab, ClipboardTab and
            ' HelpTab checks can each take effect only when no earlier one did.
            If arguments.Replace Then
                ' On the LogTab the buttons are tested in order: OptionTwo, OptionOne,
                ' GetModeRadio. If none is checked, Destination stays None.
                If My.Forms.GetMainForm().MainTabs().SelectedTab Is My.Forms.GetMainForm().LogTab() And arguments.Destination = ReplaceDefaults.PasteDestination.None Then
                    If My.Forms.GetMainForm().OptionTwo().Checked Then
                        arguments.Destination = ReplaceDefaults.PasteDestination.ReplaceFile
                    ElseIf My.Forms.GetMainForm().OptionOne().Checked And Trim(My.Forms.GetMainForm().ContentInput().Text) = String.Empty Then
                        If Not AppState.ArgUnattended Then MsgBox(StringResolver.ResolveString(918938904), MsgBoxStyle.Information)
                        arguments.Session = ReplaceDefaults.ReplaceSession.InvalidFolderInFolder
                        Exit Sub
                    ElseIf My.Forms.GetMainForm().OptionOne().Checked Then
                        arguments.OutputFolder = Trim(My.Forms.GetMainForm().ContentInput().Text)
                        arguments.KeepFolderStructure = My.Forms.GetMainForm().CompressCheck().Checked
                        arguments.Destination = ReplaceDefaults.PasteDestination.NewFileInFolder

                    ElseIf My.Forms.GetMainForm().GetModeRadio().Checked Then
                        arguments.Destination = ReplaceDefaults.PasteDestination.NewFileName
                        arguments.NamePrefix = My.Forms.GetMainForm().GetNameTextBox().Text
                        arguments.NameSuffix = My.Forms.GetMainForm().GetPathTextBox().Text
                        ' At least one of prefix or suffix must be non-empty. For example, an
                        ' empty prefix with a suffix set is accepted.
                        If arguments.NamePrefix = String.Empty And arguments.NameSuffix = String.Empty Then
                            If Not AppState.ArgUnattended Then MsgBox(StringResolver.ResolveString(918938929), MsgBoxStyle.Information)
                            arguments.Session = ReplaceDefaults.ReplaceSession.notAllowed
                            Exit Sub
                        End If
                    End If
                End If

                'Make sure the folder gets created if it doesn't exist
                If arguments.Destination = ReplaceDefaults.PasteDestination.NewFileInFolder Then
                    If Not Directory.Exists(arguments.OutputFolder) Then
                        Try
                            Directory.CreateDirectory(arguments.OutputFolder)
                        Catch ex As Exception
                            If Not AppState.ArgUnattended Then MsgBox(StringResolver.ResolveString(918928685) & ex.Message, MsgBoxStyle.OkOnly)
                            arguments.Session = ReplaceDefaults.ReplaceSession.InvalidFolderInFolder
                            Exit Sub
                        End Try
                    End If
                End If

                If My.Forms.GetMainForm().MainTabs().SelectedTab Is My.Forms.GetMainForm().ClipboardTab() And arguments.Destination = ReplaceDefaults.PasteDestination.None Then
                    arguments.Destination = ReplaceDefaults.PasteDestination.ClipBoard
                    If arguments.Source <> ReplaceDefaults.SourceType.Clipboard Then
                        ' The clipboard is cleared only when it is not also the source. A
                        ' clipboard source's text was already copied into ClipboardText above.
                        If My.Forms.GetMainForm().AutoSaveCheck().Checked = True Then Clipboard.Clear()
                    End If
                End If

                If My.Forms.GetMainForm().MainTabs().SelectedTab Is My.Forms.GetMainForm().HelpTab() And arguments.Destination = ReplaceDefaults.PasteDestination.None Then
                    arguments.Destination = ReplaceDefaults.PasteDestination.ScratchPad
                    If My.Forms.GetMainForm().ShowHiddenCheck().Checked Then
                        My.Forms.GetScratchForm().ScratchPadText().Clear()
                    End If
                End If

                ' Checked after every destination choice: a clipboard source may only write back
                ' to the clipboard or the scratch pad. For example, a LogTab ReplaceFile choice
                ' with a clipboard source is refused with notAllowed.
                If arguments.Source = ReplaceDefaults.SourceType.Clipboard And Not (arguments.Destination = ReplaceDefaults.PasteDestination.ClipBoard Or arguments.Destination = ReplaceDefaults.PasteDestination.ScratchPad) Then
                    If Not AppState.ArgUnattended Then MsgBox(StringResolver.ResolveString(918938996), MsgBoxStyle.Information)
                    arguments.Session = ReplaceDefaults.ReplaceSession.notAllowed
                    Exit Sub
                End If
            End If


            'Set up the Gui
            With My.Forms.GetMainForm()

                ' No validation follows this point. An exception after it goes to the Catch, which
                ' sets OtherError.
                .HasConflict = False
                ._isReady = False

                .GetStatusLabelTwo().Text = String.Empty
                .AutoStartCheckBox().Enabled = False
                .StatusText().Text = String.Empty

                .GetStatusLabel2().Visible = False

                .GetStatusLabelOne().Text = StringResolver.ResolveString(918939361)
                .StatusLabel().BackColor = Color.WhiteSmoke
                .StatusLabel().Text = String.Empty
                .ProgressLabel().Visible = True
                .ProgressLabel().Text = String.Empty

                My.Forms.GetMainForm().LogTextBox().Clear()
                My.Forms.GetMainForm().SearchProgress().Style = ProgressBarStyle.Marquee
                My.Forms.GetMainForm().LogTextBox().Font = AppState.PreviewFont
                My.Forms.GetMainForm().StatusLabel().Text = String.Empty

                ' With MarkedFiles set, the result list is kept here because its checked items are
                ' read below to build the file arrays. It is cleared only after that read.
                If Not arguments.MarkedFiles Then
                    My.Forms.GetMainForm().ResultList().Items.Clear()
                    My.Forms.GetMainForm().ResultList().Sorting = SortOrder.None
                    My.Forms.GetMainForm().GetStatusLabelThree().Text = String.Empty
                    My.Forms.GetMainForm().GetStatusLabelThree().Visible = False
                    My.Forms.GetMainForm().ButtonPanel().Visible = False
                    My.Forms.GetMainForm().AutoStartCheckBox().Checked = False
                End If

                My.Forms.GetMainForm().SetControlsEnabled(False)

                ' List is set on every run. Below, only an unmarked folder source resets it to
                ' NotSet.
                arguments.Options = ReplaceDefaults.MatchOptions.List

            End With


            'Set up folder values for the thread
            If arguments.MarkedFiles And arguments.Source = ReplaceDefaults.SourceType.Folder Then

                Dim myIndex As Integer = 0

                ' Each ReDim Preserve grows the three parallel arrays by one element. With no
                ' checked items the loop never runs and TotalFiles and Length become 0.
                For Each myItem As ListViewItem In My.Forms.GetMainForm().ResultList().CheckedItems
                    ' Example with two checked items: the first pass sizes each array to one
                    ' element and the second to two. Slots 0 and 1 then hold each item's text, its
                    ' index, and its second column's text, so every checked item needs a
                    ' SubItems(1).
                    ReDim Preserve ClipboardReader.l_SingleFileNamePath(myIndex)
                    ReDim Preserve ClipboardReader.l_SingleFileIndex(myIndex)
                    ReDim Preserve ClipboardReader.l_StartList(myIndex)

                    ClipboardReader.l_SingleFileNamePath(myIndex) = myItem.Text
                    ClipboardReader.l_SingleFileIndex(myIndex) = myIndex
                    ClipboardReader.l_StartList(myIndex) = myItem.SubItems(1).Text
                    myIndex += 1
                Next

                ' Only the marked-files path marks the file cache as out of date.
                AppState.FileCacheUpToDate = False
                arguments.TotalFiles = myIndex
                arguments.Length = myIndex

                ' Cleared only after the checked items have been copied into the arrays.
                My.Forms.GetMainForm().ResultList().Items.Clear()
                My.Forms.GetMainForm().ResultList().Sorting = SortOrder.None

            ElseIf arguments.Source = ReplaceDefaults.SourceType.Folder Then
                'reset it for processing
                arguments.Options = ReplaceDefaults.MatchOptions.NotSet
            End If

            ' Each run gets a fresh Stopwatch, started just before the worker is launched.
            arguments.Timer = New Stopwatch
            arguments.Timer.Start()

            My.Forms.GetMainForm().Thumbnail().Image = ImageResources.GetBitmap02()

            My.Forms.GetMainForm().GetToolTip().SetToolTip(My.Forms.GetMainForm().Thumbnail(), StringResolver.ResolveString(918939149))

            ' IsSearching and LastSearch are set only after every check has passed, just before
            ' RunWorkerAsync passes arguments to the Worker.
            AppState.IsSearching = True
            AppState.LastSearch = arguments

            My.Forms.GetMainForm().Worker().RunWorkerAsync(arguments)

        Catch ex As Exception
            My.Forms.GetMainForm().Cursor = Cursors.Arrow
            ' Inside a Catch, Err.Description holds the caught exception's message.
            If Not AppState.ArgUnattended Then MsgBox(StringResolver.ResolveString(918939164) & Err.Description, MsgBoxStyle.Exclamation)
            arguments.Session = ReplaceDefaults.ReplaceSession.OtherError
        End Try


    End Sub

    ''' <summary>
    ''' Returns False when the run must stop. Most failures set Session to emptyBox. A missing
    ''' TaskRules and a rejected pattern return False without touching Session.
    ''' </summary>
    Function ReadSearchOptions(ByRef arguments As ReplaceDefaults.OperationState) As Boolean

        ' Per-run fields are reset on every call, before any check can fail.
        Try
            'Set up values for the search
            arguments.RuleIndex = 0
            arguments.IsDirty = False
            arguments.FuzzyTolerance = 0
            arguments.FuzzyType = 0
            arguments.ScanSubfolders = AppState.ScanSubs
            arguments.SearchType = My.Forms.GetMainForm().GetTabControlTwo().SelectedIndex
            arguments.ShowPreview = My.Forms.GetMainForm().ReportProgressCheck().Checked
            arguments.Log = New StringBuilder
            arguments.Output = New StringBuilder
            arguments.KeepTimeStamps = AppState.KeepTimeStamps
            ' A replace requested through AppState.ArgReplaceRequested always skips the
            ' replace-count confirmation. Otherwise the stored AppState setting applies.
            If AppState.ArgReplaceRequested Then
                arguments.ConfirmReplaceCount = False
            Else
                arguments.ConfirmReplaceCount = AppState.ConfirmReplaceCount
            End If

            ' Any other index leaves Source at its previous value. Index 1 with MarkedFiles set does
            ' the same.
            Select Case My.Forms.GetMainForm().GetMainTabs().SelectedIndex
                Case 0
                    arguments.Source = ReplaceDefaults.SourceType.Folder
                Case 1

                    If Not arguments.MarkedFiles Then
                        arguments.Source = ReplaceDefaults.SourceType.SingleFile
                    End If

                Case 2
                    arguments.Source = ReplaceDefaults.SourceType.Clipboard
            End Select

            ' Line and binary settings are read only for file sources. A clipboard source keeps
            ' whatever LineMode, BinaryMode, FirstLine and LastLine arguments already held.
            If arguments.Source = ReplaceDefaults.SourceType.Folder Or arguments.Source = ReplaceDefaults.SourceType.SingleFile Then

                ' On the ExtraTab, BinaryMode can be True only while LineMode is False, and
                ' FirstLine and LastLine are left unchanged.
                If My.Forms.GetMainForm().FilterTabs().SelectedTab Is My.Forms.GetMainForm().ExtraTab() Then
                    arguments.LineMode = My.Forms.GetMainForm().GetShowHintCheck().Checked

                    If arguments.LineMode Then
                        arguments.BinaryMode = False
                    Else
                        arguments.BinaryMode = My.Forms.GetMainForm().GetAutoSaveCheck().Checked
                    End If

                Else
                    ' Any other filter tab forces line mode and reads a line range. When the range
                    ' end is disabled, LastLine is 0.
                    arguments.LineMode = True
                    arguments.BinaryMode = False
                    arguments.FirstLine = Convert.ToInt32(My.Forms.GetMainForm().GetTimeoutInput().Value)

                    If My.Forms.GetMainForm().GetEnableLogCheck().Checked Then
                        arguments.LastLine = Convert.ToInt32(My.Forms.GetMainForm().GetLimitInput().Value)

                        'Check the values are set OK
                        If arguments.FirstLine > arguments.LastLine Then
                            If Not AppState.ArgUnattended Then MsgBox(StringResolver.ResolveString(918939193), MsgBoxStyle.Exclamation)
                            arguments.Session = ReplaceDefaults.ReplaceSession.emptyBox
                            Return False
                        End If
                    Else
                        arguments.LastLine = 0
                    End If

                End If
            End If

            If arguments.SearchType = ReplaceDefaults.SearchScope.prune Then
                ' Val reads leading digits, so "12abc" gives 12 and "abc" gives 0. With no combo
                ' selection, FuzzyType becomes 0.
                arguments.FuzzyTolerance = CInt(Val(My.Forms.GetMainForm().NameInput().Text))
                arguments.FuzzyExactMatches = My.Forms.GetMainForm().EnableCheck().Checked
                arguments.FuzzyType = My.Forms.GetMainForm().FilterCombo().SelectedIndex + 1
            End If


            ' Each case except changeFileNamePath replaces Rules with a new one-element array.
            ' ReDim without Preserve drops earlier rules and leaves the new rule's fields at their
            ' defaults. A SearchType outside these four cases leaves Rules as it was.
            Select Case arguments.SearchType

                Case ReplaceDefaults.SearchScope.filter
                    If My.Forms.GetMainForm().FindInput().Text = String.Empty Then
                        If Not AppState.ArgUnattended Then MsgBox(StringResolver.ResolveString(918939216), MsgBoxStyle.Information)
                        arguments.Session = ReplaceDefaults.ReplaceSession.emptyBox
                        Return False
                    End If
                    ' AndAlso skips both Contains checks when LineMode is False. In line mode, a
                    ' pattern containing either of the two resolved strings is refused.
                    If arguments.LineMode AndAlso (My.Forms.GetMainForm().FindInput().Text.Contains(StringResolver.ResolveString(918916547)) Or My.Forms.GetMainForm().FindInput().Text.Contains(StringResolver.ResolveString(918916561))) Then
                        If Not AppState.ArgUnattended Then MsgBox(StringResolver.ResolveString(918939535), MsgBoxStyle.Information)
                        arguments.Session = ReplaceDefaults.ReplaceSession.emptyBox
                        Return False
                    End If
                    ReDim arguments.Rules(0)
                    arguments.Rules(0).SearchPattern = My.Forms.GetMainForm().FindInput().Text
                    ' Suffix is copied before ConvertPatternForMode rewrites SearchPattern through
                    ' ByRef, so Suffix keeps the text as typed.
                    arguments.Rules(0).Suffix = arguments.Rules(0).SearchPattern

                    arguments.Rules(0).ReplaceText = My.Forms.GetMainForm().ReplaceInput().Text
                    ' Indexes above 4 also select a pattern mode. For example, index 6 gives mode
                    ' 2 (ReplaceWithFilePath) and is also passed whole below as replaceCase 6.
                    If My.Forms.GetMainForm().PageSelector().SelectedIndex > 4 Then
                        ApplyPatternMode(arguments.Rules(0), My.Forms.GetMainForm().PageSelector().SelectedIndex - 4)
                    End If


                    ' ConvertPatternForMode may rewrite SearchPattern, ReplaceText and Options
                    ' through ByRef before the Regex is built from them. A False result returns
                    ' without touching Session. A Regex constructor exception for a bad pattern
                    ' goes to the Catch, which sets emptyBox.
                    If ConvertPatternForMode(arguments.Rules(0).SearchPattern, arguments.Rules(0).ReplaceText, arguments.Rules(0).Options, My.Forms.GetMainForm().ConfirmCheck().Checked, My.Forms.GetMainForm().GetCheckBoxTwo().Checked, My.Forms.GetMainForm().GetCheckBoxThree().Checked, My.Forms.GetMainForm().PageSelector().SelectedIndex) Then

                        arguments.Rules(0).Matcher = New Regex(arguments.Rules(0).SearchPattern, arguments.Rules(0).Options)
                    Else
                        Return False
                    End If


                Case ReplaceDefaults.SearchScope.transform
                    If My.Forms.GetMainForm().TransformFindInput().Text = String.Empty Then
                        If Not AppState.ArgUnattended Then MsgBox(StringResolver.ResolveString(918939571), MsgBoxStyle.Information)
                        arguments.Session = ReplaceDefaults.ReplaceSession.emptyBox
                        Return False
                    End If
                    ' Unlike the filter case, this check is skipped when AppState.RegExIndented is
                    ' set. And evaluates both sides here.
                    If arguments.LineMode And Not AppState.RegExIndented Then
                        If My.Forms.GetMainForm().TransformFindInput().Text.Contains(StringResolver.ResolveString(918916547)) Or My.Forms.GetMainForm().TransformFindInput().Text.Contains(StringResolver.ResolveString(918916561)) Then
                            If Not AppState.ArgUnattended Then MsgBox(StringResolver.ResolveString(918939628), MsgBoxStyle.Information)
                            arguments.Session = ReplaceDefaults.ReplaceSession.emptyBox
                            Return False
                        End If
                    End If
                    ReDim arguments.Rules(0)
                    arguments.Rules(0).SearchPattern = My.Forms.GetMainForm().TransformFindInput().Text
                    arguments.Rules(0).Suffix = arguments.Rules(0).SearchPattern
                    arguments.Rules(0).ReplaceText = My.Forms.GetMainForm().GetTextBoxTwo().Text

                    ' ApplyPatternMode runs for every combo index with no offset. The filter case
                    ' subtracts 4 and calls it only for indexes above 4.
                    ApplyPatternMode(arguments.Rules(0), My.Forms.GetMainForm().GetThemeCombo().SelectedIndex)

                    ' BuildRegexOptions gets False as its last argument, where the filter case
                    ' passes the page index to ConvertPatternForMode.
                    If BuildRegexOptions(arguments.Rules(0).SearchPattern, arguments.Rules(0).ReplaceText, arguments.Rules(0).Options, My.Forms.GetMainForm().GetCheckBoxFour().Checked, My.Forms.GetMainForm().GetCheckBoxSix().Checked, My.Forms.GetMainForm().GetCheckBoxFive().Checked, False) Then

                        arguments.Rules(0).Matcher = New Regex(arguments.Rules(0).SearchPattern, arguments.Rules(0).Options)
                    Else
                        Return False
                    End If


                Case ReplaceDefaults.SearchScope.prune
                    If My.Forms.GetMainForm().SearchInput().Text = String.Empty Then
                        If Not AppState.ArgUnattended Then MsgBox(StringResolver.ResolveString(918939412), MsgBoxStyle.Information)
                        arguments.Session = ReplaceDefaults.ReplaceSession.emptyBox
                        Return False
                    End If
                    ' This case sets no Matcher and no ReplaceText, only the pattern and its
                    ' Suffix copy.
                    ReDim arguments.Rules(0)
                    arguments.Rules(0).SearchPattern = My.Forms.GetMainForm().SearchInput().Text
                    arguments.Rules(0).Suffix = arguments.Rules(0).SearchPattern

                Case ReplaceDefaults.SearchScope.changeFileNamePath
                    ' A missing TaskRules returns False with no message and Session left
                    ' unchanged.
                    If AppState.TaskRules Is Nothing Then
                        Return False
                    End If
                    ' Clone gives Rules its own array, so resizing or reassigning Rules leaves
                    ' TaskRules as it was. IsDirty makes StartSearch call ApplyOptions.
                    arguments.Rules = DirectCast(AppState.TaskRules.Clone, ReplaceDefaults.RegexRule())
                    arguments.IsDirty = True
            End Select


        Catch ex As Exception
            ' Any exception while reading the form, including a bad Regex pattern, ends here with
            ' emptyBox.
            If Not AppState.ArgUnattended Then MsgBox(StringResolver.ResolveString(918939459) & ex.Message)
            arguments.Session = ReplaceDefaults.ReplaceSession.emptyBox
            Return False
        End Try

        ' Reached only when no case returned False. The prune and changeFileNamePath cases build
        ' no Regex here.
        Return True

    End Function

End Module
