' Runs regex matching, replacing, pattern checks and text cleanup, several of them steered by
' AppState flags. CollectMatches and ReplaceWithPattern share one cached Regex, which is rebuilt
' only when the pattern or options change. Errors show a message box and come back as a value (0,
' or the input unchanged) instead of being thrown. ApplyReplacementRules inserts literal \r, \n
' and \l marker text, which StripMarkers and ConvertLineEndings later remove or turn into real
' line breaks.
Imports System.Text.RegularExpressions

Module RegexTextHelper
    ''' <summary>
    ''' Starts as an empty pattern with no options, so the first call with any other pattern or
    ''' options builds a new Regex.
    ''' </summary>
    Private mRegEx As New Regex(String.Empty)

    'to lower function for regex match
    Public Function LowerMatchValue(ByVal match As Match) As String
        Return match.Value.ToLower
    End Function

    'to upper function for regex match
    Public Function UpperMatchValue(ByVal match As Match) As String
        Return match.Value.ToUpper
    End Function

    'to properCase function for regex match
    Public Function ProperCaseMatchValue(ByVal match As Match) As String
        Return StrConv(match.Value, VbStrConv.ProperCase)
    End Function

    'returns string representation for regex match of characeter case
    Public Function ApplyMatchCase(ByRef match As Match, ByVal caseMode As Integer) As String
        ' Modes 3, 4 and 5 give lower, upper and proper case. Any other value returns the match
        ' text unchanged.
        Select Case caseMode
            Case 3
                Return LowerMatchValue(match)
            Case 4
                Return UpperMatchValue(match)
            Case 5
                Return ProperCaseMatchValue(match)
            Case Else
                Return match.Value
        End Select
    End Function

    Public Function CollectMatches(ByRef input As String, ByVal pattern As String, ByVal options As RegexOptions, ByRef output As Text.StringBuilder) As Integer
        Try
            ' Recompiles only on a change, so repeated calls with the same pattern reuse the
            ' compiled Regex. A bad pattern throws here and keeps the previous cache.
            If mRegEx.ToString <> pattern Or mRegEx.Options <> options Then
                mRegEx = New Regex(pattern, options)
            End If

            Dim mc As MatchCollection = mRegEx.Matches(input)
            If mc.Count > 0 Then
                For Each m As Match In mc
                    ' Each match goes on its own line, so the output must not be Nothing.
                    output.AppendLine(m.ToString)
                Next
            End If
            Return mc.Count
        Catch ex As Exception
            MsgBox("Error during match: " + ex.Message)
            Return 0
        End Try
    End Function

    'does regex stuff
    Public Function ReplaceWithPattern(ByRef input As String, ByVal replacement As String, ByVal pattern As String, ByVal options As RegexOptions) As String
        Try
            If mRegEx.ToString <> pattern Or mRegEx.Options <> options Then
                mRegEx = New Regex(pattern, options)
            End If
            ' .NET replacement strings only expand $ substitutions, so a replacement of "\r"
            ' inserts a backslash and the letter r.
            Return mRegEx.Replace(input, replacement)
        Catch ex As Exception
            MsgBox("Error during replace: " + ex.Message)
            Return input
        End Try
    End Function

    'returns true if regex is OK, otherwise false
    Public Function IsValidPattern(ByVal pattern As String) As Boolean
        Try
            Dim testRegex As New Regex(pattern)
            ' A constructor failure is caught below and shown as an information message.
            testRegex.IsMatch(String.Empty)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Regex Info")
            Return False
        End Try
    End Function

    Public Function EscapeRegexText(ByVal text As String) As String
        Return Regex.Escape(text)
    End Function

    Public Function ApplyReplacementRules(ByVal input As String) As String
        Try
            ' The five passes run in order, and each one's output feeds the next. Passes two to
            ' four leave literal marker text.
            If AppState.ReplaceSpecialChars Then
                Dim regPattern As String = "^(\t)*$\n|(\t)*$\r|(\t)*$" & vbNewLine & "+"
                input = ReplaceWithPattern(input, String.Empty, "(?<=^(\s*))(^\s*|\s*$)", RegexOptions.IgnoreCase)
                input = ReplaceWithPattern(input, "\r", "^(\t|\s)*$\n|\r|\n|^((\t|\s)*\n|(\t|\s)*\r)", RegexOptions.IgnoreCase)
                input = ReplaceWithPattern(input, "\n", "^(\t|)(\s)*$\n|(\t|)(\s)*$\r", RegexOptions.IgnoreCase)
                input = ReplaceWithPattern(input, "\l", "^(\t)*(\s)*$\n|(\t)*(\s)*$\r", RegexOptions.IgnoreCase)
                input = ReplaceWithPattern(input, String.Empty, regPattern, RegexOptions.IgnoreCase)
            End If
            Return input
        Catch ex As Exception
            Return input
        End Try
    End Function

    Public Function StripMarkers(ByVal input As String) As String
        If AppState.RegExIndented Then
            ' Strings.Replace removes the literal two-character markers, not control characters.
            input = Replace(input, "\r", String.Empty)
            input = Replace(input, "\n", String.Empty)
            input = Replace(input, "\l", String.Empty)
        End If
        Return input
    End Function

    Public Function ConvertLineEndings(ByVal input As String) As String
        Select Case AppState.LineEndType
            Case 0
                ' Mode 0 turns literal \n text into CR LF. Mode 2 turns each LF into CR, so CR LF
                ' becomes CR CR. Other modes return the input unchanged.
                Return input.Replace("\n", ControlChars.NewLine)
            Case 2
                Return input.Replace(ControlChars.Lf, ControlChars.Cr)
            Case Else
                Return input
        End Select
    End Function
End Module
