' Runs a find, replace, extract or fuzzy search across one file, a scanned folder or the files
' checked in the results list, and fills the results ListView. ProcessFiles drives the run:
' SetUpInputs turns the form's current tab into 1-based arrays of patterns, replacements and
' RegexOptions. ProcessFiles then builds or reuses the PathLogger file list and calls
' Process_a_file once per file. That call reads the file, counts or extracts matches, adds a row
' and, on a replace pass, writes the file back. With replace confirmation on, a counting pass runs
' first, and the replace pass only reopens files that matched. Flags shared with the rest of the
' program, such as StopOperation, FileCacheValid, ReadOnlyFileCount and LastMatched, carry state
' between these steps.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Module Process
    ''' <summary>
    ''' Receives the SHGetFileInfo result for the SHGFI_TYPENAME request below; only szTypeName is
    ''' read. The fixed lengths 260 and 80 give the marshaller the buffer sizes for the two strings.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout( _
       System.Runtime.InteropServices.LayoutKind.Sequential, _
       CharSet:=System.Runtime.InteropServices.CharSet.Auto)> _
    Private Structure SHFILEINFO
        Public hIcon As IntPtr
        Public iIcon As Integer
        Public dwAttributes As Integer
        <System.Runtime.InteropServices.MarshalAs( _
       System.Runtime.InteropServices.UnmanagedType.ByValTStr, _
       SizeConst:=260)> Public szDisplayName As String
        <System.Runtime.InteropServices.MarshalAs( _
       System.Runtime.InteropServices.UnmanagedType.ByValTStr, _
       SizeConst:=80)> Public szTypeName As String
    End Structure
    ''' <summary>
    ''' Reused for every file, so it keeps the type name of the last file looked up until the next
    ''' lookup replaces it.
    ''' </summary>
    Private FileInfoType As SHFILEINFO = New SHFILEINFO
    Private Const SHGFI_TYPENAME As Integer = &H400
    ''' <summary>
    ''' Extension of the last file whose type name was fetched. Path.GetExtension returns "" or a
    ''' value starting with ".", never "?", so the first file always triggers a lookup.
    ''' </summary>
    Private LastInpExt As String = "?"

    ''' <summary>
    ''' Fills the arrays from index 1; index 0 is left unused, and every later loop starts at 1. On
    ''' empty input or a pattern TestReg rejects, it shows a message or returns False, and the
    ''' caller aborts. The arrays are ByRef because ReDim and the batch copies put new arrays in
    ''' place of the caller's.
    ''' </summary>
    Public Function SetUpInputs(ByRef ft() As String, ByRef rt() As String, ByRef RXOpts() As RegexOptions) As Boolean
        ReDim ft(1)
        ReDim rt(1)
        ReDim RXOpts(1)
        '----- validate and set up search expression and replacement text
        Select Case RepForm.TabControl2.SelectedIndex
            Case 0
                If RepForm.FindText.Text = "" Then
                    MsgBox("Please enter text to find.", MsgBoxStyle.Information)
                    Return False
                Else
                    ft(1) = RepForm.FindText.Text
                    rt(1) = RepForm.RepText.Text
                End If
            Case 1
                If RepForm.RE_FindCombo.Text = "" Then
                    MsgBox("Please enter Regular Expression.", MsgBoxStyle.Information)
                    Return False
                Else
                    ft(1) = RepForm.RE_FindCombo.Text
                    rt(1) = RepForm.RE_ReplaceCombo.Text
                End If
            Case 2
                If RepForm.FuzzyFindCombo.Text = "" Then
                    MsgBox("Please enter text for fuzzy search.", MsgBoxStyle.Information)
                    Return False
                Else
                    ft(1) = RepForm.FuzzyFindCombo.Text
                End If
            Case 3
                ' The batch tab takes whole arrays, which may hold several entries, instead of one
                ' pair from the form.
                If MainMod.BatchFT Is Nothing Then Return False
                ' Clone gives a separate array, so the escaping and normalising below rewrite
                ' elements of the copy and not of the batch arrays.
                ft = MainMod.BatchFT.Clone
                rt = MainMod.BatchRT.Clone
                RXOpts = MainMod.BatchRXOpts.Clone
        End Select
        ' For tabs 0 to 2 UBound is 1, so this runs once. The fuzzy tab matches no case here,
        ' which leaves RXOpts(1) at no options and rt(1) unset.
        For i = 1 To UBound(ft)
            Select Case RepForm.TabControl2.SelectedIndex
                Case 0
                    ' Plain text becomes a literal regex, so the same regex routines serve both
                    ' tabs.
                    ft(i) = FindReplace.AddEscapeChars(ft(i))
                    If RepForm.WholeWordsChk.CheckState = CheckState.Checked Then ft(i) = "\b" & ft(i) & "\b"
                    ' Doubling "$" keeps it literal in a regex replacement: "$5" becomes "$$5",
                    ' which inserts "$5".
                    rt(i) = rt(i).Replace("$", "$$")
                    ' Index 0 is plain replace and matches no case here. Case 0 captures the match
                    ' and puts the text before it ("ab" with "X" gives "Xab"), case 1 after it,
                    ' case 2 deletes, case 3 uses spaces, one per character of the find text.
                    Select Case RepForm.ReplaceTypeCombo.SelectedIndex - 1
                        Case 0
                            ft(i) = "(" & ft(i) & ")"
                            rt(i) = rt(i) & "$1"
                        Case 1
                            ft(i) = "(" & ft(i) & ")"
                            rt(i) = "$1" & rt(i)
                        Case 2
                            rt(i) = ""
                        Case 3
                            ' The width comes from the raw find text, not the escaped pattern:
                            ' "a.b" gives three spaces although ft(i) is "a\.b".
                            rt(i) = Space(Len(RepForm.FindText.Text))
                    End Select
                    RXOpts(i) = RegexOptions.Compiled
                    If RepForm.CaseSensChk.CheckState <> CheckState.Checked Then RXOpts(i) = RXOpts(i) Or RegexOptions.IgnoreCase
                    ' Rejecting the pattern here stops the whole run before any file is touched.
                    If Not FindReplace.TestReg(ft(i)) Then Return False
                Case 1
                    ' Unlike the plain tab, the pattern is not escaped. Only the pattern goes
                    ' through NormalizeIndented and only the replacement through
                    ' ReplaceSpecialChars.
                    ft(i) = FindReplace.NormalizeIndented(ft(i))
                    rt(i) = FindReplace.ReplaceSpecialChars(rt(i))
                    RXOpts(i) = RegexOptions.Compiled
                    If RepForm.RE_CS_Chk.CheckState <> CheckState.Checked Then RXOpts(i) = RXOpts(i) Or RegexOptions.IgnoreCase
                    If RepForm.RE_SL_Chk.CheckState = CheckState.Checked Then RXOpts(i) = RXOpts(i) Or RegexOptions.Singleline
                    If RepForm.RE_Multi_Chk.CheckState = CheckState.Checked Then RXOpts(i) = RXOpts(i) Or RegexOptions.Multiline
                    ' CultureInvariant and ECMACompatible are program-wide settings, not controls
                    ' on this tab.
                    If CultureInvariant Then RXOpts(i) = RXOpts(i) Or RegexOptions.CultureInvariant
                    If ECMACompatible Then RXOpts(i) = RXOpts(i) Or RegexOptions.ECMAScript
                    If Not FindReplace.TestReg(ft(i)) Then Return False
                ' Batch entries keep the options cloned from BatchRXOpts. The pattern is tested
                ' before NormalizeIndented, the reverse of the order used for tab 1.
                Case 3
                    If Not FindReplace.TestReg(ft(i)) Then Return False
                    ft(i) = FindReplace.NormalizeIndented(ft(i))
                    rt(i) = FindReplace.ReplaceSpecialChars(rt(i))
            End Select
        Next
        '----- end validate
        Return True
    End Function

    ''' <summary>
    ''' Rep is ByRef: it is cleared when the user declines the confirmation or stops before the
    ''' replace pass, so the caller sees whether a replace actually ran.
    ''' </summary>
    Public Sub ProcessFiles(ByRef Rep As Boolean, ByRef MarkedFiles As Boolean, ByRef Extract As Boolean)
        Dim StartDir As String = ""
        Dim InpFileNm As String = ""
        Dim Filter As String = ""
        Dim exclu As String = ""
        Dim fTerm(0) As String
        Dim rTerm(0) As String
        Dim RepChkStatus As Integer
        Dim MatchCount, FileCount, TotalMatchCount, Progress As Integer
        Dim SkipThisFile() As Boolean
        Dim ListLine As Integer
        Dim cnt As Integer
        Dim SearchType As Integer
        Dim RXOpts(0) As RegexOptions
        Dim FuzzyExact As Boolean
        Dim FuzzyTolerance As Integer = 0
        Dim Fuzzy As Integer = 0
        Dim get_cache As Boolean = False

        Try
            RepForm.MSelecting = False
            RepForm.SelStatusLabel.Text = ""
            RepForm.MarkedChk.Enabled = False
            StopOperation = False
            SearchType = RepForm.TabControl2.SelectedIndex
            ' All input checks happen before any form state is changed, so an early exit leaves
            ' the previous results showing.
            If SetUpInputs(fTerm, rTerm, RXOpts) = False Then Exit Sub
            If SearchType = 2 Then
                ' Val gives 0 for non-numeric text. Fuzzy is the type index plus one, so any fuzzy
                ' tab run passes a non-zero value and every other tab passes 0.
                FuzzyTolerance = Val(RepForm.FuzzyTolCombo.Text)
                FuzzyExact = RepForm.FuzzyMatchChk.Checked
                Fuzzy = RepForm.FuzzyType.SelectedIndex + 1
            End If
            ' With an empty replacement under the plain replace type, the user must confirm, since
            ' every match would simply be deleted.
            If Rep = True And rTerm(1) = "" And RepForm.ReplaceTypeCombo.SelectedIndex = 0 Then
                If MsgBox(fTerm(1) & vbCrLf & vbCrLf & "You have chosen to replace this with nothing. Sure?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
            End If

            If RepForm.TabControl1.SelectedIndex = 0 Then
                StartDir = RepForm.StartDir.Text
                Filter = RepForm.FilterCombo.Text
                exclu = RepForm.ExcludeCombo.Text
                If StartDir = "" Then
                    MsgBox("Please select a search folder.", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If Filter = "" Then
                    MsgBox("Please enter a valid file type filter (eg. *.txt)", MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If

            ' A single file becomes a one-entry list: name slot 0 points through aPointers(0) to
            ' folder slot 0. The trailing "\" matches how folders are joined later.
            If RepForm.TabControl1.SelectedIndex = 1 And MarkedFiles = False Then
                InpFileNm = RepForm.SingleFileNameCombo.Text
                If Not File.Exists(InpFileNm) Then
                    MsgBox("Missing or invalid input file.", MsgBoxStyle.Information)
                    Exit Sub
                Else
                    ReDim PathLogger.aFilenames(0)
                    ReDim PathLogger.aPointers(0)
                    ReDim PathLogger.aFolders(0)
                    PathLogger.aFilenames(0) = Path.GetFileName(InpFileNm)
                    PathLogger.aPointers(0) = 0
                    PathLogger.aFolders(0) = Path.GetDirectoryName(InpFileNm) & "\"
                    ' The file list no longer holds the folder scan, so the cache is stale.
                    FileCacheValid = False
                End If
            End If

            RepForm.RTB1.Clear()
            RepForm.RTB1.Font = FontNm
            RepForm.PreviewLbl.Text = ""
            ' When processing marked files the ListView is kept, because its checked items are
            ' read below before it is cleared.
            If MarkedFiles = False Then
                RepForm.ListView1.Items.Clear()
                RepForm.ListView1.Sorting = SortOrder.None
            End If
            RepForm.SetControlsEnabled(False)
            RepForm.Cursor = Cursors.WaitCursor
            RepForm.Refresh()

            If RepForm.TabControl1.SelectedIndex = 0 Or MarkedFiles = True Then
                If MarkedFiles = True Then
                    Dim ItmCnt As Integer = 0
                    ' The list of checked items is rebuilt into PathLogger, each file with its own
                    ' folder slot, before the ListView is cleared. With none checked, it is empty.
                    ReDim PathLogger.aFilenames(0)
                    For Each Itm As ListViewItem In RepForm.ListView1.CheckedItems
                        ReDim Preserve PathLogger.aFilenames(ItmCnt)
                        ReDim Preserve PathLogger.aPointers(ItmCnt)
                        ReDim Preserve PathLogger.aFolders(ItmCnt)
                        PathLogger.aFilenames(ItmCnt) = Itm.Text
                        PathLogger.aPointers(ItmCnt) = ItmCnt
                        PathLogger.aFolders(ItmCnt) = Itm.SubItems(1).Text
                        ItmCnt += 1
                        RepForm.Refresh()
                    Next
                    FileCacheValid = False
                    RepForm.ListView1.Items.Clear()
                    RepForm.ListView1.Sorting = SortOrder.None
                Else
                    ' get_cache starts True and is cleared whenever a scan runs, so it stays True
                    ' only when the cache is enabled and still valid and the existing PathLogger
                    ' list is reused.
                    get_cache = True
                    If MainMod.UseFileCache = False Then
                        PathLogger.LogPath(StartDir, MainMod.ScanSubs, Filter, exclu)
                        get_cache = False
                        FileCacheValid = True
                    ElseIf FileCacheValid = False Then
                        PathLogger.LogPath(StartDir, MainMod.ScanSubs, Filter, exclu)
                        FileCacheValid = True
                        get_cache = False
                    End If
                    ' A stopped scan may have listed only part of the folder, so it must not be
                    ' reused as the cache.
                    If StopOperation Then FileCacheValid = False
                End If
            End If
            If PathLogger.aFilenames Is Nothing Then
                RepForm.SetControlsEnabled(True)
                RepForm.Cursor = Cursors.Default
                '----- exit if no files were found
                Exit Sub
            Else
                ' One flag per listed file, kept across passes so a later pass can skip files that
                ' had no match.
                ReDim SkipThisFile(PathLogger.aFilenames.Length - 1)
            End If

            ' The loop below decrements first. Starting at 2 gives a counting pass with status 1,
            ' then a replace pass with status 0. Starting at 1 gives a single pass with status 0,
            ' which replaces directly when Rep is set.
            If Rep = True And ReplaceCountConfirm = True Then
                RepChkStatus = 2
            Else
                RepChkStatus = 1
            End If
            Do Until RepChkStatus = 0 Or StopOperation = True
                RepChkStatus -= 1
                cnt = 0
                TotalMatchCount = 0
                FileCount = 0
                ReadOnlyFileCount = 0
                ' Starts at -1 because Process_a_file increments it before inserting, so the first
                ' row lands at index 0.
                ListLine = -1
                ' With no checked items the list holds one Nothing entry. Nothing equals "" here,
                ' so no file is processed, cnt stays 0 and the "No files found" message follows.
                If PathLogger.aFilenames(0) <> "" Then
                    If RepChkStatus = 0 And Rep = True Then
                        RepForm.ToolStripStatusLabel1.Text = "Replacing..."
                    Else
                        RepForm.ToolStripStatusLabel1.Text = "Searching..."
                    End If
                    RepForm.Refresh()
                    While cnt <= UBound(PathLogger.aFilenames) And StopOperation = False
                        If SkipThisFile(cnt) = False Then
                            ' aPointers maps each file to its folder slot, so several files can
                            ' share one entry of aFolders.
                            InpFileNm = Path.Combine(PathLogger.aFolders(PathLogger.aPointers(cnt)), _
                                                     PathLogger.aFilenames(cnt))
                            If UBound(PathLogger.aFilenames) = 0 Then
                                Progress = 100
                            Else
                                ' Integer division result is rounded on assignment: file 1 of
                                ' UBound 4 gives 25, and the last file gives 100.
                                Progress = cnt / UBound(PathLogger.aFilenames) * 100
                            End If
                            RepForm.ProgressBar1.Value = Progress
                            MatchCount = Process_a_file(InpFileNm, Rep, RepChkStatus, Extract, fTerm, rTerm, RXOpts, ListLine, MarkedFiles, Fuzzy, FuzzyTolerance, FuzzyExact)
                            ' Yields to the message loop only on files 1, 21, 41 and so on,
                            ' keeping the form responsive without slowing each file. StopOperation
                            ' is checked before each file.
                            If cnt Mod 20 = 1 Then Application.DoEvents()
                            TotalMatchCount += MatchCount
                            If MatchCount > 0 Then
                                FileCount += 1
                            Else
                                ' A file without matches is skipped on the replace pass, so only
                                ' files counted in the confirmation are rewritten.
                                SkipThisFile(cnt) = True
                            End If
                        End If
                        cnt += 1
                    End While
                End If
                ' After the counting pass, the user confirms the totals. No ends the loop and
                ' clears Rep, so the run is reported as a search. Yes clears the list so the
                ' replace pass rebuilds the rows.
                If Rep = True And RepChkStatus = 1 And TotalMatchCount > 0 And StopOperation = False Then
                    RepForm.ToolStripStatusLabel1.Text = "Perform Operation?"
                    Dim s As String = "Replace"
                    If SearchType = 0 And RepForm.ReplaceTypeCombo.SelectedIndex > 0 Then s = RepForm.ReplaceTypeCombo.Text
                    If MsgBox(s & " " & TotalMatchCount & " occurrences in " & FileCount & _
                              " file(s) ?" _
                            , MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perform Operation?") = MsgBoxResult.No Then
                        RepChkStatus = 0
                        Rep = False
                    Else
                        RepForm.ListView1.Items.Clear()
                    End If
                End If
            Loop

            ' Stopping during the counting pass leaves status at 1, so nothing was written and the
            ' result is reported as a search.
            If StopOperation = True And RepChkStatus > 0 Then
                Rep = False
            End If
            Dim sFiles, ResultMessage, CacheNote As String
            If FileCount <> 1 Then sFiles = "s" Else sFiles = ""
            CacheNote = ""
            If get_cache Then CacheNote = " (Using Cached file list)"
            If Rep = True Then
                ' cnt counts every list entry walked, including files skipped as unmatched, so it
                ' reflects the whole list.
                ResultMessage = cnt & " files searched, " & TotalMatchCount & " occurrences changed in " & FileCount & " file" & sFiles
                RepForm.ToolStripStatusLabel1.Text = ResultMessage & CacheNote
                ' After a replace, LastMatched holds the escaped replacement text, the text that
                ' now stands where the matches were. After a search it holds the find term, and
                ' batch runs clear it.
                LastMatched = FindReplace.AddEscapeChars(rTerm(1))
                If StopOperation = True Then
                    MsgBox("Replace operation stopped. Any replacements already made will not be undone.")
                End If
                If ReadOnlyFileCount > 0 Then ResultMessage &= vbCrLf & "Warning! " & _
                    ReadOnlyFileCount & " of the above files are Read-Only and changes were not written."
                MsgBox(ResultMessage, MsgBoxStyle.Information, "Replace Operation Complete")
            Else
                ResultMessage = cnt & " files searched, " & TotalMatchCount & " occurrences found in " & FileCount & " file" & sFiles
                RepForm.ToolStripStatusLabel1.Text = ResultMessage & CacheNote
                If StopOperation = True Then MsgBox("Search operation stopped.")
            End If

            If Rep = False Then LastMatched = fTerm(1)
            If SearchType = 3 Then LastMatched = ""
            ' Only the first entry's options are kept, matching the single term kept in
            ' LastMatched.
            LastRXOpts = RXOpts(1)
            LastSearchType = SearchType
            If cnt = 0 Then
                MsgBox("No files found in search path matching filter.", MsgBoxStyle.Information, "Search Complete")
            ElseIf TotalMatchCount = 0 Then
                MsgBox("No matches found in files.", MsgBoxStyle.Information, "Search Complete")
                ' An empty result list leaves nothing to mark, so the marked-files option is
                ' unchecked.
                If RepForm.ListView1.Items.Count = 0 Then RepForm.MarkedChk.Checked = False
            End If
            If MarkedFiles = True And RepForm.ListView1.Items.Count > 0 Then RepForm.MarkedChk.Enabled = True

            ' Each term and path actually used is added to its combo's history; replacement texts
            ' are added only when a replace ran.
            If SearchType = 0 Then
                AddToCombo(RepForm.FindText.Text, RepForm.FindText)
                If Rep Then AddToCombo(RepForm.RepText.Text, RepForm.RepText)
            End If
            If SearchType = 1 Then
                AddToCombo(RepForm.RE_FindCombo.Text, RepForm.RE_FindCombo)
                If Rep Then AddToCombo(RepForm.RE_ReplaceCombo.Text, RepForm.RE_ReplaceCombo)
            End If
            If SearchType = 2 Then _
                    AddToCombo(RepForm.FuzzyFindCombo.Text, RepForm.FuzzyFindCombo)

            If RepForm.TabControl1.SelectedIndex = 1 Then
                AddToCombo(RepForm.SingleFileNameCombo.Text, RepForm.SingleFileNameCombo)
            Else
                AddToCombo(StartDir, RepForm.StartDir)
                AddToCombo(Filter, RepForm.FilterCombo)
                AddToCombo(exclu, RepForm.ExcludeCombo)
            End If

            If TotalMatchCount > 0 And Extract = True Then ScratchPadFrm.ToolStripStatusLabel1.Text = _
                TotalMatchCount & " items extracted to scratchpad."
            RepForm.Cursor = Cursors.Arrow
            RepForm.SetControlsEnabled(True)
            RepForm.ProgressBar1.Value = 0
            Exit Sub
        Catch ex As Exception
            RepForm.Cursor = Cursors.Arrow
            MsgBox("Error in Find/Replace process!" & vbCrLf & Err.Description, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the number of matches summed over all patterns. On a replace pass each pattern is
    ''' applied to the text already changed by the earlier ones, so a later batch entry sees the
    ''' results of earlier entries.
    ''' </summary>
    Private Function Process_a_file(ByRef InpFile As String, _
                                    ByRef Rep As Boolean, _
                                    ByVal RepChkStatus As Integer, _
                                    ByRef Extract As Boolean, _
                                    ByRef ft() As String, _
                                    ByRef rt() As String, _
                                    ByRef RXOpts() As RegexOptions, _
                                    ByRef ListLine As Integer, _
                                    ByRef MarkedFiles As Boolean, _
                                    ByVal Fuzzy As Integer, _
                                    Optional ByVal FuzzyTolerance As Integer = 0, _
                                    Optional ByVal FuzzyExact As Boolean = True _
                                    ) As Integer
        'return number of matches found in this file
        '-----
        Dim s, Encod As String
        Dim PreviewStart As Integer = 0
        Dim enc As System.Text.Encoding = Nothing
        Dim InvalidCharacterRange As Boolean
        Encod = ""
        Try
            If File.Exists(InpFile) Then
                If BinaryFileRead Then
                    s = ReadWriteFiles.ReadFileBinary(InpFile)
                    Encod = "(Binary Mode)"
                Else
                    ' A True InvalidCharacterRange after this read makes the file a read error: it
                    ' is reported and neither searched nor listed.
                    s = ReadWriteFiles.ReadTextFile3(InpFile, enc, Encod, InvalidCharacterRange)
                End If
                Process_a_file = 0
                If InvalidCharacterRange = False Then
                    For i = 1 To UBound(ft)
                        If ft(i) <> "" Then
                            If Extract Then
                                ' Fuzzy extraction first builds a regex from the text and term. An
                                ' empty result means nothing is extracted, and the match always
                                ' ignores case instead of using RXOpts.
                                If Fuzzy > 0 Then
                                    Dim sRE As String = FuzzySearch.GetFuzzyRE(s, ft(i), FuzzyTolerance, FuzzyExact, Fuzzy)
                                    If sRE <> "" Then _
                                        Process_a_file += FindReplace.FindExtractReg(s, sRE, RegexOptions.IgnoreCase, InpFile)
                                Else
                                    Process_a_file += FindReplace.FindExtractReg(s, ft(i), RXOpts(i), InpFile)
                                End If
                            Else
                                If Fuzzy = 0 Then
                                    Process_a_file += FindReplace.FindReg(s, ft(i), RXOpts(i))
                                Else
                                    Process_a_file += FuzzySearch.FuzzyCount(s, ft(i), FuzzyTolerance, FuzzyExact, Fuzzy)
                                End If
                            End If
                            ' Text is only changed on the final pass of a replace; the counting
                            ' pass and searches leave s as read.
                            If Rep = True And RepChkStatus = 0 Then s = FindReplace.RegExpReplace(s, rt(i), ft(i), RXOpts(i))

                        End If
                    Next
                    ' ShowAllFiles 3 lists every file, 1 only files with matches, 2 only files
                    ' without. Marked-file runs always list the file so it can be checked again.
                    If (ShowAllFiles = 3) Or (Process_a_file > 0 And ShowAllFiles = 1) Or (Process_a_file = 0 And ShowAllFiles = 2) Or MarkedFiles = True Then
                        ' A preview needs exactly one pattern (ft.Length 2 means only index 1 is
                        ' used). On the replace pass, where Rep is True and status 0, neither
                        ' branch runs, so no preview is drawn.
                        If (ft.Length = 2) And (MainMod.PreviewAll) And (Process_a_file > 0) Then
                            If Rep = True And RepChkStatus = 1 Then
                                PreviewStart = Preview_Text.ShowPreview_File(s, InpFile, ft(1), RXOpts(1), True, RepForm.RTB1, True, rt(1))
                            ElseIf Rep = False Then
                                PreviewStart = Preview_Text.ShowPreview_File(s, InpFile, ft(1), RXOpts(1), True, RepForm.RTB1, False, , Fuzzy, FuzzyTolerance, FuzzyExact)
                            End If
                        End If
                        ListLine += 1

                        ' The shell is asked only when the extension differs from the previous
                        ' file's; consecutive files with the same extension reuse the stored type
                        ' name.
                        If LastInpExt <> Path.GetExtension(InpFile) Then
                            SHGetFileInfo(InpFile, 0, _
                                 FileInfoType, System.Runtime.InteropServices.Marshal.SizeOf(FileInfoType), SHGFI_TYPENAME)
                            LastInpExt = Path.GetExtension(InpFile)
                        End If
                        With RepForm.ListView1
                            ' Columns are filled in order: name, folder, match count, size, date,
                            ' type and encoding. The match count cell's Tag keeps the preview
                            ' start.
                            .Items.Insert(ListLine, Path.GetFileName(InpFile))
                            .Items(ListLine).SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, Path.GetDirectoryName(InpFile)))
                            .Items(ListLine).SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, CStr(Process_a_file)))
                            .Items(ListLine).SubItems(2).Tag = PreviewStart
                            .Items(ListLine).SubItems.Insert(3, New ListViewItem.ListViewSubItem(Nothing, _
                                    Numeric2Bytes(Len(s))))
                            ' Len(s) is the character count of the text as processed, after any
                            ' replacement, not the byte size of the file.
                            .Items(ListLine).SubItems(3).Tag = Len(s) ' this works for the ListView1 Sorter
                            .Items(ListLine).SubItems.Insert(4, New ListViewItem.ListViewSubItem(Nothing, _
                                CStr(FileDateTime(InpFile))))
                            .Items(ListLine).SubItems.Insert(5, New ListViewItem.ListViewSubItem(Nothing, _
                                FileInfoType.szTypeName))
                            .Items(ListLine).SubItems.Insert(6, New ListViewItem.ListViewSubItem(Nothing, Encod))
                            .Items(ListLine).Tag = CStr(RepForm.RTB1.SelectionStart)
                            ' Rows from a marked-files run are checked again so the same set can
                            ' be processed once more.
                            If MarkedFiles = True Then .Items(ListLine).Checked = True
                        End With
                    End If
                    If Rep = True And Process_a_file > 0 Then
                        ' Read-only files are counted but left unwritten; ProcessFiles reports the
                        ' count after a replace.
                        If (File.GetAttributes(InpFile) And FileAttributes.ReadOnly) <> FileAttributes.ReadOnly Then
                            Dim FileDT As DateTime
                            If TimeStampKeep Then FileDT = File.GetLastWriteTime(InpFile)
                            If CreateBaks Then
                                Dim sBak As String
                                ' If the fourth character from the end is ".", the three-letter
                                ' extension is swapped: "notes.txt" becomes "notes.bak", while
                                ' "readme.md" becomes "readme.md.bak".
                                If Mid(InpFile, Len(InpFile) - 3, 1) = "." Then
                                    sBak = Left(InpFile, Len(InpFile) - 4) & ".bak"
                                Else
                                    sBak = InpFile & ".bak"
                                End If
                                ' A file already named "x.bak" would back up onto itself, so it
                                ' gets "x.bak.bak".
                                If sBak = InpFile Then sBak = sBak & ".bak"
                                ' An older backup is overwritten. The original is moved rather
                                ' than copied, so the new text is written to a fresh file at the
                                ' original path.
                                If File.Exists(sBak) Then File.Delete(sBak)
                                File.Move(InpFile, sBak)
                            Else
                                File.Delete(InpFile)
                            End If
                            If BinaryFileRead Then
                                ReadWriteFiles.WriteFileBinary(InpFile, s)
                            Else
                                ' A set default encoding overrides the encoding detected when the
                                ' file was read.
                                If MainMod.DefaultEncoding > 0 Then enc = ReadWriteFiles.SetEncoding()
                                ReadWriteFiles.WriteTextFile(InpFile, s, enc)
                            End If
                            ' The write time read before the rewrite is put back, so the replace
                            ' does not show as a modification date change.
                            If TimeStampKeep Then File.SetLastWriteTime(InpFile, FileDT)
                        Else
                            ReadOnlyFileCount += 1
                        End If
                    End If
                Else
                    MsgBox("Error Reading " & InpFile, MsgBoxStyle.OkOnly, "Read Error")
                End If
            End If
            s = String.Empty
        Catch Ex As System.Exception
            MsgBox("Error processing file: " & InpFile & vbCrLf & Ex.Message)
            Process_a_file = 0
        End Try
    End Function

End Module
