Imports System.Text.RegularExpressions

''' <summary>
''' Matching works word by word, so a search term that contains a separator can never be an exact
''' match.
''' </summary>
Module FuzzySearch

    ''' <summary>
    ''' Adjacent separators, such as ", " or a CR LF pair, leave empty strings in the split result;
    ''' the Length checks below drop them.
    ''' </summary>
    Private WordSplitter As Char() = {" "c, ControlChars.Cr, ControlChars.Lf, ControlChars.Tab, _
            ","c, "."c, "!"c, "?"c, ";"c, ")"c, "("c, "'"c, """"c}

    ''' <summary>Searches for a given string in InpString, with fuzzy parameters</summary>
    ''' <param name="InpString">The string to search</param>
    ''' <param name="FindString">The string to search for</param>
    ''' <param name="Tolerance">The fuzzy match Tolerance</param>
    ''' <param name="ExactMatches">True, if exact Matches count, too</param>
    ''' <param name="FuzzyType">The type of Fuzzy Match (1 = Levenshtein, 2 = Double Metaphone)</param>
    Public Function FuzzyCount(ByVal InpString As String, ByVal FindString As String, ByVal Tolerance As Integer, _
                            ByVal ExactMatches As Boolean, ByVal FuzzyType As Integer) As Integer
        Dim Count As Integer = Nothing, LevDist As Integer, FindDMetaName As DoubleMetaphoneMod.DMValue, IndDMetaName As DoubleMetaphoneMod.DMValue
        Dim Words As String() = InpString.Split(WordSplitter)

        ' Lowercasing the term here and each word in the loop makes every comparison ignore case.
        FindString = FindString.ToLower
        FindDMetaName = Nothing
        ' The term's codes are worked out once, before the loop; for FuzzyType 1 FindDMetaName
        ' stays empty and is never read.
        If FuzzyType = 2 Then FindDMetaName = DoubleMetaphoneMod.DoubleMetaphone(FindString)

        For Each Word In Words
            Word = Word.ToLower
            ' Exact hits are settled before fuzzy scoring, so without ExactMatches they are
            ' skipped even though a distance of 0 would pass any Tolerance.
            If Word = FindString Then
                If ExactMatches Then _
                        Count += 1
                Continue For
            End If
            ' Any other FuzzyType adds nothing beyond exact matches.
            Select Case FuzzyType
                Case 1
                    LevDist = Levenshtein_distance(Word, FindString)
                    ' Tolerance is inclusive: with 1, "colour" counts against "color", which is
                    ' one deletion away.
                    If LevDist <= Tolerance And Word.Length > 0 Then _
                        Count += 1
                Case 2
                    IndDMetaName = DoubleMetaphoneMod.DoubleMetaphone(Word)
                    ' A word counts when either of its two codes equals either of the term's two
                    ' codes; Tolerance plays no part in this type.
                    If FindDMetaName.Primary = IndDMetaName.Primary Or FindDMetaName.Primary = IndDMetaName.Secondary Then
                        Count += 1
                    ElseIf FindDMetaName.Secondary = IndDMetaName.Primary Or FindDMetaName.Secondary = IndDMetaName.Secondary Then
                        Count += 1
                    End If
            End Select
        Next

        ' Return the count
        Return Count

    End Function

    ''' <summary>Searches for a given string in InpString, with fuzzy parameters and returns a RE for the
    ''' Matches found</summary>
    ''' <param name="InpString">The string to search</param>
    ''' <param name="FindString">The string to search for</param>
    ''' <param name="Tolerance">The fuzzy match Tolerance</param>
    ''' <param name="ExactMatches">True, is exact Matches should be listed too?</param>
    ''' <param name="FuzzyType">The type of Fuzzy Match (1 = Levenshtein, 2 = Double Metaphone)</param>
    Public Function GetFuzzyRE(ByVal InpString As String, ByVal FindString As String, ByVal Tolerance As Integer, _
                            ByVal ExactMatches As Boolean, ByVal FuzzyType As Integer) As String
        ' ReArr remembers the words already added, so each distinct word appears once in the
        ' pattern.
        Dim FuzzyRE As String = "", ReArr As New ArrayList, LevDist As Integer, FindDMetaName As DoubleMetaphoneMod.DMValue, IndDMetaName As DoubleMetaphoneMod.DMValue
        Dim Words As String() = InpString.Split(WordSplitter)

        FindString = FindString.ToLower
        FindDMetaName = Nothing
        If FuzzyType = 2 Then FindDMetaName = DoubleMetaphoneMod.DoubleMetaphone(FindString)

        For Each Word In Words
            Word = Word.ToLower
            If Word = FindString Then
                If ExactMatches Then
                    LevDist = 0
                Else
                    ' 99 marks a non-match here and below; it would still pass the test if
                    ' Tolerance were 99 or more.
                    LevDist = 99
                End If
            Else
                Select Case FuzzyType
                    Case 1
                        LevDist = Levenshtein_distance(Word, FindString)
                    Case 2
                        IndDMetaName = DoubleMetaphoneMod.DoubleMetaphone(Word)
                        If FindDMetaName.Primary = IndDMetaName.Primary Or FindDMetaName.Primary = IndDMetaName.Secondary Then
                            ' A sound match is scored as distance 0, so it is listed for any
                            ' Tolerance of 0 or more.
                            LevDist = 0
                        ElseIf FindDMetaName.Secondary = IndDMetaName.Primary Or FindDMetaName.Secondary = IndDMetaName.Secondary Then
                            LevDist = 0
                        Else
                            LevDist = 99
                        End If
                    Case Else
                        LevDist = 99
                End Select
            End If
            If LevDist <= Tolerance And Word.Length > 0 Then
                If Not ReArr.Contains(Word) Then
                    ' The "|" goes only between entries; when no word qualifies the result is an
                    ' empty string.
                    If FuzzyRE <> "" Then FuzzyRE += "|"
                    ' Words made only of word characters get \b anchors so "cat" does not match
                    ' inside "concat"; a word holding other characters goes unanchored, since \b
                    ' beside a non-word character at either end would demand a word character next
                    ' to it.
                    If Not Regex.IsMatch(Word, "\W") Then
                        FuzzyRE += "\b" & Regex.Escape(Word) & "\b"
                    Else
                        FuzzyRE += Regex.Escape(Word)
                    End If
                    ReArr.Add(Word)
                End If
            End If
        Next

        ' Return the RE
        Return FuzzyRE

    End Function

    ''' <summary>Calculates the Levenshtein Distance, or Edit Distance between two strings.</summary>
    ''' <param name="s">The first string</param>
    ''' <param name="t">The second string</param>
    Public Function Levenshtein_distance(ByVal s As String, ByVal t As String) As Integer
        ' Optimal string alignment distance: inserts, deletes, substitutions and swaps of two
        ' adjacent characters each cost 1, so "ab" to "ba" is 1, not 2.
        Dim cost As Integer
        ' Cell (i, j) holds the distance between the first i characters of s and the first j of t;
        ' the answer ends up in (m, n).
        Dim m As Integer = s.Length 'length of s
        Dim n As Integer = t.Length 'length of t

        'initialize the 2D array
        Dim distance(m, n) As Integer

        ' check that both strings have stuff in them
        If (m = 0) Then Return n
        ' An empty side costs one insertion per character of the other, e.g. "" to "cat" is 3.
        If (n = 0) Then Return m
        ' Initialize the first column and row
        For i = 0 To m
            ' Turning the first i characters into nothing takes i deletions; the first row below
            ' is the same for insertions.
            distance(i, 0) = i
        Next
        For j = 0 To n
            distance(0, j) = j
        Next

        ' working from the start, compare every letter one at a time,
        ' in an N-size neighbourhood (N = 1 here)
        ' if it is the same, then do nothing, if different, calculate the min,
        ' to the neighbouring pixels. So final result will be the minimal
        ' number of steps away from the start
        For i = 1 To m
            ' get character i from s1
            Dim SI As String = s.Substring(i - 1, 1)
            For j = 1 To n
                ' cost is the difference between the two. If they are different,
                ' the cost is 1. If they are the same, the cost is 0
                ' if they are the same, the next bit does nothing
                ' get character j from s2
                Dim TJ As String = t.Substring(j - 1, 1)
                ' The callers in this module pass lowercased words, so case never adds to the cost
                ' for them.
                If (SI = TJ) Then
                    cost = 0
                Else
                    cost = 1
                End If
                ' the min() is over a 3x3 grid
                distance(i, j) = Math.Min((distance(i - 1, j) + 1), _
                                    Math.Min((distance(i, j - 1) + 1), _
                                        (distance(i - 1, j - 1) + cost)))  ' shift by one is the calc that is done
                ' the next bit is where it differs from the one found for Transposition Distance
                ' also check for transposition
                If ((i > 1) And (j > 1)) Then
                    ' The current pair and the previous pair are swapped copies, as in "ab" and
                    ' "ba"; taking the swap from (i-2, j-2) costs cost, which is 1 whenever the
                    ' two characters differ.
                    If ((s.Substring(i - 1, 1) = t.Substring(j - 2, 1)) And (s.Substring(i - 2, 1) = t.Substring(j - 1, 1))) Then
                        distance(i, j) = Math.Min(distance(i, j), _
                                    (distance(i - 2, j - 2) + cost))
                    End If
                End If
            Next
        Next

        ' return the final distance
        Return distance(m, n)

    End Function

End Module
