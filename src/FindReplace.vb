' Runs regex searches, extracts matches into a scratch-pad text box, and replaces text in a
' string, plus helpers that prepare patterns and text. FindReg, FindExtractReg and RegExpReplace
' share one cached Regex, which is rebuilt only when the pattern text or options differ from the
' last call. Errors from those three show in a message box instead of being raised.
Imports System
Imports System.Text.RegularExpressions
Imports System.Text
Imports System.Windows.Forms

Module FindReplace

    ''' <summary>
    ''' Starts as an empty pattern with default options, so the first call with any other pattern or
    ''' option replaces it.
    ''' </summary>
    Dim rx As Regex = New Regex("")

    Public Function FindReg(ByRef InpString As String, ByVal RegExp As String, ByVal RXOpts As RegexOptions) As Integer
        Dim matches As MatchCollection
        Dim found As Integer

        Try
            If (rx.ToString <> RegExp) Or (RXOpts <> rx.Options) Then
                rx = New Regex(RegExp, RXOpts)
            End If
            matches = rx.Matches(InpString)
            found = matches.Count
        Catch e As Exception
            MsgBox("Error in Find: " & e.Message)
        End Try

        ' If the pattern fails to compile, found is never set and 0 is returned.
        Return found

    End Function

    Public Function FindExtractReg(ByRef InpString As String, ByVal RegExp As String, ByVal RXOpts As RegexOptions, ByVal FileName As String) As Integer
        Dim matches As MatchCollection
        Dim found As Integer

        Try
            If (rx.ToString <> RegExp) Or (RXOpts <> rx.Options) Then
                rx = New Regex(RegExp, RXOpts)
            End If

            matches = rx.Matches(InpString)

            ' With no matches nothing is written, not even the file name heading.
            If matches.Count > 0 Then
                If ExtractFileNm Then
                    ScratchPadFrm.ExtTxt.AppendText(FileName & vbCrLf)
                End If
                ' Matches are gathered first so the text box gets a single append per file.
                Dim sb As New StringBuilder
                For Each m As Match In matches
                    ' Each match ends with CRLF, like the file name heading; a bare CR is no line
                    ' break in Mono's RichTextBox.
                    sb.Append(m.ToString & vbCrLf)
                Next
                ScratchPadFrm.ExtTxt.AppendText(sb.ToString)
            End If
            found = matches.Count

        Catch e As Exception
            MsgBox("Error in Extract: " & e.Message)
        End Try

        Return found
    End Function

    ' replaces strings using a regular expression
    Public Function RegExpReplace(ByRef InpString As String, ByVal RepString As String, ByVal RegExp As String, ByVal RXOpts As RegexOptions) As String
        Dim newstring As String
        Try
            If (rx.ToString <> RegExp) Or (RXOpts <> rx.Options) Then
                rx = New Regex(RegExp, RXOpts)
            End If

            newstring = rx.Replace(InpString, RepString)

        Catch e As Exception
            MsgBox("Error in Replace: " & e.Message)
            ' On a bad pattern the input comes back unchanged.
            newstring = InpString
        End Try

        Return newstring
    End Function

    ' tests whether regular expression string is compilable
    Public Function TestReg(ByVal RegExp As String) As Boolean
        ' This local instance shadows the module's rx, so testing never replaces the cached
        ' pattern, and it always uses default options whatever the caller searches with.
        Dim rx As Regex

        Try
            rx = New Regex(RegExp)
            rx.IsMatch("test string")
            Return True
        Catch e As Exception
            MsgBox(e.Message, MsgBoxStyle.Information _
              , "Problem with Regular Expression")
            Return False
        End Try
    End Function

    Public Function AddEscapeChars(ByVal RegExStr As String) As String
        Return Regex.Escape(RegExStr)
    End Function

    Public Function ReplaceSpecialChars(ByVal r As String) As String
        Try
            If ReplaceSpecial Then
                Dim reg As String
                ' The arguments below are (input, replacement, pattern). Each escaped double
                ' backslash is swapped for this marker first, so it is not read as the start of
                ' \r, \n or \t, and the last call turns the marker into one backslash. Example:
                ' a\tb\\t becomes a, a tab, b, then a literal \t.
                reg = "2eeb85302cb311e091fa0800200c9a66"
                'backslash
                r = RegExpReplace(r, reg, "\\\\", RegexOptions.IgnoreCase)
                'carriage return
                r = RegExpReplace(r, vbCr, "\\r", RegexOptions.IgnoreCase)
                'line feed
                r = RegExpReplace(r, vbLf, "\\n", RegexOptions.IgnoreCase)
                'tab
                r = RegExpReplace(r, vbTab, "\\t", RegexOptions.IgnoreCase)
                'change back to backslash
                r = RegExpReplace(r, "\", reg, RegexOptions.IgnoreCase)
            End If
        Catch ex As Exception

        End Try
        Return r
    End Function

    ' removes newline, tabs, and carriage returns
    Public Function NormalizeIndented(ByVal r As String) As String
        If IndentedRegEx Then
            ' Every CR, LF and tab is dropped, so a line break and a tab between a and b leave
            ' just ab.
            r = Replace(r, vbCr, "")
            r = Replace(r, vbLf, "")
            r = Replace(r, vbTab, "")
        End If
        Return r
    End Function

    Public Function SetLineEndings(ByVal txt As String) As String
        ' 0 turns each LF into CRLF, 1 keeps the text as is, and 2 turns each LF into CR. Any
        ' other value also returns the text unchanged.
        Select Case MainMod.LineEndType
            Case 0
                Return txt.Replace(vbLf, vbCrLf)
            Case 1
                Return txt
            Case 2
                Return txt.Replace(vbLf, vbCr)
        End Select
        Return txt
    End Function


End Module
