' Runs a search, and optionally a replace, over a prepared list of files or over clipboard text.
' ApplyOptions reads option directives from the rule list into an OperationState. RunSearch then
' walks the file list held in ClipboardReader's arrays and calls SearchFile once per file, passing
' that same state. SearchFile counts matches for one group of rules, may rewrite the text and
' write it out, and adds a row to ReplaceDefaults.ListItems. The module fields hold state shared
' across these calls: the preview box, the per-file skip flags and a cached shell type name.
' RunSearch resets state.RuleIndex to FirstRuleIndex before each file, because SearchFile reads
' its rule group from there.
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.Text
Imports System.IO

Module SearchEngine

	'Searching---------------------------------------------------------------------------------------------------------------------------------------

	Private _previewBox As RichTextBox
	''' <summary>
	''' Indexed by state.FileIndex, so it must hold at least TotalFiles entries before RunSearch
	''' starts. A True entry makes RunSearch pass over that file. RunSearch sets entries itself when
	''' a file throws, or when a replace run finds no match outside MarkedFiles mode.
	''' </summary>
	Public _fileSkipped() As Boolean

    ''' <summary>
    ''' Sequential layout with an Auto charset keeps the fields in declared order. The two ByValTStr
    ''' strings are stored inline at fixed lengths of 260 and 80 characters, so Marshal.SizeOf
    ''' covers the whole buffer the shell call fills.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> _
    Private Structure ShellFileInfo
        Public IconHandle As IntPtr
        Public IconIndex As Integer
        Public Attributes As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Public DisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public TypeName As String
    End Structure

    ''' <summary>
    ''' Declare Auto binds to the ANSI or Unicode entry point to match the structure's Auto charset.
    ''' The returned IntPtr is ignored; SearchFile reads only TypeName from the structure filled
    ''' through the ByRef argument.
    ''' </summary>
    Private Declare Auto Function SHGetFileInfo Lib "shell32.dll" Alias "SHGetFileInfo" (ByVal path As String, ByVal fileAttributes As Int32, ByRef info As ShellFileInfo, ByVal infoSize As Int32, ByVal flags As Int32) As IntPtr

    ''' <summary>
    ''' A single shared structure, refilled only when the file extension changes. Files that share
    ''' an extension therefore reuse the TypeName fetched for the first one.
    ''' </summary>
    Private _fileInfo As ShellFileInfo = Nothing
    ''' <summary>
    ''' Cache key for _fileInfo, compared against the extension of each listed path before the shell
    ''' lookup runs.
    ''' </summary>
    Private _lastExtension As String = StringResolver.ResolveString(918920170)

    ''' <summary>
    ''' Splits value on the hyphen and parses the part before it (first True) or the part after it.
    ''' Any failure returns Date.MinValue instead of throwing: a missing hyphen, or text that does
    ''' not fit the format. The callers therefore keep their filter flag set, with MinValue as that
    ''' bound.
    ''' </summary>
    Private Function ParseRangeDate(value As String, first As Boolean) As Date

        Try
            If first Then
                ' Without a hyphen, Split returns the whole string as element 0, so the first date
                ' is the entire value.
                value = value.Split("-"c)(0)
            Else
                ' Without a hyphen there is no element 1; the exception this throws is caught
                ' below.
                value = value.Split("-"c)(1)
            End If

            ' ParseExact with no styles allows no surrounding whitespace, so spaces around the
            ' hyphen make the parse fail and return MinValue.
            ParseRangeDate = Date.ParseExact(value, StringResolver.ResolveString(918920162), System.Globalization.CultureInfo.InvariantCulture)

        Catch
            ParseRangeDate = Date.MinValue
        End Try

    End Function

    ''' <summary>
    ''' Reads rules from state.RuleIndex + 1 onward as option directives and copies their settings
    ''' into state. It returns True on reaching either stop keyword, leaving RuleIndex on that
    ''' rule. It returns False once the rules run out.
    ''' </summary>
    Public Function ApplyOptions(ByRef state As ReplaceDefaults.OperationState) As Boolean

        ' The function's result doubles as the loop flag. The While condition reads it, so the
        ' scan stops right after a stop keyword sets it True.
        ApplyOptions = False

        Dim rule As ReplaceDefaults.RegexRule

        ' On a resumed call, first skip a run of rules whose VariationName is the first stop
        ' keyword, then step back one so the main loop reads the first other rule. Example:
        ' RuleIndex 2, rules 3 and 4 are that keyword, rule 5 is not; this ends at 4 and the loop
        ' below starts at 5.
        If state.RuleIndex > -1 Then

            While state.RuleIndex < state.Rules.Length - 1
                state.RuleIndex += 1
                rule = state.Rules(state.RuleIndex)
                If rule.VariationName <> StringResolver.ResolveString(918924685) Then
                    ' If every remaining rule is that keyword, the loop ends with RuleIndex on the
                    ' last rule. The main loop then does not run and the call returns False.
                    state.RuleIndex -= 1
                    Exit While
                End If
            End While

        End If

        ' Each pass advances one rule. A VariationName matching no case changes nothing, so
        ' ordinary search rules between directives are passed over. With an empty Rules array, -1
        ' < -1 is False and the call returns False at once.
        While state.RuleIndex < state.Rules.Length - 1 And Not ApplyOptions

            state.RuleIndex += 1
            rule = state.Rules(state.RuleIndex)

            Select Case rule.VariationName

                ' Both stop keywords leave RuleIndex on the keyword rule itself, which the next
                ' call's skip step and RunSearch's FirstRuleIndex build on.
                Case StringResolver.ResolveString(918924685)
                    ApplyOptions = True

                Case StringResolver.ResolveString(918920179)
                    ApplyOptions = True

                ' Only the source and filter directives set HasChanges. The output and mode
                ' directives set IsLastPass instead, and the date, timestamp and RequireAllRules
                ' directives set neither.
                Case StringResolver.ResolveString(918924716)
                    state.StartPath = rule.Replacement
                    state.Source = ReplaceDefaults.SourceType.Folder
                    state.HasChanges = True

                Case StringResolver.ResolveString(918924757)
                    state.FileTypeFilter = rule.Replacement
                    state.HasChanges = True

                Case StringResolver.ResolveString(918924550)
                    state.ExcludeFilter = rule.Replacement
                    state.HasChanges = True

                Case StringResolver.ResolveString(918924595)
                    state.ScanSubfolders = True
                    state.HasChanges = True

                Case StringResolver.ResolveString(918924647)
                    state.ScanSubfolders = False
                    state.HasChanges = True

                Case StringResolver.ResolveString(918924953)
                    state.StartPath = rule.Replacement
                    state.Source = ReplaceDefaults.SourceType.SingleFile
                    state.HasChanges = True

                ' IsActive and IsAltActive share the filter's single FromDate and ToDate.
                ' Whichever of these two directives comes later therefore sets the range used by
                ' both flags.
                Case StringResolver.ResolveString(918925002)
                    Try
                        state.FileDateFilter.IsActive = True
                        state.FileDateFilter.FromDate = ParseRangeDate(rule.Replacement, True)
                        state.FileDateFilter.ToDate = ParseRangeDate(rule.Replacement, False)
                    Catch
                        state.FileDateFilter.IsActive = False
                    End Try

                Case StringResolver.ResolveString(918924829)
                    Try
                        state.FileDateFilter.IsAltActive = True
                        state.FileDateFilter.FromDate = ParseRangeDate(rule.Replacement, True)
                        state.FileDateFilter.ToDate = ParseRangeDate(rule.Replacement, False)
                    Catch
                        state.FileDateFilter.IsAltActive = False
                    End Try

                Case StringResolver.ResolveString(918924911)
                    Try
                        state.FolderDateFilter.IsActive = True
                        state.FolderDateFilter.FromDate = ParseRangeDate(rule.Replacement, True)
                        state.FolderDateFilter.ToDate = ParseRangeDate(rule.Replacement, False)
                    Catch
                        state.FolderDateFilter.IsActive = False
                    End Try

                Case StringResolver.ResolveString(918925246)
                    Try
                        state.FolderDateFilter.IsAltActive = True
                        state.FolderDateFilter.FromDate = ParseRangeDate(rule.Replacement, True)
                        state.FolderDateFilter.ToDate = ParseRangeDate(rule.Replacement, False)
                    Catch
                        state.FolderDateFilter.IsAltActive = False
                    End Try

                ' Each output-destination directive marks the pass as the last one, alongside
                ' choosing where SearchFile writes.
                Case StringResolver.ResolveString(918925151)
                    state.Destination = ReplaceDefaults.PasteDestination.ReplaceFile
                    state.IsLastPass = True

                ' Files go straight into OutputFolder under their own names; 159 differs only by
                ' mirroring the source folders through BuildMirroredPath.
                Case StringResolver.ResolveString(918923402)
                    state.Destination = ReplaceDefaults.PasteDestination.NewFileInFolder
                    state.OutputFolder = rule.Replacement
                    state.KeepFolderStructure = False
                    state.IsLastPass = True

                Case StringResolver.ResolveString(918923467)
                    state.Destination = ReplaceDefaults.PasteDestination.NewFileInFolder
                    state.OutputFolder = rule.Replacement
                    state.KeepFolderStructure = True
                    state.IsLastPass = True

                Case StringResolver.ResolveString(918923291)
                    ' An empty Replacement ignores this directive entirely, leaving Destination as
                    ' it was.
                    If Not rule.Replacement = String.Empty Then

                        state.Destination = ReplaceDefaults.PasteDestination.NewFileName

                        ' Example: "pre,suf" gives prefix "pre" and suffix "suf", so SearchFile
                        ' writes a.txt as preasuf.txt in the same folder. "pre" alone leaves
                        ' NameSuffix at its earlier value, and any text after a second comma is
                        ' dropped.
                        Dim parts As String() = rule.Replacement.Split(","c)
                        state.NamePrefix = parts(0)

                        If UBound(parts) > 0 Then
                            state.NameSuffix = parts(1)
                        End If

                        state.IsLastPass = True

                    End If

                Case StringResolver.ResolveString(918923736)
                    state.BinaryMode = True
                    state.IsLastPass = True

                Case StringResolver.ResolveString(918923533)
                    state.BinaryMode = False
                    state.IsLastPass = True

                Case StringResolver.ResolveString(918923552)
                    state.LineMode = True
                    state.IsLastPass = True

                Case StringResolver.ResolveString(918923609)
                    state.LineMode = False
                    state.IsLastPass = True

                ' Line bounds apply only when reading line by line, so both bound directives also
                ' force LineMode. CInt rounds a fractional value and throws on non-numeric text.
                Case StringResolver.ResolveString(918923632)
                    state.LineMode = True
                    state.FirstLine = CInt(rule.Replacement)
                    state.IsLastPass = True

                Case StringResolver.ResolveString(918923937)
                    state.LineMode = True
                    state.LastLine = CInt(rule.Replacement)
                    state.IsLastPass = True

                Case StringResolver.ResolveString(918923356)
                    state.KeepTimeStamps = True

                Case StringResolver.ResolveString(918923670)
                    state.KeepTimeStamps = False

                ' No directive here sets RequireAllRules back to False.
                Case StringResolver.ResolveString(918925068)
                    state.RequireAllRules = True

            End Select

        End While

    End Function

    ''' <summary>
    ''' Walks files from state.FileIndex to state.TotalFiles - 1 and stops early once
    ''' AppState.StopRequested is set. FileIndex is left one past the last file visited.
    ''' </summary>
    Sub RunSearch(ByRef worker As BackgroundWorker, ByRef state As ReplaceDefaults.OperationState)

        ' A single NamePair is reused for every report. Key carries status text and Value the
        ' current file name, so a per-file report still carries the last status Key.
        Dim progressInfo As ReplaceDefaults.NamePair = Nothing
        Dim filePath As String = String.Empty
        Dim found As Integer
        Dim percent As Integer
        ' Starting lastReport at Now means the first status report waits at least the half-second
        ' interval.
        Dim lastReport As Date = Now
        Dim interval As TimeSpan = TimeSpan.FromSeconds(0.5)

        If AppState.PreviewAll = True And state.ShowPreview = True Then
            _previewBox = New RichTextBox
            _previewBox.Font = AppState.PreviewFont
        End If

        ' StopRequested is checked once per file here, and SearchFile checks it again while
        ' reading.
        While state.FileIndex <= state.TotalFiles - 1 And AppState.StopRequested = False

            If Now - lastReport > interval Then

                ' TotalFiles 1 would make the divisor zero, and CInt cannot convert the resulting
                ' infinity.
                If state.TotalFiles = 1 Then
                    percent = 100
                Else
                    ' Example: FileIndex 49 with TotalFiles 100 gives 49 / 99 * 100 = 49.49,
                    ' reported as 49.
                    percent = CInt((state.FileIndex / (state.TotalFiles - 1)) * 100)
                End If

                ' A replace run shows only match and file totals. A search run also shows the
                ' position, FileIndex of TotalFiles.
                If state.Options = ReplaceDefaults.MatchOptions.SearchAndReplace And state.Replace = True Then
                    progressInfo.Key = StringResolver.ResolveString(918919938) & state.TotalMatchCount & StringResolver.ResolveString(918919954) & state.MatchedFileCount & StringResolver.ResolveString(918919975)
                    worker.ReportProgress(percent, progressInfo)
                Else
                    progressInfo.Key = StringResolver.ResolveString(918919993) & state.FileIndex & StringResolver.ResolveString(918920008) & state.TotalFiles & StringResolver.ResolveString(918920029) & state.TotalMatchCount & StringResolver.ResolveString(918919954) & state.MatchedFileCount & StringResolver.ResolveString(918919975)
                    worker.ReportProgress(percent, progressInfo)
                End If

                lastReport = Now

            End If

            ' A skipped file still advances FileIndex, so it counts toward the percentage.
            If Not _fileSkipped(state.FileIndex) = True Then
                Try

                    ' With a clipboard source, filePath stays empty and SearchFile reads
                    ' state.ClipboardText instead. FileNames and FolderIndexes are parallel arrays
                    ' indexed by FileIndex, and FolderIndexes selects the entry in FolderNames.
                    If Not state.Source = ReplaceDefaults.SourceType.Clipboard Then
                        filePath = System.IO.Path.Combine(ClipboardReader.FolderNames(ClipboardReader.FolderIndexes(state.FileIndex)), ClipboardReader.FileNames(state.FileIndex))
                        progressInfo.Value = ClipboardReader.FileNames(state.FileIndex)
                        ' Sends -99 in place of a percentage with the file name in Value, unlike
                        ' the status reports, which send a computed percentage.
                        worker.ReportProgress(-99, progressInfo)
                    End If

                    ' SearchFile starts its rule scan at RuleIndex, so each file starts again
                    ' from the same rule.
                    state.RuleIndex = state.FirstRuleIndex
                    found = SearchFile(filePath, state, True)

                    ' SearchFile returns -1 on error. That value is not above 0, so an erroring
                    ' file takes the Else branch and is marked skipped in a replace run.
                    If found > 0 Then
                        state.TotalMatchCount += found
                        state.MatchedFileCount += 1
                    Else

                        ' Because _fileSkipped is a module field, any later RunSearch call using
                        ' the same array also passes over these files.
                        If state.Replace = True And state.MarkedFiles = False Then
                            _fileSkipped(state.FileIndex) = True
                        End If

                    End If

                Catch
                    ' Covers exceptions outside SearchFile's own handling, such as an index out of
                    ' range in the ClipboardReader arrays. The file is marked skipped and logged.
                    _fileSkipped(state.FileIndex) = True
                    state.Buffer += StringResolver.ResolveString(918920039) & filePath & StringResolver.ResolveString(918927034)
                End Try
            End If

            state.FileIndex += 1

        End While

        ' The final report always sends 100, whether the loop finished or StopRequested ended it
        ' early.
        If state.Options = ReplaceDefaults.MatchOptions.SearchAndReplace And state.Replace = True Then
            progressInfo.Key = StringResolver.ResolveString(918938763) & state.FileIndex & StringResolver.ResolveString(918926406) & state.TotalFiles
            worker.ReportProgress(100, progressInfo)
        Else
            progressInfo.Key = StringResolver.ResolveString(918919993) & state.FileIndex & StringResolver.ResolveString(918926406) & state.TotalFiles
            worker.ReportProgress(100, progressInfo)
        End If

        If AppState.PreviewAll = True And state.ShowPreview = True Then
            ' Header receives the RTF of every file previewed during this run.
            state.Header = _previewBox.Rtf
            _previewBox.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Returns the match count for one file or clipboard text. It returns -1 on an unexpected error
    ''' and 0 when StopRequested stops the search; a count of 0 means no write takes place.
    ''' </summary>
    Public Function SearchFile(ByRef filePath As String, ByRef state As ReplaceDefaults.OperationState, ByVal addToList As Boolean) As Integer

        Dim fileEncoding As Encoding = Nothing
        Dim item As ListViewItem
        Dim text As String = String.Empty
        ' Receives the text of each extracted match from CollectMatches. It reaches state.Log only
        ' when Extract is set and the file's count is above 0.
        Dim matches As New StringBuilder
        Dim info As FileInfo = Nothing
        ' Set by a missing file, by the read helpers, by an exception in line mode, or by the
        ' outer Catch. It blocks the write and selects the red error row in the list.
        Dim failed As Boolean = False
        Dim line As String
        Dim lineEnding As String
        Dim encodingName As String = String.Empty
        Dim found As Integer = 0
        Dim countBefore As Integer = 0
        Dim lineNumber As Integer
        Dim moreRules As Boolean
        Dim ruleIndex As Integer
        Dim expression As String
        Dim moreLineRules As Boolean
        Dim ruleMatched() As Boolean
        Dim lineExpression As String
        Dim allMatched As Boolean
        Dim lastCount As Integer
        ' The line number of the first matching line in line mode. When a preview is shown,
        ' SearchAndHighlight's return value replaces it. It is stored in the Tag of the count
        ' column.
        Dim firstLine As Integer = 0
        ' The preview box's SelectionStart before this file's text is added. It is stored as
        ' item.Tag.
        Dim previewStart As Integer = 0

        Try

            ' Clipboard text needs no file; it comes from state.ClipboardText and info stays
            ' Nothing.
            If state.Source = ReplaceDefaults.SourceType.Folder Or state.Source = ReplaceDefaults.SourceType.SingleFile Then

                ' File.Exists also returns False when the path cannot be checked, so an unreadable
                ' location is reported as missing.
                If System.IO.File.Exists(filePath) Then
                    info = New FileInfo(filePath)
                Else
                    failed = True
                    state.Buffer += StringResolver.ResolveString(918938778) & filePath & StringResolver.ResolveString(918927034)
                End If
            End If

            If failed = False Then

                ' LineMode False searches the whole text at once; True reads line by line
                ' within FirstLine..LastLine.
                If state.LineMode = False Then

                    If state.Source = ReplaceDefaults.SourceType.Clipboard Then
                        text = state.ClipboardText
                    Else
                        If state.BinaryMode = True Then
                            ' BinaryMode switches both reading and the later write to the binary
                            ' helpers.
                            text = FileIO2.ReadBinaryFile(filePath, failed)
                            encodingName = StringResolver.ResolveString(918938789)
                        Else
                            text = FileIO2.ReadTextFile(filePath, fileEncoding, encodingName, failed, Nothing)
                        End If
                    End If

                    ' A local copy keeps state.RuleIndex at the start of the group. The caller's
                    ' position is unchanged, and line mode can restart from it on every line.
                    ruleIndex = state.RuleIndex
                    moreRules = True
                    lastCount = 0
                    If failed = False Then

                        ' The loop stops at the end of the rules array, at the first empty
                        ' pattern, or when a stop is requested.
                        Do Until ruleIndex > UBound(state.Rules) Or moreRules = False Or AppState.StopRequested = True

                            ' A rule with an empty SearchPattern ends the group that began at
                            ' RuleIndex.
                            If state.Rules(ruleIndex).SearchPattern <> String.Empty Then
                                If state.Extract = True Then
                                    If state.FuzzyType > 0 Then
                                        ' Fuzzy extraction builds a pattern from the text itself.
                                        ' An empty result means there is nothing to collect. These
                                        ' matches always use IgnoreCase, whatever the rule's own
                                        ' Options.
                                        expression = TextSearch.BuildSearchExpression(text, state.Rules(ruleIndex).SearchPattern, state.FuzzyTolerance, state.FuzzyExactMatches, state.FuzzyType)
                                        If expression <> String.Empty Then
                                            found += RegexTextHelper.CollectMatches(text, expression, RegexOptions.IgnoreCase, matches)
                                        End If
                                    Else
                                        found += RegexTextHelper.CollectMatches(text, state.Rules(ruleIndex).SearchPattern, state.Rules(ruleIndex).Options, matches)
                                    End If
                                Else
                                    If state.FuzzyType = 0 Then
                                        ' Plain counting uses the rule's Matcher. Plain extraction
                                        ' instead passes SearchPattern and the rule's Options to
                                        ' the helper.
                                        found += state.Rules(ruleIndex).Matcher.Matches(text).Count
                                    Else
                                        found += TextSearch.CountMatches(text, state.Rules(ruleIndex).SearchPattern, state.FuzzyTolerance, state.FuzzyExactMatches, state.FuzzyType)
                                    End If
                                End If

                                ' Rules run in order on the same text, so each rule counts what
                                ' earlier replacements left. Example: if rule 1 turns "a" into
                                ' "b", rule 2 searching "b" counts both the original and the new
                                ' ones.
                                If state.Replace = True And (state.Options = ReplaceDefaults.MatchOptions.SearchAndReplace Or state.IsDirty = True) Then

                                    If state.Rules(ruleIndex).UseEvaluator = True Then
                                        ' UseEvaluator rules replace through their Evaluator; the
                                        ' others use ReplaceText as a fixed replacement string.
                                        text = state.Rules(ruleIndex).Matcher.Replace(text, state.Rules(ruleIndex).Evaluator)
                                    Else
                                        If state.Source = ReplaceDefaults.SourceType.Clipboard Then
                                            If state.Rules(ruleIndex).ReplaceWithFileName = True Or state.Rules(ruleIndex).ReplaceWithFilePath = True Then
                                                ' Clipboard text has no file name or path, so both
                                                ' options substitute the same resolved text.
                                                state.Rules(ruleIndex).ReplaceText = StringResolver.ResolveString(918919653)
                                            End If
                                        Else
                                            If state.Rules(ruleIndex).ReplaceWithFileName = True Then
                                                state.Rules(ruleIndex).ReplaceText = info.Name
                                            End If

                                            ' Checked after ReplaceWithFileName, so
                                            ' ReplaceWithFilePath wins and the full path replaces
                                            ' the name. ReplaceText is stored back on the rule and
                                            ' carries over to later files.
                                            If state.Rules(ruleIndex).ReplaceWithFilePath = True Then
                                                state.Rules(ruleIndex).ReplaceText = filePath
                                            End If
                                        End If

                                        ' With a string argument, Regex.Replace treats ReplaceText
                                        ' as a replacement pattern, so $ substitutions in it refer
                                        ' to groups of the match.
                                        text = state.Rules(ruleIndex).Matcher.Replace(text, state.Rules(ruleIndex).ReplaceText)

                                    End If

                                End If

                                ruleIndex += 1

                            Else
                                moreRules = False
                            End If

                            ' With RequireAllRules, any rule that adds no matches zeroes the
                            ' count and stops, so every rule in the group has to match at least
                            ' once.
                            If state.RequireAllRules = True And moreRules = True Then
                                If found = lastCount Then
                                    found = 0
                                    Exit Do
                                Else
                                    lastCount = found
                                End If
                            End If

                        Loop

                    End If

                Else

                    'Search file by lines
                    lineNumber = 0
                    ' Sized to the whole rules array and indexed by absolute rule index, so it
                    ' lines up with the check after the file is read.
                    ReDim ruleMatched(state.Rules.Length - 1)
                    Dim output As New StringBuilder
                    lineEnding = String.Empty

                    Try

                        fileEncoding = FileIO2.DetectEncoding(filePath, encodingName)

                        If state.Replace = True And (state.Options = ReplaceDefaults.MatchOptions.SearchAndReplace Or state.IsDirty = True) Then
                            ' The line ending is detected only when the output is rebuilt. Every
                            ' line is then rejoined with that single ending, including the last
                            ' one. Example: "x", CRLF, "y" with no final newline is rebuilt as x
                            ' CRLF y CRLF.
                            lineEnding = FileIO2.DetectLineEnding(filePath, fileEncoding)
                        End If

                        ' FileShare.ReadWrite lets the file open even while another process has it
                        ' open for writing.
                        Using reader As New StreamReader(New FileStream(filePath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), fileEncoding)

                            Do While reader.Peek > -1 And AppState.StopRequested = False

                                line = reader.ReadLine()
                                lineNumber += 1

                                ' Only lines FirstLine..LastLine are searched; LastLine 0
                                ' means no upper bound.
                                If lineNumber >= state.FirstLine And (lineNumber <= state.LastLine Or state.LastLine = 0) Then

                                    ruleIndex = state.RuleIndex
                                    moreLineRules = True
                                    While ruleIndex <= UBound(state.Rules) And moreLineRules = True

                                        If state.Rules(ruleIndex).SearchPattern <> String.Empty Then
                                            ' Saving the count first lets ruleMatched mark a rule
                                            ' only when this rule added matches on this line.
                                            countBefore = found
                                            If state.Extract = True Then
                                                If state.FuzzyType > 0 Then
                                                    lineExpression = TextSearch.BuildSearchExpression(line, state.Rules(ruleIndex).SearchPattern, state.FuzzyTolerance, state.FuzzyExactMatches, state.FuzzyType)
                                                    If lineExpression <> String.Empty Then
                                                        found += RegexTextHelper.CollectMatches(line, lineExpression, RegexOptions.IgnoreCase, matches)
                                                    End If
                                                Else
                                                    found += RegexTextHelper.CollectMatches(line, state.Rules(ruleIndex).SearchPattern, state.Rules(ruleIndex).Options, matches)
                                                End If
                                            Else
                                                If state.FuzzyType = 0 Then
                                                    found += state.Rules(ruleIndex).Matcher.Matches(line).Count
                                                Else
                                                    found += TextSearch.CountMatches(line, state.Rules(ruleIndex).SearchPattern, state.FuzzyTolerance, state.FuzzyExactMatches, state.FuzzyType)
                                                End If
                                            End If

                                            If state.Replace = True And (state.Options = ReplaceDefaults.MatchOptions.SearchAndReplace Or state.IsDirty = True) Then

                                                If state.Rules(ruleIndex).UseEvaluator = True Then
                                                    line = state.Rules(ruleIndex).Matcher.Replace(line, state.Rules(ruleIndex).Evaluator)
                                                Else

                                                    If state.Rules(ruleIndex).ReplaceWithFileName = True Then
                                                        state.Rules(ruleIndex).ReplaceText = info.Name
                                                    End If

                                                    If state.Rules(ruleIndex).ReplaceWithFilePath = True Then
                                                        state.Rules(ruleIndex).ReplaceText = filePath
                                                    End If

                                                    line = state.Rules(ruleIndex).Matcher.Replace(line, state.Rules(ruleIndex).ReplaceText)

                                                End If
                                            End If

                                            If state.RequireAllRules = True Then
                                                If found > countBefore Then
                                                    ruleMatched(ruleIndex) = True
                                                End If
                                            End If

                                            ruleIndex += 1

                                        Else
                                            moreLineRules = False
                                        End If

                                    End While

                                    ' found only grows, so the first line where it turns positive
                                    ' is the first line with any match. Lines outside the range
                                    ' never count.
                                    If firstLine = 0 AndAlso found > 0 Then
                                        firstLine = lineNumber
                                    End If

                                End If

                                ' Every line is copied, including lines outside
                                ' FirstLine..LastLine, so the rewrite keeps them unchanged.
                                If state.Replace = True And (state.Options = ReplaceDefaults.MatchOptions.SearchAndReplace Or state.IsDirty = True) Then
                                    output.Append(line)
                                    output.Append(lineEnding)
                                End If

                            Loop

                        End Using

                        ' Line mode requires every rule in the array with a non-empty SearchPattern
                        ' to have matched on some line; otherwise the file counts as zero.
                        If state.RequireAllRules = True And found > 0 Then
                            allMatched = True
                            Dim lastRule As Integer = UBound(state.Rules)
                            For i As Integer = 0 To lastRule
                                If state.Rules(i).SearchPattern <> String.Empty And ruleMatched(i) = False Then
                                    allMatched = False
                                    Exit For
                                End If
                            Next

                            If allMatched = False Then
                                found = 0
                            End If
                        End If

                    Catch
                        failed = True
                    End Try

                    ' In a search-only line pass, text stays empty. This is why the preview step
                    ' reads the file again.
                    If state.Replace = True Then
                        text = output.ToString
                    End If

                End If

            End If

            ' A stop discards the count: the call returns 0 before any write, list row or
            ' extraction.
            If AppState.StopRequested = True Then
                SearchFile = 0
                Exit Function
            End If

            ' Writing requires SearchAndReplace. With only IsDirty, replacements are made in
            ' memory but nothing is written.
            If state.Replace = True And found > 0 And state.Options = ReplaceDefaults.MatchOptions.SearchAndReplace And failed = False Then

                If state.Destination = ReplaceDefaults.PasteDestination.ReplaceFile Or state.Destination = ReplaceDefaults.PasteDestination.NewFileInFolder Or state.Destination = ReplaceDefaults.PasteDestination.NewFileName Then

                    ' Read-only status blocks only an in-place replace. The new-file destinations
                    ' still write.
                    If Not (info.IsReadOnly = True And state.Destination = ReplaceDefaults.PasteDestination.ReplaceFile) Then
                        Dim originalTime As Date
                        If state.KeepTimeStamps = True Then
                            ' The time is captured before the original is moved or deleted below.
                            originalTime = info.LastWriteTime
                        End If

                        If state.Destination = ReplaceDefaults.PasteDestination.ReplaceFile Then

                            If AppState.KeepBackups = True Then
                                Dim backupPath As String
                                ' If the fourth character from the end equals the resolved text,
                                ' the last four characters are replaced by the backup suffix;
                                ' otherwise the suffix is appended. Example: a path of length 10
                                ' checks position 7 and keeps the first 6 characters.
                                If Mid(filePath, Len(filePath) - 3, 1) = StringResolver.ResolveString(918925794) Then
                                    backupPath = Left(filePath, Len(filePath) - 4) & StringResolver.ResolveString(918938801)
                                Else
                                    backupPath = filePath & StringResolver.ResolveString(918938801)
                                End If

                                ' If trimming and adding the suffix rebuilds the original name,
                                ' the suffix is added once more so the move does not target the
                                ' file itself.
                                If backupPath = filePath Then
                                    backupPath = backupPath & StringResolver.ResolveString(918938801)
                                End If

                                ' File.Move throws when the destination exists, so an older backup
                                ' is deleted first. Either way the original path is free before
                                ' the write below.
                                If System.IO.File.Exists(backupPath) Then
                                    System.IO.File.Delete(backupPath)
                                End If

                                System.IO.File.Move(filePath, backupPath)
                            Else
                                System.IO.File.Delete(filePath)
                            End If

                        End If

                        Dim outputPath As String
                        If state.Destination = ReplaceDefaults.PasteDestination.NewFileInFolder Then
                            If state.KeepFolderStructure = True Then
                                ' BuildMirroredPath also creates any missing folders under
                                ' OutputFolder.
                                outputPath = BuildMirroredPath(filePath, state.OutputFolder)
                            Else
                                outputPath = System.IO.Path.Combine(state.OutputFolder, System.IO.Path.GetFileName(filePath))
                            End If
                        ElseIf state.Destination = ReplaceDefaults.PasteDestination.NewFileName Then
                            outputPath = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(filePath), state.NamePrefix & System.IO.Path.GetFileNameWithoutExtension(filePath) & state.NameSuffix & System.IO.Path.GetExtension(filePath))
                        Else
                            outputPath = filePath
                        End If

                        If state.BinaryMode = True Then
                            FileIO2.WriteBinaryFile(outputPath, text)
                        Else
                            ' UTF-8 without BOM takes priority when WriteUtf8IfAnsi is on and the
                            ' detected name equals the resolved one. Otherwise a positive
                            ' DefaultEncoding overrides, and failing both the file keeps its
                            ' detected encoding.
                            If AppState.WriteUtf8IfAnsi And encodingName = StringResolver.ResolveString(918938822) Then
                                fileEncoding = FileIO2.Utf8NoBom
                            ElseIf AppState.DefaultEncoding > 0 Then
                                fileEncoding = FileIO2.GetConfiguredEncoding()
                            End If

                            FileIO2.WriteTextFile(outputPath, text, fileEncoding)
                        End If

                        ' One line per written file, giving the match count and the path written.
                        state.Output.AppendLine(StringResolver.ResolveString(918926651) & found & StringResolver.ResolveString(918938843) & outputPath)

                        If state.KeepTimeStamps = True Then
                            ' The time goes onto outputPath, which is the new copy for the
                            ' new-file destinations.
                            System.IO.File.SetLastWriteTime(outputPath, originalTime)
                        End If

                        ' A new FileInfo is taken after the write: with different source and
                        ' destination encodings in binary mode, reusing the old one crashed the icon
                        ' lookup once the writer was disposed.
                        info = New FileInfo(filePath)
                    Else
                        ' Read-only files skipped in place are logged and counted in ReadOnlyCount.
                        state.Buffer += StringResolver.ResolveString(918938834) & filePath & StringResolver.ResolveString(918927034)
                        state.ReadOnlyCount += 1
                    End If

                ElseIf state.Destination = ReplaceDefaults.PasteDestination.ClipBoard Or state.Destination = ReplaceDefaults.PasteDestination.ScratchPad Then
                    ' Texts are separated by a line break, with none before the first.
                    If state.Log.Length > 0 Then
                        state.Log.AppendLine(text)
                    Else
                        state.Log.Append(text)
                    End If
                End If

            End If

        Catch
            ' The outer Catch returns -1 and sets failed. The listing step below therefore still
            ' adds a red row.
            state.Buffer += StringResolver.ResolveString(918938872) & filePath & StringResolver.ResolveString(918927034)
            found = -1
            failed = True
        End Try

        Try
            ' ShowAll 3 lists every file, 1 only files with matches, 2 only files without.
            ' MarkedFiles lists all, and failures are always listed.
            If (addToList = True And (AppState.ShowAll = 3 Or (found > 0 And AppState.ShowAll = 1) Or (found = 0 And AppState.ShowAll = 2) Or state.MarkedFiles = True)) Or failed = True Then

                ' Previews are built only for files with matches.
                If AppState.PreviewAll = True AndAlso (state.ShowPreview = True And found > 0) Then

                    If state.LineMode = True Then

                        ' Line mode kept no full text, so the whole file is read again for
                        ' highlighting.
                        text = FileIO2.ReadTextFile(filePath, fileEncoding, encodingName, failed, Nothing)

                    End If

                    If failed = False Then

                        If state.Replace = True Then
                            ' Replacements are previewed for PreviewReplace, or for
                            ' SearchAndReplace when ConfirmReplaceCount is False. ShowReplacements
                            ' is True only for the duration of this call.
                            If state.Options = ReplaceDefaults.MatchOptions.PreviewReplace Or (state.ConfirmReplaceCount = False And state.Options = ReplaceDefaults.MatchOptions.SearchAndReplace) Then
                                previewStart = _previewBox.SelectionStart
                                state.ShowReplacements = True
                                firstLine = TextSearchHelper.SearchAndHighlight(text, filePath, state, True, _previewBox, found)
                                state.ShowReplacements = False
                            End If
                        Else
                            previewStart = _previewBox.SelectionStart
                            firstLine = TextSearchHelper.SearchAndHighlight(text, filePath, state, True, _previewBox, found)
                        End If
                    End If
                End If

                ' The shell lookup runs only when the extension differs from the last one;
                ' otherwise the cached TypeName is reused.
                If _lastExtension <> System.IO.Path.GetExtension(filePath) Then
                    SHGetFileInfo(filePath, 0, _fileInfo, Marshal.SizeOf(_fileInfo), 1024)
                    _lastExtension = System.IO.Path.GetExtension(filePath)
                End If

                If state.Source = ReplaceDefaults.SourceType.Clipboard Then
                    ' Uses the same column order as file rows: name, folder, count with firstLine
                    ' in its Tag, then size with the raw length in its Tag. Len counts characters,
                    ' not bytes.
                    item = New ListViewItem(StringResolver.ResolveString(918919653), 0)
                    item.SubItems.Add(String.Empty)
                    item.SubItems.Add(found)
                    item.SubItems(2).Tag = firstLine
                    item.SubItems.Add(AppState.FormatFileSize(Len(text)))
                    item.SubItems(3).Tag = Len(text)
                    item.SubItems.Add(String.Empty)
                    item.SubItems.Add(String.Empty)
                    item.SubItems.Add(StringResolver.ResolveString(918938650))
                Else
                    item = New ListViewItem(System.IO.Path.GetFileName(filePath))
                    item.SubItems.Add(System.IO.Path.GetDirectoryName(filePath))

                    If failed = False Then

                        ' Each numeric column keeps its raw value in Tag beside the formatted
                        ' text. Columns then follow as created, modified, type, encoding and
                        ' attributes.
                        item.SubItems.Add(found)
                        item.SubItems(2).Tag = firstLine
                        item.SubItems.Add(AppState.FormatFileSize(info.Length))
                        item.SubItems(3).Tag = info.Length
                        item.SubItems.Add(info.CreationTime.ToString)
                        item.SubItems.Add(info.LastWriteTime.ToString)
                        item.SubItems.Add(_fileInfo.TypeName)
                        item.SubItems.Add(encodingName)

                        ' Builds the attributes column by appending one resolved marker per set
                        ' flag, in the order read-only, hidden, system, archive.
                        Dim attributes As String = String.Empty
                        If info.IsReadOnly = True Then
                            attributes = StringResolver.ResolveString(918927476)
                        End If
                        If (info.Attributes And FileAttributes.Hidden) = FileAttributes.Hidden Then
                            attributes += StringResolver.ResolveString(918927412)
                        End If
                        If (info.Attributes And FileAttributes.System) = FileAttributes.System Then
                            attributes += StringResolver.ResolveString(918927580)
                        End If
                        If (info.Attributes And FileAttributes.Archive) = FileAttributes.Archive Then
                            attributes += StringResolver.ResolveString(918927572)
                        End If
                        item.SubItems.Add(attributes)

                        ' Red marks read-only files that an in-place replace would skip.
                        If state.Replace = True And state.Destination = ReplaceDefaults.PasteDestination.ReplaceFile And (state.Options = ReplaceDefaults.MatchOptions.SearchAndReplace Or state.IsDirty = True) And info.IsReadOnly = True Then
                            item.ForeColor = Color.Red
                        End If

                    Else

                        ' A failed row shows resolved text in the count column, zero Tags and
                        ' blank columns. The type column may still hold the TypeName from an
                        ' earlier lookup.
                        item.SubItems.Add(StringResolver.ResolveString(918914355))
                        item.SubItems(2).Tag = 0
                        item.SubItems.Add(String.Empty)
                        item.SubItems(3).Tag = 0
                        item.SubItems.Add(String.Empty)
                        item.SubItems.Add(String.Empty)
                        item.SubItems.Add(_fileInfo.TypeName)
                        item.SubItems.Add(String.Empty)
                        item.SubItems.Add(String.Empty)
                        item.ForeColor = Color.Red

                    End If

                    If state.ShowPreview = True And AppState.PreviewAll = True Then
                        ' Stored as a string holding the preview box offset recorded before this
                        ' file's highlighting.
                        item.Tag = CStr(previewStart)
                    End If

                    If state.MarkedFiles = True Then
                        item.Checked = True
                    End If

                End If

                ReplaceDefaults.ListItems.Add(item)

            End If

            ' Extracted matches go to state.Log, preceded by the file path when ExtractFileNames
            ' is set.
            If state.Extract = True And found > 0 Then

                If AppState.ExtractFileNames = True Then
                    state.Log.AppendLine(filePath)
                End If

                state.Log.Append(matches)

            End If

            ' Errors while listing are swallowed by the empty Catch, so the count computed above
            ' is still returned.
            text = String.Empty
        Catch
        End Try

        SearchFile = found

    End Function

    ''' <summary>
    ''' Mirrors the source path's folders beneath targetFolder, creating each missing one. parts(0),
    ''' the root, is dropped, and the last part is the file name. Example, for a path the initial
    ''' Replace leaves unchanged: C:\a\b\f.txt with target D:\out\ yields D:\out\a, then D:\out\a\b,
    ''' and returns D:\out\a\b\f.txt.
    ''' </summary>
    Private Function BuildMirroredPath(ByRef sourcePath As String, ByRef targetFolder As String) As String

        Dim parts() As String

        parts = Split(sourcePath.Replace(StringResolver.ResolveString(918916992), StringResolver.ResolveString(918916597)), System.IO.Path.DirectorySeparatorChar)
        Dim fileName As String = System.IO.Path.GetFileName(sourcePath)
        Dim index As Integer = 1

        BuildMirroredPath = targetFolder
        ' Trimming one trailing separator keeps the joined path from doubling it.
        If Right(BuildMirroredPath, 1) = System.IO.Path.DirectorySeparatorChar Then
            BuildMirroredPath = Left(BuildMirroredPath, Len(BuildMirroredPath) - 1)
        End If

        ' For a path of only root and file name (UBound 1), the body never runs and the file lands
        ' directly in targetFolder.
        Do Until index = UBound(parts)
            BuildMirroredPath = BuildMirroredPath & System.IO.Path.DirectorySeparatorChar & parts(index)
            If Not System.IO.Directory.Exists(BuildMirroredPath) Then
                System.IO.Directory.CreateDirectory(BuildMirroredPath)
            End If
            index += 1
        Loop

        BuildMirroredPath = System.IO.Path.Combine(BuildMirroredPath, fileName)

    End Function

End Module
