' Searches text from the selected file or from the clipboard with regex rules, and renders
' coloured, optionally line-numbered previews into a RichTextBox. PrepareFileSearch reads the text
' into a QueuedOperation and either starts the main form's SearchWorker with it or hands it back
' to a preview caller such as RunDefaultSearch. SearchAndHighlight does the matching and drawing,
' in a line-by-line mode or a whole-text mode, and loops over every rule when the OperationState
' is dirty. StartHit, HitLimit, TotalMatches and CancelRequested are module fields that these
' methods read and overwrite, so each call starts from whatever window the previous call left.
' ShowMatchList and ShowReplacePreview are small standalone renderers, and RunFileSearch applies
' the rules to one file through SearchEngine and shows the outcome.
Imports System.IO
Imports System.Text.RegularExpressions

Friend Module TextSearchHelper
  ''' <summary>
  ''' The 1-based index of the first match to render. PrepareFileSearch raises it to at least 1, and
  ''' preview and batch passes reset it to 1.
  ''' </summary>
  Public StartHit As Integer
  ''' <summary>
  ''' The most matches to render. After a search it is lowered to TotalMatches when fewer were
  ''' found, so callers can read it as the number of matches shown.
  ''' </summary>
  Public HitLimit As Integer
  ''' <summary>
  ''' Zeroed at the start of every SearchAndHighlight call. In line mode it counts matches only up
  ''' to the line where reading stopped; in whole-text mode it is the full count.
  ''' </summary>
  Public TotalMatches As Integer
  ''' <summary>
  ''' Set when a new search is requested while the worker is busy. The line loop, the whole-text
  ''' match loop and the rule loop all test it, and this module only ever sets it to True.
  ''' </summary>
  Public CancelRequested As Boolean
  ''' <summary>
  ''' Used only by WriteLineNumber, so line-number gutters keep a fixed size-10 font whatever the
  ''' preview font is.
  ''' </summary>
  Private ReadOnly lineNumberFont As Font = New Font(StringResolver.ResolveString(918919642), 10)

  ''' <summary>
  ''' Builds a QueuedOperation holding the path and text of the one selected settings row, or of the
  ''' clipboard. It returns Nothing when the worker is busy, the rules are missing or the run is
  ''' unattended. Otherwise it returns the operation, which has no text when the selection checks
  ''' fail. Full searches also start SearchWorker with it, while preview callers get it back without
  ''' the worker.
  ''' </summary>
  Public Function PrepareFileSearch(
                     searchAllFiles As Boolean,
                     searchType As OperationState,
                     callingFromPreview As Boolean
                   ) As QueuedOperation
    Dim fileInfo As New QueuedOperation
    Try
      ' A busy worker is asked to stop through CancelRequested instead of a second search being
      ' queued. This Return leaves before the cursor and lastResult reset at the end.
      If My.Forms.MainForm.SearchWorker.IsBusy Then
        CancelRequested = True
        Return Nothing
      End If

      ' LastSearch is shared, so when searchAllFiles is set the passed searchType is
      ' ignored.
      If searchAllFiles Then searchType = AppState.LastSearch

      If searchType.Rules Is Nothing Then Return Nothing
      If AppState.ArgUnattended Then
        Return Nothing
      End If

      ' Keeps StartHit at 1 or more, because whole-text mode indexes the match collection at
      ' StartHit - 1.
      If StartHit < 1 Then StartHit = 1

      ' Preview calls leave the current results and buttons alone; only a full search clears them.
      If Not callingFromPreview Then
        My.Forms.MainForm.lastResult.Clear()
        My.Forms.MainForm.SearchCount.Text = String.Empty
        My.Forms.MainForm.CopyToClipboard.Enabled = False
        My.Forms.MainForm.CopyToFile.Enabled = False
        My.Forms.MainForm.SearchCount.BackColor = Color.WhiteSmoke
      End If

      ' Only exactly one selected row goes ahead. With none or several, the empty QueuedOperation
      ' is returned and no worker starts.
      If My.Forms.MainForm.settings.SelectedItems.Count = 1 Then
        AppState.StopRequested = False

        ' Val turns non-numeric text into 0, so a row whose third column is blank or not a number
        ' is skipped. For example, "12" gives 12 and continues, and "" gives 0 and stops.
        If Val(My.Forms.MainForm.settings.SelectedItems(0).SubItems(2).Text) > 0 Then
          If searchType.Source <> SourceType.Clipboard Then
            ' Column 1 supplies the folder and the row's own text supplies the file name.
            fileInfo.FilePath = Path.Combine(
               My.Forms.MainForm.settings.SelectedItems(0).SubItems(1).Text,
               My.Forms.MainForm.settings.SelectedItems(0).Text
             )

            My.Forms.MainForm.lastResult.Enabled = False
            My.Forms.MainForm.Cursor = Cursors.WaitCursor
            ' The checkbox decides whether ReadBinaryFile or ReadTextFile loads the text.
            If My.Forms.MainForm.checkBoxDetectCharacterCode.Checked Then
              ' FileText carries the text to search.
              fileInfo.FileText = FileIO2.ReadBinaryFile(fileInfo.FilePath, False)
            Else
              fileInfo.FileText = FileIO2.ReadTextFile(
              fileInfo.FilePath, Nothing, String.Empty, False, Nothing
            )
            End If
          Else
            ' For clipboard searches FilePath holds a fixed resolved label rather than a real
            ' path.
            fileInfo.FilePath = StringResolver.ResolveString(918919653)
            fileInfo.FileText = Clipboard.GetText()
          End If
          fileInfo.Operation = searchType
          If Not callingFromPreview Then
            My.Forms.MainForm.SearchStatusIcon.Image = ImageResources.GetBitmap02()
            My.Forms.MainForm.SearchStatusIcon.Visible = True
            ' The worker receives the same object that is returned to the caller.
            My.Forms.MainForm.SearchWorker.RunWorkerAsync(fileInfo)
          End If
        End If
      End If
    Catch ex As Exception
      ' The error text goes to lastResult, and the function still returns fileInfo with whatever
      ' fields were set before the failure.
      My.Forms.MainForm.lastResult.Text = StringResolver.ResolveString(918919667) & ex.Message
    End Try
    ' This runs after both success and a caught error, so lastResult is re-enabled and the wait
    ' cursor is cleared even when reading the file failed.
    My.Forms.MainForm.lastResult.Enabled = True
    My.Forms.MainForm.Cursor = Cursors.Default
    Return (fileInfo)
  End Function

  ''' <summary>
  ''' Runs the shared LastSearch against the selected file as an unqueued preview into a throwaway
  ''' RichTextBox. It returns the number of the first line with a match, or 0 when there is nothing
  ''' to search or no match.
  ''' </summary>
  Public Function RunDefaultSearch() As Integer
    ' The Nothing search type is never used, because searchAllFiles True substitutes LastSearch.
    ' callingFromPreview True keeps the worker from starting and keeps the current results from
    ' being cleared.
    Dim fileInfo = PrepareFileSearch(True, Nothing, True)
    ' Operation is only assigned after the text is read, so Nothing here means the selection
    ' checks failed.
    If fileInfo Is Nothing OrElse fileInfo.Operation Is Nothing Then Return 0

    Dim rtbTemp As New RichTextBox
    StartHit = 1
    HitLimit = 1
    ' Operation here is the shared LastSearch, so rule changes made by the search stay in
    ' it. HitLimit 1 stops after the first hit.
    Dim lastLineWithResult = SearchAndHighlight(fileInfo.FileText, fileInfo.FilePath, fileInfo.Operation, False, rtbTemp, 0)
    ' Operation is the shared LastSearch, so clearing Header here also affects later searches that
    ' use it.
    fileInfo.Operation.Header = Nothing
    rtbTemp.Dispose()
    Return lastLineWithResult
  End Function

  ''' <summary>
  ''' Matches the current rule against fileContents and writes a formatted preview into rtbBox,
  ''' returning the first line number with a match, or 0. When settings.IsDirty is set it runs every
  ''' rule from the index ApplyOptions chose to the last one. In replace mode each rule's
  ''' replacement is written into fileContents before the next rule runs, and because the parameter
  ''' is ByRef the caller's string changes too. LineMode reads the text line by line and keeps a
  ''' ring buffer of preceding context; otherwise all matches are found in one pass and context
  ''' lines are fetched with GetLine.
  ''' </summary>
  Public Function SearchAndHighlight(
                   ByRef fileContents As String,
                   ByRef filePath As String,
                   ByRef settings As OperationState,
                   isPreview As Boolean,
                   ByRef rtbBox As RichTextBox,
                   lineNumber As Integer
                 ) As Integer
    Dim isPreviousWordHighlighted As Boolean
    Dim firstTime As Boolean
    Dim applyAndBelow As Boolean
    Dim lineNumbers As Integer
    Dim lineNumberToSave As Integer
    Dim result As Match
    Dim lastAutoSearchLinePointer As Integer
    Dim previousWord As String
    Dim lineNumberNeeded As Integer
    Dim returnedPortion As RichTextBox
    Dim itemSize As Integer
    Dim positionOfLastMatchEnd As Integer
    Dim matchesShown As Integer
    Dim itemContents As String
    Dim resultLoop As Integer
    Dim lastLineRead As String
    Dim totalQuotedItems As Integer
    Dim colorItemFixed As Integer
    Dim precedingLineCount As Integer
    Dim bEscapeHTMLString As Boolean
    Dim searchPhrase As String
    Dim results As MatchCollection
    Dim currentLine As String
    Dim highlightCount As Integer
    Dim followingLineCount As Integer
    ' This is not reset inside the rule loop, so in a batch pass it keeps the line found by the
    ' first rule that matched.
    Dim firstLineWithResult As Integer = 0
    TotalMatches = 0
    Dim patternOptions As RegexOptions
    Dim sLeft As String
    Dim sRight As String
    Dim oRegEx As Regex
    ' RuleIndex is the rule index used throughout. It starts at -1 here, and Rules(RuleIndex) is
    ' read below, so ApplyOptions must leave it at a valid index.
    If settings.IsDirty Then
      settings.RuleIndex = -1
      applyAndBelow = True
      ' When ApplyOptions fails, nothing is rendered and 0 is returned.
      If Not SearchEngine.ApplyOptions(settings) Then
        Return 0
      End If
    End If
    If settings.Rules Is Nothing Then
      Return 0
    End If
    ' Previews of a real file get a coloured header. The separator is added only when the box
    ' already has content, so the first header starts at the top.
    If isPreview AndAlso filePath <> String.Empty Then
      If rtbBox.SelectionStart > 0 Then
        rtbBox.AppendText(StringResolver.ResolveString(918919447))
      End If
      rtbBox.SelectionBackColor = Color.SteelBlue
      rtbBox.SelectionColor = Color.White
      rtbBox.AppendText(StringResolver.ResolveString(918924295) & filePath & StringResolver.ResolveString(918924295))
    End If
    Do
      ' Each rule of a batch pass gets its own window starting at hit 1 with up to LinePreview
      ' hits. firstTime is cleared so the rule's label is written once, at its first match.
      If settings.IsDirty Then
        firstTime = False
        StartHit = 1
        HitLimit = AppState.LinePreview
      End If
      ' When replacing straight into the file, or from clipboard to clipboard, without showing
      ' replacements, a rule that has non-empty ReplaceText and no case mode gets its stored
      ' SearchPattern overwritten with the escaped ReplaceText. And binds tighter than Or, so the
      ' clipboard source test applies only to the ClipBoard destination.
      If (settings.Replace And Not settings.ShowReplacements) AndAlso (settings.Destination = PasteDestination.ReplaceFile Or settings.Destination = PasteDestination.ClipBoard And settings.Source = SourceType.Clipboard) AndAlso (Not settings.Rules(settings.RuleIndex).UseCaseMode And settings.Rules(settings.RuleIndex).ReplaceText <> String.Empty) Then
        settings.Rules(settings.RuleIndex).SearchPattern = RegexTextHelper.EscapeRegexText(settings.Rules(settings.RuleIndex).ReplaceText)
      End If
      searchPhrase = settings.Rules(settings.RuleIndex).SearchPattern
      patternOptions = settings.Rules(settings.RuleIndex).PatternOptions
      ' In whole-text mode the simple-text expression is built once from the full contents. Line
      ' mode rebuilds it for every line in the loop below, from the rule's original pattern.
      If settings.SearchType = SearchScope.SimpleText And Not settings.LineMode Then
        searchPhrase = TextSearch.BuildSearchExpression(fileContents, searchPhrase, settings.FuzzyTolerance, settings.FuzzyExactMatches, settings.FuzzyType)
        patternOptions = RegexOptions.IgnoreCase
      End If
      ' ReplaceWithFilePath is applied after ReplaceWithFileName, so when both are set the full
      ' path wins. For a file C:\docs\a.txt the text becomes "a.txt" and then "C:\docs\a.txt".
      If settings.ShowReplacements AndAlso filePath <> String.Empty Then
        If settings.Rules(settings.RuleIndex).ReplaceWithFileName Then
          settings.Rules(settings.RuleIndex).ReplaceText = Path.GetFileName(filePath)
        End If
        If settings.Rules(settings.RuleIndex).ReplaceWithFilePath Then
          settings.Rules(settings.RuleIndex).ReplaceText = filePath
        End If
      End If
      ' Per-rule counters start fresh so that positions and line numbers from the previous rule do
      ' not carry over.
      lineNumbers = 0
      totalQuotedItems = 0
      lineNumberToSave = 0
      colorItemFixed = 0
      itemSize = 0
      lineNumberNeeded = 0
      positionOfLastMatchEnd = 0
      matchesShown = 0
      Dim searchTextReader As StringReader
      Dim lastAutoSearchLine As String()
      Dim linesInMatch As String()
      Dim itemLines As String()
      If settings.LineMode Then
        followingLineCount = 0
        precedingLineCount = 0
        ' This ring buffer of LinesToPreview slots holds recent non-matching lines for leading
        ' context, and lastAutoSearchLinePointer is the next slot to write. With LinesToPreview 0
        ' the array is empty, and the code below never writes to it.
        lastAutoSearchLine = New String(AppState.LinesToPreview - 1) {}
        lastAutoSearchLinePointer = 0
        ' A non-batch preview shows at most the smaller of lineNumber and LinePreview. For
        ' example, with LinePreview 50, a lineNumber of 10 gives 10 and a lineNumber of 80 gives
        ' 50.
        If isPreview Then
          StartHit = 1
          HitLimit = AppState.LinePreview
          If Not settings.IsDirty Then
            If lineNumber > AppState.LinePreview Then
              HitLimit = AppState.LinePreview
            Else
              HitLimit = lineNumber
            End If
          End If
        End If
        TotalMatches = 0
        matchesShown = 0
        oRegEx = New Regex(searchPhrase, patternOptions)
        searchTextReader = New StringReader(fileContents)
        Try
          ' Peek returns -1 at the end of the text, and a cancel request also ends reading between
          ' lines.
          While Not (searchTextReader.Peek() = -1) And Not CancelRequested
            currentLine = searchTextReader.ReadLine()
            lineNumbers = lineNumbers + 1
            ' A LastLine of 0 means there is no upper line limit. Lines outside the range are
            ' neither searched nor kept as context.
            If lineNumbers >= settings.FirstLine And (lineNumbers <= settings.LastLine Or settings.LastLine = 0) Then
              positionOfLastMatchEnd = 0
              If settings.SearchType = SearchScope.SimpleText Then
                searchPhrase = TextSearch.BuildSearchExpression(currentLine, settings.Rules(settings.RuleIndex).SearchPattern, settings.FuzzyTolerance, settings.FuzzyExactMatches, settings.FuzzyType)
                patternOptions = RegexOptions.IgnoreCase
                oRegEx = New Regex(searchPhrase, patternOptions)
              End If
              results = oRegEx.Matches(currentLine)
              ' A match from an empty phrase does not count, so such lines fall through to the
              ' context branch.
              If results.Count > 0 And searchPhrase <> String.Empty Then
                If settings.IsDirty And Not firstTime Then
                  rtbBox.AppendText(StringResolver.ResolveString(918927034))
                  rtbBox.SelectionColor = Color.White
                  rtbBox.SelectionBackColor = Color.DarkSalmon
                  rtbBox.AppendText(StringResolver.ResolveString(918919468) & settings.Rules(settings.RuleIndex).RuleNumber.ToString())
                  firstTime = True
                End If
                ' Every match on the line is counted, even when the window shows only some of
                ' them.
                TotalMatches = TotalMatches + results.Count
                If firstLineWithResult = 0 Then firstLineWithResult = lineNumbers
                ' A line is drawn only once the running count has reached StartHit and fewer than
                ' HitLimit matches have been shown.
                If TotalMatches >= StartHit And matchesShown < HitLimit Then
                  If precedingLineCount > 0 Then
                    ' Walks the pointer back precedingLineCount slots, wrapping at 0, so that the
                    ' next loop replays the buffered lines oldest first. For example, with 3 slots
                    ' where L4 overwrote slot 0 and the pointer is 1, walking back 3 ends at slot
                    ' 1, and the replay reads L2, L3, L4.
                    For i As Integer = lineNumbers - precedingLineCount To lineNumbers - 1
                      lastAutoSearchLinePointer = lastAutoSearchLinePointer - 1
                      If lastAutoSearchLinePointer < 0 Then lastAutoSearchLinePointer = AppState.LinesToPreview - 1
                    Next
                    For j As Integer = lineNumbers - precedingLineCount To lineNumbers - 1
                      rtbBox.AppendText(StringResolver.ResolveString(918927034))
                      If AppState.ShowLineNumbers Then
                        WriteLineNumber(j, rtbBox)
                      End If
                      rtbBox.SelectionColor = AppState.PreviewDimColour
                      rtbBox.AppendText(lastAutoSearchLine(lastAutoSearchLinePointer))
                      lastAutoSearchLinePointer = lastAutoSearchLinePointer + 1
                      If lastAutoSearchLinePointer > AppState.LinesToPreview - 1 Then lastAutoSearchLinePointer = 0
                    Next
                    ' The buffer restarts at slot 0, and precedingLineCount is zeroed just below,
                    ' so old lines are never replayed again.
                    lastAutoSearchLinePointer = 0
                  End If
                  ' A count of 1 starts trailing context, so the next LinesToPreview non-matching
                  ' lines are printed dimmed after this one.
                  followingLineCount = 1
                  precedingLineCount = 0
                  isPreviousWordHighlighted = False
                  rtbBox.AppendText(StringResolver.ResolveString(918927034))
                  If AppState.ShowLineNumbers Then
                    WriteLineNumber(lineNumbers, rtbBox)
                  End If
                  For resultLoop = 0 To results.Count - 1
                    matchesShown = matchesShown + 1
                    If matchesShown >= StartHit Then
                      result = results(resultLoop)
                      ' colorItemFixed is the 1-based start for Mid of the gap since the last
                      ' match end, and itemSize is its length.
                      colorItemFixed = positionOfLastMatchEnd + 1
                      itemSize = result.Index - positionOfLastMatchEnd
                      If itemSize > 0 Then
                        isPreviousWordHighlighted = False
                        ' Gaps longer than MidPreview are cut to their first and last MidPreview/2
                        ' characters around a blue marker. CInt rounds half to even, so MidPreview
                        ' 5 keeps 2 characters on each side, and 40 keeps 20.
                        If itemSize > AppState.MidPreview Then
                          previousWord = Mid(currentLine, colorItemFixed, itemSize)
                          sLeft = Left(previousWord, CInt(AppState.MidPreview / 2))
                          bEscapeHTMLString = True
                          sLeft = StringHelpers.ExtractPathPart(sLeft, bEscapeHTMLString)
                          sRight = Right(previousWord, CInt(AppState.MidPreview / 2))
                          bEscapeHTMLString = False
                          sRight = StringHelpers.ExtractPathPart(sRight, bEscapeHTMLString)
                          With rtbBox
                            .SelectionColor = AppState.PreviewColour
                            .SelectionBackColor = Color.Transparent
                            .SelectedText = sLeft
                            .SelectionColor = Color.Blue
                            .SelectedText = StringResolver.ResolveString(918919477)
                            .SelectionColor = AppState.PreviewColour
                            .SelectedText = sRight
                          End With
                        Else
                          previousWord = Mid(currentLine, colorItemFixed, itemSize)
                          bEscapeHTMLString = True
                          previousWord = StringHelpers.ExtractPathPart(previousWord, bEscapeHTMLString)
                          With rtbBox
                            .SelectionColor = AppState.PreviewColour
                            .SelectionBackColor = Color.Transparent
                            .SelectedText = previousWord
                          End With
                        End If
                      ElseIf positionOfLastMatchEnd > 0 Then
                        isPreviousWordHighlighted = Not isPreviousWordHighlighted
                      End If

                      ' returnedPortion is the same box under another name, and it is released
                      ' after the match is written.
                      returnedPortion = rtbBox
                      If settings.ShowReplacements Then
                        If settings.Rules(settings.RuleIndex).UseCaseMode Then
                          itemContents = RegexTextHelper.ApplyMatchCase(result, settings.Rules(settings.RuleIndex).CaseMode)
                        Else
                          ' In replace mode (ShowReplacements) the preview shows the substituted
                          ' text, using .NET replacement syntax, instead of the matched text.
                          itemContents = result.Result(settings.Rules(settings.RuleIndex).ReplaceText)
                        End If
                      Else
                        itemContents = result.Value
                      End If
                      returnedPortion.SelectionColor = AppState.HighlightForeColour
                      returnedPortion.SelectionFont = AppState.PreviewHighlightFont
                      If isPreviousWordHighlighted Then
                        returnedPortion.SelectionBackColor = AppState.HighlightAltBackColour
                      Else
                        returnedPortion.SelectionBackColor = AppState.HighlightBackColour
                      End If
                      ' The highlight font is set only around the match, and PreviewFont is
                      ' restored so the following text returns to normal.
                      returnedPortion.SelectedText = itemContents
                      returnedPortion.SelectionFont = AppState.PreviewFont
                      returnedPortion = Nothing
                      ' This is a 0-based index just past the match, and adding 1 converts it to
                      ' Mid's 1-based start.
                      positionOfLastMatchEnd = result.Index + result.Value.Length
                    End If
                    ' Stops drawing matches on the line once HitLimit have been shown, or when a
                    ' stop is requested.
                    If AppState.StopRequested OrElse matchesShown = HitLimit Then Exit For
                  Next
                  ' Only EndPreview characters of the text after the last match are shown.
                  lastLineRead = Mid(currentLine, positionOfLastMatchEnd + 1, AppState.EndPreview)
                  With rtbBox
                    .SelectionBackColor = Color.Transparent
                    .SelectionColor = AppState.PreviewColour
                    .SelectedText = lastLineRead
                  End With
                Else
                  ' Keeps matchesShown equal to the running match count, so the per-match StartHit
                  ' test works across lines. For example, with StartHit 5, a skipped line with 3
                  ' matches sets it to 3, and on the next line with 4 matches the 5th, 6th and 7th
                  ' are drawn.
                  matchesShown = TotalMatches
                End If
                ' Reading stops as soon as the count passes HitLimit, so TotalMatches then
                ' understates the matches in the whole text.
                If TotalMatches > HitLimit Then
                  Exit While
                End If
              Else
                ' Non-matching lines feed both the leading-context buffer and, after a match, the
                ' trailing context.
                If AppState.LinesToPreview > 0 Then
                  If precedingLineCount < AppState.LinesToPreview Then
                    precedingLineCount = precedingLineCount + 1
                  End If
                  lastAutoSearchLine(lastAutoSearchLinePointer) = currentLine
                  lastAutoSearchLinePointer = lastAutoSearchLinePointer + 1
                  If lastAutoSearchLinePointer = AppState.LinesToPreview Then
                    lastAutoSearchLinePointer = 0
                  End If
                  ' Trailing lines are printed while the counter runs from 1 to LinesToPreview,
                  ' with an extra separator after the last one. precedingLineCount is zeroed so
                  ' that a line printed as trailing context is not replayed as leading context for
                  ' the next match.
                  If followingLineCount > 0 And followingLineCount <= AppState.LinesToPreview Then
                    rtbBox.AppendText(StringResolver.ResolveString(918927034))
                    If AppState.ShowLineNumbers Then
                      WriteLineNumber(lineNumbers, rtbBox)
                    End If
                    rtbBox.SelectionColor = AppState.PreviewDimColour
                    rtbBox.AppendText(currentLine)
                    If followingLineCount = AppState.LinesToPreview Then
                      rtbBox.AppendText(StringResolver.ResolveString(918927034))
                    End If
                    followingLineCount = followingLineCount + 1
                    precedingLineCount = 0
                  End If
                End If
              End If
            End If
          End While
          ' The overflow note appears only for batch passes or previews, and it reports the
          ' LinePreview cap rather than the real count.
          If (settings.IsDirty Or isPreview) AndAlso TotalMatches > HitLimit Then
            rtbBox.AppendText(StringResolver.ResolveString(918927034))
            rtbBox.SelectionBackColor = Color.DarkGray
            rtbBox.SelectionColor = Color.White
            rtbBox.AppendText(StringResolver.ResolveString(918919497) & AppState.LinePreview & StringResolver.ResolveString(918919510))
          End If
          ' Lowers HitLimit to the match count when fewer matches were found than allowed.
          If TotalMatches <= HitLimit Then HitLimit = TotalMatches
        Finally
          ' The reader is disposed even when regex building or drawing throws.
          searchTextReader.Dispose()
        End Try
      Else
        matchesShown = 0
        ' Whole-text mode matches the full contents once, so TotalMatches is the exact count and
        ' matches can span lines.
        oRegEx = New Regex(searchPhrase, patternOptions)
        results = oRegEx.Matches(fileContents)
        TotalMatches = results.Count
        If TotalMatches > 0 Then
          If settings.IsDirty Then
            rtbBox.AppendText(StringResolver.ResolveString(918927034))
            rtbBox.SelectionColor = Color.White
            rtbBox.SelectionBackColor = Color.DarkSalmon
            rtbBox.AppendText(StringResolver.ResolveString(918919468) & settings.Rules(settings.RuleIndex).RuleNumber.ToString())
            firstTime = True
          End If
          rtbBox.SelectionFont = AppState.PreviewFont
          rtbBox.WordWrap = AppState.PreviewWrap
          ' Previews show the first LinePreview matches; otherwise the caller's window is capped
          ' at TotalMatches. For example, 120 matches with LinePreview 50 shows matches 1 to 50,
          ' and the note further down reports 70 more.
          If isPreview Then
            StartHit = 1
            If TotalMatches > AppState.LinePreview Then
              HitLimit = AppState.LinePreview
            Else
              HitLimit = TotalMatches
            End If
          ElseIf TotalMatches <= HitLimit Then
            HitLimit = TotalMatches
          End If
          ' Walks the 0-based indices StartHit-1 to HitLimit-1. For example, StartHit 3 and
          ' HitLimit 5 draw results(2) to results(4).
          For resultLoop = StartHit - 1 To HitLimit - 1
            result = results(resultLoop)
            lineNumbers = StringHelpers.CountLinesBefore(fileContents, result.Index)
            If firstLineWithResult = 0 Then firstLineWithResult = lineNumbers
            ' lineNumberNeeded is the last line already written. A match on a later line finishes
            ' the previous line, prints context, and starts a new numbered line; otherwise the
            ' match continues the current line.
            If lineNumbers > lineNumberNeeded Then
              isPreviousWordHighlighted = False
              ' There is no previous line to finish before the first drawn match.
              If resultLoop > StartHit - 1 Then
                lastLineRead = Mid(fileContents, positionOfLastMatchEnd + 1, AppState.EndPreview)
                bEscapeHTMLString = False
                lastLineRead = StringHelpers.ExtractPathPart(lastLineRead, bEscapeHTMLString)
                With rtbBox
                  .SelectionColor = AppState.PreviewColour
                  .SelectionBackColor = Color.Transparent
                  .SelectedText = lastLineRead
                End With
              End If
              If lineNumberNeeded > 0 And lineNumberNeeded < lineNumbers - (AppState.LinesToPreview + 1) Then
                lineNumberToSave = lineNumberNeeded + 1
                While lineNumberToSave <= lineNumberNeeded + AppState.LinesToPreview
                  rtbBox.SelectedText = StringResolver.ResolveString(918927034)
                  If AppState.ShowLineNumbers Then
                    WriteLineNumber(lineNumberToSave + totalQuotedItems, rtbBox)
                  End If
                  rtbBox.SelectionColor = AppState.PreviewDimColour

                  rtbBox.SelectedText = GetLine(fileContents, lineNumberToSave)
                  lineNumberToSave = lineNumberToSave + 1
                End While
                lineNumberNeeded = lineNumberToSave - 1
              End If
              If lineNumbers > 1 Then
                lineNumberToSave = lineNumbers - AppState.LinesToPreview
                If lineNumberToSave < lineNumbers And lineNumberNeeded < lineNumberToSave - 1 And lineNumberNeeded > 0 Then rtbBox.AppendText(StringResolver.ResolveString(918927034))
                While lineNumberToSave < lineNumbers
                  If lineNumberNeeded < lineNumberToSave And lineNumberToSave > 0 Then
                    rtbBox.SelectedText = StringResolver.ResolveString(918927034)
                    If AppState.ShowLineNumbers Then
                      WriteLineNumber(lineNumberToSave + totalQuotedItems, rtbBox)
                    End If
                    rtbBox.SelectionColor = AppState.PreviewDimColour

                    rtbBox.SelectedText = GetLine(fileContents, lineNumberToSave)
                  End If
                  lineNumberToSave = lineNumberToSave + 1
                End While
              End If
              rtbBox.SelectedText = StringResolver.ResolveString(918927034)
              If AppState.ShowLineNumbers Then
                WriteLineNumber(lineNumbers + totalQuotedItems, rtbBox)
              End If
              ' Shows up to EndPreview characters just before the match in whole-text positions,
              ' which can reach back across earlier lines. For example, with EndPreview 30, Index
              ' 100 takes 0-based characters 70 to 99, and Index 10 takes characters 0 to 9.
              If result.Index < AppState.EndPreview Then
                colorItemFixed = 1
                itemSize = result.Index
              Else
                colorItemFixed = result.Index - (AppState.EndPreview - 1)
                itemSize = AppState.EndPreview
              End If
              previousWord = Mid(fileContents, colorItemFixed, itemSize)
              bEscapeHTMLString = True
              previousWord = StringHelpers.ExtractPathPart(previousWord, bEscapeHTMLString)
              With rtbBox
                .SelectionColor = AppState.PreviewColour
                .SelectionBackColor = Color.Transparent
                .SelectedText = previousWord
              End With
            Else
              ' A further match on the same line is handled with the same gap trimming as in line
              ' mode.
              colorItemFixed = positionOfLastMatchEnd + 1
              itemSize = result.Index - positionOfLastMatchEnd
              If itemSize > 0 Then
                isPreviousWordHighlighted = False
                If itemSize > AppState.MidPreview Then
                  previousWord = Mid(fileContents, colorItemFixed, itemSize)
                  sLeft = Left(previousWord, CInt(AppState.MidPreview / 2))
                  bEscapeHTMLString = True
                  sLeft = StringHelpers.ExtractPathPart(sLeft, bEscapeHTMLString)
                  sRight = Right(previousWord, CInt(AppState.MidPreview / 2))
                  bEscapeHTMLString = False
                  sRight = StringHelpers.ExtractPathPart(sRight, bEscapeHTMLString)
                  With rtbBox
                    .SelectionColor = AppState.PreviewColour
                    .SelectionBackColor = Color.Transparent
                    .SelectedText = sLeft
                    .SelectionColor = Color.Blue
                    .SelectedText = StringResolver.ResolveString(918919477)
                    .SelectionColor = AppState.PreviewColour
                    .SelectedText = sRight
                  End With
                Else
                  previousWord = Mid(fileContents, colorItemFixed, itemSize)
                  bEscapeHTMLString = True
                  previousWord = StringHelpers.ExtractPathPart(previousWord, bEscapeHTMLString)
                  With rtbBox
                    .SelectionColor = AppState.PreviewColour
                    .SelectionBackColor = Color.Transparent
                    .SelectedText = previousWord
                  End With
                End If
              Else
                isPreviousWordHighlighted = Not isPreviousWordHighlighted
              End If
            End If
            returnedPortion = rtbBox
            If settings.ShowReplacements Then
              If settings.Rules(settings.RuleIndex).UseCaseMode Then
                itemContents = RegexTextHelper.ApplyMatchCase(result, settings.Rules(settings.RuleIndex).CaseMode)
              Else
                itemContents = result.Result(settings.Rules(settings.RuleIndex).ReplaceText)
              End If
              If result.Value.Contains(StringResolver.ResolveString(918916547)) OrElse result.Value.Contains(StringResolver.ResolveString(918916561)) Then
                linesInMatch = StringHelpers.SplitOnLineBreaks(result.Value)
                lineNumbers = lineNumbers + (linesInMatch.Length - 1)
                totalQuotedItems = totalQuotedItems - (linesInMatch.Length - 1)
              End If
            Else
              itemContents = result.Value
            End If
            ' Multi-line items are drawn piece by piece, with a line number before every piece
            ' after the first and the resolved separator put back between pieces.
            If itemContents.Contains(StringResolver.ResolveString(918916547)) OrElse itemContents.Contains(StringResolver.ResolveString(918916561)) Then
              itemLines = StringHelpers.SplitOnLineBreaks(itemContents)
              highlightCount = 0
              For Each lineText As String In itemLines
                If highlightCount > 0 And AppState.ShowLineNumbers Then
                  WriteLineNumber(lineNumbers + totalQuotedItems + highlightCount, rtbBox)
                End If
                returnedPortion.SelectionColor = AppState.HighlightForeColour
                returnedPortion.SelectionFont = AppState.PreviewHighlightFont
                If isPreviousWordHighlighted Then
                  returnedPortion.SelectionBackColor = AppState.HighlightAltBackColour
                Else
                  returnedPortion.SelectionBackColor = AppState.HighlightBackColour
                End If
                returnedPortion.SelectedText = lineText
                returnedPortion.SelectionFont = AppState.PreviewFont
                If highlightCount < itemLines.Length - 1 Then
                  returnedPortion.SelectedText = StringResolver.ResolveString(918916561)
                End If
                highlightCount = highlightCount + 1
              Next
              ' A multi-line replacement adds its own extra lines back to the offset. For example,
              ' a 3-line match replaced by 3 lines leaves the offset at 0.
              If settings.ShowReplacements Then
                totalQuotedItems = totalQuotedItems + (highlightCount - 1)
                lineNumberNeeded = lineNumbers
              Else
                lineNumberNeeded = lineNumbers + (highlightCount - 1)
              End If
            Else
              returnedPortion.SelectionColor = AppState.HighlightForeColour
              returnedPortion.SelectionFont = AppState.PreviewHighlightFont
              If isPreviousWordHighlighted Then
                returnedPortion.SelectionBackColor = AppState.HighlightAltBackColour
              Else
                returnedPortion.SelectionBackColor = AppState.HighlightBackColour
              End If
              returnedPortion.SelectedText = itemContents
              returnedPortion.SelectionFont = AppState.PreviewFont
              lineNumberNeeded = lineNumbers
            End If
            returnedPortion = Nothing
            positionOfLastMatchEnd = result.Index + result.Value.Length
            matchesShown = matchesShown + 1
            If AppState.StopRequested Or CancelRequested Then Exit For
          Next
          ' Finishes the last line with its tail, then prints trailing context. GetLine returns
          ' Nothing past the end of the text, so those slots print only a separator.
          lastLineRead = Mid(fileContents, positionOfLastMatchEnd + 1, AppState.EndPreview)
          bEscapeHTMLString = False
          lastLineRead = StringHelpers.ExtractPathPart(lastLineRead, bEscapeHTMLString)
          With rtbBox
            .SelectionBackColor = Color.Transparent
            .SelectionColor = AppState.PreviewColour
            .SelectedText = lastLineRead & StringResolver.ResolveString(918927034)
          End With
          lineNumberToSave = lineNumberNeeded + 1
          While lineNumberToSave <= lineNumberNeeded + AppState.LinesToPreview
            lastLineRead = GetLine(fileContents, lineNumberToSave)
            If lastLineRead IsNot Nothing Then
              If AppState.ShowLineNumbers Then
                WriteLineNumber(lineNumberToSave + totalQuotedItems, rtbBox)
              End If
              rtbBox.SelectionColor = AppState.PreviewDimColour
              rtbBox.SelectedText = lastLineRead
            End If
            lineNumberToSave = lineNumberToSave + 1
            rtbBox.AppendText(StringResolver.ResolveString(918927034))
          End While
          ' Reports how many matches were left out. For example, 120 matches with LinePreview 50
          ' gives 70.
          If (settings.IsDirty Or isPreview) AndAlso TotalMatches > AppState.LinePreview Then
            rtbBox.SelectionBackColor = Color.DarkGray
            rtbBox.SelectionColor = Color.White
            rtbBox.AppendText(StringResolver.ResolveString(918924295) & (TotalMatches - AppState.LinePreview) & StringResolver.ResolveString(918919549))
          End If
        End If
      End If

      ' The no-match notice is skipped only for batch passes when HideEmptyBatchPreview is set.
      If matchesShown = 0 And Not (settings.IsDirty And AppState.HideEmptyBatchPreview) Then
        If settings.IsDirty And Not firstTime Then
          rtbBox.AppendText(StringResolver.ResolveString(918927034))
          rtbBox.SelectionColor = Color.White
          rtbBox.SelectionBackColor = Color.DarkSalmon
          rtbBox.AppendText(StringResolver.ResolveString(918919468) & settings.Rules(settings.RuleIndex).RuleNumber.ToString())
        End If
        rtbBox.SelectionBackColor = Color.Gray
        rtbBox.SelectionColor = Color.White
        rtbBox.AppendText(StringResolver.ResolveString(918919835))
      End If
      If settings.IsDirty Then
        ' Only a batch pass (IsDirty) sets applyAndBelow. Otherwise the Do loop runs once, for the
        ' rule at the caller's RuleIndex.
        If settings.RuleIndex + 1 = settings.Rules.Length Then
          applyAndBelow = False
        Else
          If settings.Replace Then
            fileContents = settings.Rules(settings.RuleIndex).RuleRegex.Replace(fileContents, settings.Rules(settings.RuleIndex).ReplaceText)
          End If
          settings.RuleIndex += 1
        End If
      End If
    Loop While applyAndBelow And Not CancelRequested
    Return firstLineWithResult
  End Function

  ''' <summary>
  ''' Writes a gutter number using a resolved format string on a LightGray background, then a
  ''' separator on White, and restores PreviewFont. Callers set SelectionColor again afterwards.
  ''' </summary>
  Private Sub WriteLineNumber(lineNumber As Integer, ByRef rtbBox As RichTextBox)
    With rtbBox
      .SelectionFont = lineNumberFont
      .SelectionColor = Color.Black
      .SelectionBackColor = Color.LightGray
      .SelectedText = String.Format(StringResolver.ResolveString(918919881), CStr(lineNumber))
      .SelectionBackColor = Color.White
      .SelectedText = StringResolver.ResolveString(918919900)
      .SelectionFont = AppState.PreviewFont
    End With
  End Sub

  Private Function GetLine(inputString As String, lineNumberNeeded As Integer) As String
    Dim searchTextReader As New StringReader(inputString)
    Dim currentLine As String
    Dim lineNumber = 0
    Do
      lineNumber = lineNumber + 1
      currentLine = searchTextReader.ReadLine()
    Loop While currentLine IsNot Nothing AndAlso lineNumber < lineNumberNeeded
    If lineNumber <> lineNumberNeeded Then
      Return Nothing
    Else
      Return currentLine
    End If
  End Function

  ''' <summary>
  ''' Lists each match numbered from 1, with the value in blue and any capture groups in grey, each
  ''' group prefixed by the same resolved separator. At most LinePreview matches are listed, and
  ''' then a red line gives the remainder; for example, 60 matches with LinePreview 50 reports 10.
  ''' When there is no match the box is cleared.
  ''' </summary>
  Public Sub ShowMatchList(
              ByRef searchText As String,
              ByRef searchPhrase As String,
              ByRef options As RegexOptions,
              ByRef rtbStatus As RichTextBox
            )
    Dim oRegEx As New Regex(searchPhrase, options)
    Dim results As MatchCollection

    Dim searchPhase As Match

    results = oRegEx.Matches(searchText)
    If results.Count > 0 Then
      Dim ix As Integer
      ix = 0
      For Each searchPhase In results
        ix = ix + 1
        If ix > AppState.LinePreview Then
          rtbStatus.SelectionColor = Color.Red
          rtbStatus.SelectedText = StringResolver.ResolveString(918919891) & (results.Count - (ix - 1)) & StringResolver.ResolveString(918919907)
          Exit For
        End If
        rtbStatus.SelectionColor = Color.Black
        rtbStatus.SelectedText = ix & StringResolver.ResolveString(918919690)
        rtbStatus.SelectionColor = Color.Blue
        rtbStatus.SelectedText = searchPhase.Value
        If searchPhase.Groups.Count > 1 Then
          Dim groupsCollected = String.Empty
          For groupCount As Integer = 1 To searchPhase.Groups.Count - 1
            If groupCount < searchPhase.Groups.Count Then groupsCollected = groupsCollected & StringResolver.ResolveString(918919681)
            groupsCollected = groupsCollected & (searchPhase.Groups.Item(groupCount).ToString())
          Next
          rtbStatus.SelectionColor = Color.Gray
          rtbStatus.SelectedText = StringResolver.ResolveString(918924295) & groupsCollected
        End If
        rtbStatus.SelectedText = StringResolver.ResolveString(918927034)
      Next
      rtbStatus.SelectionStart = 0
    Else
      rtbStatus.Text = Nothing
    End If
  End Sub

  ''' <summary>
  ''' Shows the whole text with every match replaced by matchWith, which uses .NET substitution
  ''' syntax. When nothing matches the box is emptied rather than showing the unchanged text.
  ''' </summary>
  Public Sub ShowReplacePreview(
              ByRef searchText As String,
              ByRef searchPhrase As String,
              matchWith As String,
              ByRef options As RegexOptions,
              ByRef rtbSource As RichTextBox
            )
    rtbSource.Font = AppState.PreviewFont
    rtbSource.ForeColor = AppState.PreviewColour
    Dim oRegEx As Regex
    oRegEx = New Regex(searchPhrase, options)
    If oRegEx.Matches(searchText).Count > 0 Then
      rtbSource.Text = oRegEx.Replace(searchText, matchWith)
      rtbSource.SelectionStart = 0
    Else
      rtbSource.Text = String.Empty
    End If
  End Sub

  ''' <summary>
  ''' Reads the search options, forces a replace that shows its replacements, runs
  ''' SearchEngine.SearchFile once for each rule, and adds up the matches. It then shows the log in
  ''' the scratch pad and/or compares the file with its replaced copy in the temp folder.
  ''' </summary>
  Public Sub RunFileSearch(filePath As String, showInScratchPad As Boolean, compareInDiffApp As Boolean)
    Try
      Dim searchType As New OperationState
      ' When the options cannot be read, the method returns without a message.
      If Not SearchController.ReadSearchOptions(searchType) Then Return

      searchType.Options = MatchOptions.Replace
      searchType.Replace = True
      searchType.ShowReplacements = True
      ' The clipboard text is captured once, before any rule runs.
      If searchType.Source = SourceType.Clipboard Then searchType.ClipboardText = Clipboard.GetText(TextDataFormat.UnicodeText)
      My.Forms.MainForm.Cursor = Cursors.WaitCursor

      Dim searchAllItemsInDocumentAtOnce = False
      ' RuleIndex -1 lets ApplyOptions advance to the first rule; a failure shows a message and
      ' stops.
      If searchType.IsDirty Then
        searchType.RuleIndex = -1
        searchAllItemsInDocumentAtOnce = True
        If Not SearchEngine.ApplyOptions(searchType) Then
          MsgBox(StringResolver.ResolveString(918919701), MsgBoxStyle.Information, StringResolver.ResolveString(918919775))
          Return
        End If
      End If
      If showInScratchPad Then searchType.Destination = PasteDestination.ScratchPad
      ' If both outputs are requested this one wins, and OutputFolder holds the temp folder the new
      ' file is written to.
      If compareInDiffApp Then
        searchType.Destination = PasteDestination.NewFileInFolder
        searchType.OutputFolder = Path.GetTempPath()
      End If
      Do
        ' Each rule's match count is added to the total, which later decides whether anything is
        ' shown.
        searchType.TotalMatchCount += SearchEngine.SearchFile(filePath, searchType, False)
        ' Each further rule is run against the file until ApplyOptions reports no more, and
        ' FileIndex is reset for each pass.
        If searchType.IsDirty Then
          searchAllItemsInDocumentAtOnce = SearchEngine.ApplyOptions(searchType)
          If searchAllItemsInDocumentAtOnce Then searchType.FileIndex = 0
        End If
      Loop While searchAllItemsInDocumentAtOnce
      ' The outputs appear only when at least one rule matched; otherwise a message is shown.
      If searchType.TotalMatchCount > 0 Then
        If showInScratchPad Then
          If My.Forms.ScratchPadForm.Visible Then
            My.Forms.ScratchPadForm.BringToFront()
          Else
            My.Forms.ScratchPadForm.Show(My.Forms.MainForm)
          End If
          My.Forms.ScratchPadForm.lastSearch.Clear()
          My.Forms.ScratchPadForm.lastSearch.Text = searchType.Log.ToString
        End If
        If compareInDiffApp Then
          If AppState.DiffApp <> String.Empty Then
            ' The original file is paired with the copy of the same name written to OutputFolder.
            StringHelpers.LaunchWithArguments(filePath, Path.Combine(searchType.OutputFolder, Path.GetFileName(filePath)))
          Else
            MsgBox(StringResolver.ResolveString(918919783), MsgBoxStyle.Information)
            My.Forms.OptionsForm.ShowDialog(My.Forms.MainForm)
          End If
        End If
      Else
        MsgBox(StringResolver.ResolveString(918920098))
      End If
    Catch eX As Exception
      MsgBox(StringResolver.ResolveString(918920136) & eX.Message)
    End Try
    My.Forms.MainForm.Cursor = Cursors.Default
  End Sub

End Module
