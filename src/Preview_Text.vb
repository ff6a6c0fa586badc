' Renders regex search results from one file into a RichTextBox preview. ShowPreview reads the
' single selected result in the list, then hands the text to ShowPreview_File. That function
' writes each match on its file line with a line number, context text and highlighting, and pages
' through matches using the shared LineStart/LineEnd range. ShowListPreview and
' ShowReplacePreviewAll give a numbered list of matches and a whole-file replacement view.
' PreviewReplaceInScratchpad applies a chain of replacements and shows the result in the
' scratchpad form, and StopOperation, reset by ShowPreview, lets the match loop end early.
Imports System.Text.RegularExpressions

Module Preview_Text

    ''' <summary>
    ''' A 1-based range of matches to show. In append mode ShowPreview_File sets it to the first
    ''' LinePrevAmt matches; otherwise it uses the values already held and lowers LineEnd to the
    ''' match count.
    ''' </summary>
    Public LineStart, LineEnd As Integer

    ''' <summary>
    ''' Font of the line numbers, made once and shared by every preview.
    ''' </summary>
    Private ReadOnly LineNoFont As New Font("Lucida Console", 10)

    ''' <summary>
    ''' Previews the single selected list row. The path comes from the row's second sub-item and its
    ''' text, and the row's third sub-item must read as a number above zero. With no FindText it
    ''' re-shows LastMatched using LastRXOpts; with FindText it shows the replaced text.
    ''' </summary>
    Public Sub ShowPreview(Optional ByVal FindText As String = "", Optional ByVal RepText As String = "", Optional ByVal RXOpts As RegexOptions = Nothing)

        Try
            ' Both tests are evaluated here. Nothing is drawn unless exactly one row is selected
            ' and there is some pattern to show.
            If RepForm.ListView1.SelectedItems.Count = 1 And (FindText <> "" Or LastMatched <> "") Then

                RepForm.RTB1.Clear()

                RepForm.PreviewLbl.Text = ""
                StopOperation = False

                ' A zero or non-numeric value in the third column skips the file, leaving the
                ' preview cleared.
                If Val(RepForm.ListView1.SelectedItems(0).SubItems(2).Text) > 0 Then

                    Dim e As String
                    Dim t As String = ""
                    e = System.IO.Path.Combine(RepForm.ListView1.SelectedItems(0).SubItems(1).Text, RepForm.ListView1.SelectedItems(0).Text)

                    RepForm.RTB1.Enabled = False
                    RepForm.Cursor = Cursors.WaitCursor

                    If BinaryFileRead Then
                        t = ReadFileBinary(e)
                    Else
                        t = ReadWriteFiles.ReadTextFile3(e)
                    End If

                    Dim FirstMatchLineNo As Integer = 0

                    ' Search type 2 is the fuzzy search. Its tolerance, exact flag and distance
                    ' type are read from the form, and the type index is shifted by one so that 0
                    ' still means "not fuzzy" in ShowPreview_File.
                    If LastSearchType = 2 Then
                        Dim FuzzyAmount As Integer = CInt(Val(RepForm.FuzzyTolCombo.Text))
                        Dim FuzzyExact As Boolean = RepForm.FuzzyMatchChk.Checked
                        Dim FuzzyDistType As Integer = RepForm.FuzzyType.SelectedIndex + 1
                        FirstMatchLineNo = ShowPreview_File(t, e, LastMatched, Nothing, False, RepForm.RTB1, False, "", FuzzyDistType, FuzzyAmount, FuzzyExact)
                    Else
                        If FindText = "" Then
                            FirstMatchLineNo = ShowPreview_File(t, e, LastMatched, LastRXOpts, False, RepForm.RTB1)
                        Else
                            FirstMatchLineNo = ShowPreview_File(t, e, FindText, RXOpts, False, RepForm.RTB1, True, RepText)
                        End If
                    End If

                    ' The first shown match's line number is kept on the row's sub-item Tag, or 0
                    ' when nothing matched.
                    RepForm.ListView1.SelectedItems(0).SubItems(2).Tag = FirstMatchLineNo

                    t = ""
                    RepForm.RTB1.SelectionStart = 0
                End If
            End If
        Catch exception As Exception
            ' Any read or regex failure replaces the preview with the message. The lines after the
            ' Try still re-enable the box and reset the cursor.
            RepForm.RTB1.Text = "Unable to show file: " & exception.Message
        End Try
        RepForm.RTB1.Enabled = True
        RepForm.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Writes matches LineStart to LineEnd into RTB at the current selection and returns the file
    ''' line of the first one. Each distinct line starts a new preview line with the text before the
    ''' match. Matches on the same line are joined by the text between them, and a line is closed by
    ''' its text after the last match.
    ''' </summary>
    Public Function ShowPreview_File(ByRef FileText As String, ByRef FileName As String, _
            ByVal RegExp As String, ByRef RegExOpts As RegexOptions, _
            ByVal AppendMode As Boolean, ByRef RTB As RichTextBox, _
            Optional ByVal ShowReplaceText As Boolean = False, Optional ByVal ReplaceText As String = "", _
            Optional ByVal Fuzzy As Integer = 0, Optional ByVal FuzzyTolerance As Integer = 0, Optional ByVal FuzzyExact As Boolean = True) As Integer

        If Fuzzy > 0 Then
            ' The fuzzy pattern is built from the file text itself and is always case-insensitive.
            ' Because RegExOpts is ByRef, a variable passed by the caller is overwritten too.
            RegExp = FuzzySearch.GetFuzzyRE(FileText, RegExp, FuzzyTolerance, FuzzyExact, Fuzzy)
            RegExOpts = RegexOptions.IgnoreCase
        End If

        If ShowReplaceText Then
            If FileName <> "" Then
                RTB.SelectionColor = Color.White
                RTB.SelectionBackColor = Color.Blue
                RTB.SelectedText = "(Preview with Replacements)" + vbCrLf
            End If
        End If

        Dim ERE As New Regex(RegExp, RegExOpts)
        Dim ERM As MatchCollection = ERE.Matches(FileText)
        Dim FirstMatchLineNo As Integer = 0

        ' With no matches nothing is written beyond the optional replacement header, and 0 is
        ' returned.
        If ERM.Count < 1 Then
        Else
            RTB.SelectionFont = FontNm
            RTB.WordWrap = PreviewWordWrap

            Dim m As Match
            Dim MatchString As String
            Dim HiLiteColour As Boolean = False

            If AppendMode Then
                LineStart = 1
                If ERM.Count > LinePrevAmt Then
                    LineEnd = LinePrevAmt
                    MatchString = ERM.Count & " Found - " & LineEnd & " Shown"
                Else
                    LineEnd = ERM.Count
                    MatchString = ERM.Count & " Found"
                End If
                If FileName <> "" Then
                    RTB.SelectionBackColor = Color.Transparent
                    RTB.SelectionColor = Color.Blue
                    RTB.SelectedText = FileName & "  (" & MatchString & ")" + vbCrLf
                End If
            Else
                ' Paging mode: the forward button is enabled only when more matches remain past
                ' LineEnd, and the back button only when the range does not start at the first
                ' match.
                If ERM.Count <= LineEnd Then
                    LineEnd = ERM.Count
                    RepForm.LineFwdBtn.Enabled = False
                Else
                    RepForm.LineFwdBtn.Enabled = True
                End If
                If LineStart = 1 Then
                    RepForm.LineBackBtn.Enabled = False
                Else
                    RepForm.LineBackBtn.Enabled = True
                End If
                RepForm.PreviewLbl.Text = " Results " & LineStart & "-" & LineEnd & ": " & FileName
            End If

            Dim PrevCurlineStart As Integer = 0

            Dim LineSep As String
            Dim LineSepLen As Integer

            ' One separator is chosen for the whole file, in the order CRLF, CR, LF, and is used
            ' both to count lines and to split multi-line matches.
            If InStr(FileText, vbCrLf) > 0 Then
                LineSep = vbCrLf
                LineSepLen = 2
            ElseIf InStr(FileText, vbCr) > 0 Then
                LineSep = vbCr
                LineSepLen = 1
            Else
                LineSep = vbLf
                LineSepLen = 1
            End If

            Dim matchString2 As String = ""
            Dim StartPr, EndPr, PrevCurrMatchLineNo As Integer

            ' StartPr and EndPr first hold the loop bounds, then are reused inside the loop as Mid
            ' start and length. The For bounds are read once, so the reuse does not change which
            ' matches are visited.
            StartPr = LineStart - 1
            EndPr = LineEnd - 1

            For iPrev As Integer = StartPr To EndPr

                m = ERM(iPrev)
                Dim s1 As String = Strings.Left(FileText, m.Index)
                ' The line number is the count of separators before the match plus one. For "ab"
                ' CRLF "cd" CRLF "ef" with a match at index 8, the prefix is 8 characters, or 4
                ' without separators, giving 4 / 2 + 1 = 3.
                Dim CurrMatchLineNo As Integer = CInt((Strings.Len(s1) - Strings.Len(Replace(s1, LineSep, ""))) / LineSepLen + 1)

                ' The returned value is the line number of the first shown match; it
                ' is 0 when nothing matched.
                If FirstMatchLineNo = 0 Then
                    FirstMatchLineNo = CurrMatchLineNo
                End If

                ' A match whose line is past the last line the previous match ended on starts a
                ' new preview line. Otherwise it shares that line.
                If CurrMatchLineNo > PrevCurrMatchLineNo Then

                    HiLiteColour = False

                    ' For every new line except the first shown one, the tail of the previous line
                    ' is written first. That tail is up to EndPreview characters after the
                    ' previous match, cut at the first line break.
                    If iPrev > LineStart - 1 Then
                        MatchString = Mid(FileText, PrevCurlineStart + 1, MainMod.EndPreview)
                        MatchString = CurlineOnly(MatchString)
                        With RTB
                            .SelectionColor = PrevColour
                            .SelectionBackColor = Color.Transparent
                            .SelectedText = MatchString
                        End With
                    End If
                    RTB.SelectedText = vbCrLf

                    If ShowLineNos Then
                        RTB.SelectionFont = LineNoFont
                        RTB.SelectionColor = Color.Black
                        RTB.SelectionBackColor = SystemColors.Control
                        RTB.SelectedText = Strings.Right("        ", 6 - Strings.Len(Trim(CurrMatchLineNo))) & CurrMatchLineNo & " "
                        RTB.SelectionBackColor = Color.White
                        RTB.SelectedText = "  "
                        RTB.SelectionFont = FontNm
                    End If
                    ' The leading context is at most EndPreview characters ending just before the
                    ' match. With EndPreview 50 and a match at index 120, Mid starts at 71 and
                    ' takes 50 characters. CurlineOnly then keeps only the part after the last
                    ' line break, so earlier lines are dropped.
                    If m.Index < MainMod.EndPreview Then
                        EndPr = 1
                        StartPr = m.Index
                    Else
                        EndPr = m.Index - (MainMod.EndPreview - 1)
                        StartPr = MainMod.EndPreview
                    End If

                    MatchString = Mid(FileText, EndPr, StartPr)
                    MatchString = CurlineOnly(MatchString, True)

                    RTB.SelectionColor = PrevColour
                    RTB.SelectionBackColor = Color.Transparent
                    RTB.SelectedText = MatchString

                Else
                    ' This is the same-line case. The gap between the end of the previous match
                    ' and this one is written in full, or abridged when longer than MidPreview.
                    EndPr = PrevCurlineStart + 1
                    StartPr = m.Index - PrevCurlineStart

                    If StartPr > 0 Then
                        HiLiteColour = False
                        ' With MidPreview 40 and a 100-character gap, the first 20 and last 20
                        ' characters are shown around a blue " ... ".
                        If StartPr > MainMod.MidPreview Then
                            MatchString = Mid(FileText, EndPr, StartPr)

                            Dim LeftPart As String = Strings.Left(MatchString, CInt(MainMod.MidPreview / 2))
                            LeftPart = CurlineOnly(LeftPart, True)
                            Dim RightPart As String = Strings.Right(MatchString, CInt(MainMod.MidPreview / 2))
                            RightPart = CurlineOnly(RightPart)

                            RTB.SelectionColor = PrevColour
                            RTB.SelectionBackColor = Color.Transparent
                            RTB.SelectedText = LeftPart
                            RTB.SelectionColor = Color.Blue
                            RTB.SelectedText = " ... "
                            RTB.SelectionColor = PrevColour
                            RTB.SelectedText = RightPart
                        Else
                            MatchString = Mid(FileText, EndPr, StartPr)
                            MatchString = CurlineOnly(MatchString, True)

                            RTB.SelectionColor = PrevColour
                            RTB.SelectionBackColor = Color.Transparent
                            RTB.SelectedText = MatchString
                        End If
                    Else
                        ' Matches that touch with no gap alternate between the two highlight
                        ' backgrounds so they can be told apart.
                        HiLiteColour = Not HiLiteColour
                    End If

                End If

                With RTB
                    If ShowReplaceText Then
                        ' Result expands substitutions such as $1 in the replacement for this
                        ' match only.
                        matchString2 = m.Result(ReplaceText)
                    Else
                        matchString2 = m.Value
                    End If

                    If matchString2.Contains(LineSep) Then

                        ' A highlighted text that spans lines is written line by line. Each line
                        ' after the first gets its own gutter number, counted on from
                        ' CurrMatchLineNo.
                        Dim Lines = Regex.Split(matchString2, LineSep)
                        Dim LinesCount As Integer = 0

                        For Each line As String In Lines

                            If LinesCount > 0 Then
                                .SelectionFont = LineNoFont
                                .SelectionColor = Color.Black
                                .SelectionBackColor = SystemColors.Control
                                .SelectedText = Strings.Right("        ", 6 - Strings.Len(Trim(CurrMatchLineNo))) & (CurrMatchLineNo + LinesCount) & " "
                                .SelectionBackColor = Color.White
                                .SelectedText = "  "
                                .SelectionFont = FontNm
                            End If

                            .SelectionColor = HiLiteForeColour
                            .SelectionFont = FontPrevHigh
                            If HiLiteColour Then
                                .SelectionBackColor = HiLiteAltBackColour
                            Else
                                .SelectionBackColor = HiLiteBackColour
                            End If
                            .SelectedText = line

                            If LinesCount < Lines.Length - 1 Then
                                .SelectedText = vbLf
                            End If

                            LinesCount += 1

                        Next

                    Else
                        .SelectionColor = HiLiteForeColour
                        .SelectionFont = FontPrevHigh
                        If HiLiteColour Then
                            .SelectionBackColor = HiLiteAltBackColour
                        Else
                            .SelectionBackColor = HiLiteBackColour
                        End If
                        .SelectedText = matchString2
                        .SelectionFont = FontNm

                    End If
                End With

                ' Moves the current line to the last file line the match spans, so a later match
                ' there counts as the same line.
                PrevCurrMatchLineNo = CInt(CurrMatchLineNo + (Strings.Len(m.Value) - Strings.Len(Replace(m.Value, LineSep, ""))) / LineSepLen)

                ' This is the 0-based end of the match. It is the start point for the next gap or
                ' for the closing tail text.
                PrevCurlineStart = m.Index + m.Value.Length

                ' StopOperation is only checked here, after a whole match has been written, so a
                ' stop leaves the last match complete.
                If StopOperation Then
                    Exit For
                End If
            Next

            ' The closing tail of the last line written, followed by a blank line separating this
            ' file from any output appended after it.
            MatchString = Mid(FileText, PrevCurlineStart + 1, MainMod.EndPreview)
            MatchString = CurlineOnly(MatchString)

            RTB.SelectionBackColor = Color.Transparent
            RTB.SelectionColor = PrevColour
            RTB.SelectedText = MatchString & vbCrLf & vbCrLf

        End If
        Return FirstMatchLineNo
    End Function

    ''' <summary>
    ''' Cuts a fragment to a single line. With DirLeft it keeps what follows the last CR or LF;
    ''' otherwise it keeps what precedes the first one. Text without breaks is returned unchanged,
    ''' and on an error a message box is shown and the input is returned.
    ''' </summary>
    Private Function CurlineOnly(ByRef s As String, Optional ByRef DirLeft As Boolean = False) As String

        Try

            Dim NlinePtr1, NlinePtr2, PrevNlinePtr As Integer

            PrevNlinePtr = 0

            If DirLeft Then
                NlinePtr1 = InStrRev(s, vbCr)
                NlinePtr2 = InStrRev(s, vbLf)
                If (NlinePtr1 = 0) And (NlinePtr2 = 0) Then
                    Return s
                ElseIf NlinePtr1 = 0 Then
                    PrevNlinePtr = NlinePtr2
                ElseIf NlinePtr2 = 0 Then
                    PrevNlinePtr = NlinePtr1
                Else
                    ' PrevNlinePtr is still 0 here, so when both CR and LF occur the cut is after
                    ' the last LF. For "ab" CRLF "cd" that is position 4, leaving "cd".
                    If PrevNlinePtr = 0 Then
                        PrevNlinePtr = NlinePtr2
                    End If
                End If
                Return Strings.Right(s, Strings.Len(s) - PrevNlinePtr)
            Else
                NlinePtr1 = InStr(s, vbCr)
                NlinePtr2 = InStr(s, vbLf)
                If (NlinePtr1 = 0) And (NlinePtr2 = 0) Then
                    Return s
                ElseIf (NlinePtr1 = 0) Then
                    PrevNlinePtr = NlinePtr2
                ElseIf (NlinePtr2 = 0) Then
                    PrevNlinePtr = NlinePtr1
                Else
                    If PrevNlinePtr = 0 Then
                        ' When both occur the cut is before the first CR. For "ab" CRLF "cd" the
                        ' CR is at position 3, leaving "ab".
                        PrevNlinePtr = NlinePtr1
                    End If

                End If
                Return Strings.Left(s, PrevNlinePtr - 1)
            End If


        Catch
            MsgBox(Err.Description)
            Return s
        End Try

    End Function

    ''' <summary>
    ''' Appends a numbered list of whole matches, each followed in gray by its capture groups. Group
    ''' 0, the whole match, is left out of that group list.
    ''' </summary>
    Public Sub ShowListPreview(ByRef FileText As String, ByRef RegEx As String, ByRef RegExOpts As RegexOptions, ByRef RTB As RichTextBox)

        Dim ERE As New Regex(RegEx, RegExOpts)
        Dim ERM As MatchCollection = ERE.Matches(FileText)

        If ERM.Count > 0 Then

            Dim ItemCount As Integer = 0

            For Each m As Match In ERM

                ItemCount += 1
                ' Only LinePrevAmt items are listed. With 25 matches and a limit of 20, item 21
                ' triggers "Plus 5 more" and ends the loop.
                If ItemCount > LinePrevAmt Then
                    RTB.SelectionColor = Color.Red
                    RTB.SelectedText = "... Plus " & (ERM.Count - (ItemCount - 1)) & " more. (Not shown)"
                    Exit For
                Else
                    RTB.SelectionColor = Color.Black
                    RTB.SelectedText = ItemCount & ") "
                    RTB.SelectionColor = Color.Blue
                    RTB.SelectedText = m.Value
                    If m.Groups.Count > 1 Then
                        Dim GroupString As String = ""
                        For igr As Integer = 1 To m.Groups.Count - 1
                            If igr < m.Groups.Count Then
                                ' The condition always holds inside this loop, so every group,
                                ' including the first, is preceded by the separator.
                                GroupString += "  |  "
                            End If
                            GroupString += m.Groups(igr).ToString
                        Next
                        RTB.SelectionColor = Color.Gray
                        RTB.SelectedText = " " & GroupString
                    End If
                    RTB.SelectedText = vbCrLf
                End If

            Next

            ' This moves the caret back to the start after appending.
            RTB.SelectionStart = 0

        Else
            RTB.Text = Nothing
        End If

        ERE = Nothing
        ERM = Nothing

    End Sub

    ''' <summary>
    ''' Shows the whole file with every match replaced, in the preview font and colour. When nothing
    ''' matches, the box is emptied rather than showing the unchanged file.
    ''' </summary>
    Public Sub ShowReplacePreviewAll(ByRef FileText As String, ByRef RegEx As String, ByVal ReplaceText As String, ByRef RegExOpts As RegexOptions, ByRef RTB As RichTextBox)
        RTB.Font = FontNm
        RTB.ForeColor = PrevColour
        Dim ERE As New Regex(RegEx, RegExOpts)
        Dim ERM As MatchCollection = ERE.Matches(FileText)
        If ERM.Count > 0 Then
            RTB.Text = ERE.Replace(FileText, ReplaceText)
            RTB.SelectionStart = 0
        Else
            RTB.Text = ""
        End If
        ERE = Nothing
        ERM = Nothing
    End Sub

    ''' <summary>
    ''' Reads the file, applies every non-empty find/replace pair in turn and shows the result in
    ''' the scratchpad, opening it if hidden. If SetUpInputs reports failure, it returns before the
    ''' cursor changes.
    ''' </summary>
    Public Sub PreviewReplaceInScratchpad(ByVal fn As String)
        Try

            Dim FindText(0), RepText(0) As String
            Dim FileText As String
            Dim RXOpt(0) As RegexOptions
            If Not SetUpInputs(FindText, RepText, RXOpt) Then Exit Sub

            RepForm.Cursor = Cursors.WaitCursor

            If BinaryFileRead Then
                FileText = ReadFileBinary(fn)
            Else
                FileText = ReadWriteFiles.ReadTextFile3(fn)
            End If

            ScratchPadFrm.ExtTxt.Clear()

            ' Pairs are read from index 1 up, so entry 0 is never applied. Each pattern runs on
            ' the text already changed by earlier pairs, so order matters.
            For X As Integer = 1 To UBound(FindText)
                If FindText(X) <> "" Then
                    Dim ERE As New Regex(FindText(X), RXOpt(X))
                    Dim ERM As MatchCollection = ERE.Matches(FileText)
                    If ERM.Count > 0 Then
                        FileText = ERE.Replace(FileText, RepText(X))
                    End If
                    ERM = Nothing
                End If
            Next

            ScratchPadFrm.ExtTxt.Text = FileText
            If ScratchPadFrm.Visible Then
                ScratchPadFrm.BringToFront()
            Else
                ScratchPadFrm.Show()
            End If


        Catch ex As Exception
            MsgBox("Error previewing file: " & ex.Message)
        End Try
        RepForm.Cursor = Cursors.Default
    End Sub

End Module
