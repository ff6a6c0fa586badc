''' <summary>
''' Finds words in a text that resemble a search word, judged either by edit distance or by phonetic
''' code. Both search functions split the text on the shared delimiters and lowercase each word and
''' the search word. Mode 1 compares the edit distance with a threshold. Mode 2 matches when either
''' phonetic code of one word equals either code of the other. CountMatches returns the number of
''' hits, while BuildSearchExpression joins the distinct hits into a pattern separated by pipes.
''' </summary>
Module TextSearch

	Private delimiters() As Char = {" "c, ControlChars.Cr, ControlChars.Lf, ControlChars.Tab, ",", ".", "!", "?", ";", ")", "(", "'", """", "<", ">", "&", "[", "]", "{", "}"}

	Public Function CountMatches(ByVal searchText As String, ByVal searchWord As String, ByVal DistanceThreshold As Integer, ByVal exactMatches As Boolean, ByVal Mode As Integer) As Integer

		Dim FuzzyMatches As Integer = 0
		' Adjacent delimiters produce empty strings, and in mode 1 the Length > 0 check keeps them
		' from being counted.
		Dim textWords() As String = searchText.Split(delimiters)
		Dim Word As String
		Dim SearchPhoneticCode As PhoneticEncoder.PhoneticCode = Nothing

		searchWord = searchWord.ToLower

		If Mode = 2 Then SearchPhoneticCode = PhoneticEncoder.Encode(searchWord)

		For Each Word In textWords

			Word = Word.ToLower

			If (Word = searchWord) Then
				' A word identical to the search word counts only when exactMatches is set; it is
				' never tested fuzzily.
				If (exactMatches) Then FuzzyMatches += 1
			Else

				Select Case Mode

					Case 1
						If EditDistance(Word, searchWord) <= DistanceThreshold And Word.Length > 0 Then FuzzyMatches += 1

					Case 2

						Dim PC As PhoneticEncoder.PhoneticCode = PhoneticEncoder.Encode(Word)

						If SearchPhoneticCode.First = PC.First Or SearchPhoneticCode.First = PC.Second Then
							FuzzyMatches += 1
						ElseIf SearchPhoneticCode.Second = PC.First Or SearchPhoneticCode.Second = PC.Second Then
							FuzzyMatches += 1
						End If


				End Select

			End If
		Next

		Return FuzzyMatches

	End Function

	Public Function BuildSearchExpression(ByVal searchText As String, ByVal searchWord As String, ByVal DistanceThreshold As Integer, ByVal exactMatches As Boolean, ByVal Mode As Integer) As String

		Dim FuzzyMatches As New System.Collections.ArrayList
		Dim Matches As String = [String].Empty
		Dim minDistance As Integer
		Dim textWords() As String = searchText.Split(delimiters)
		Dim Word As String
		Dim SearchPhoneticCode As PhoneticEncoder.PhoneticCode

		searchWord = searchWord.ToLower

		If Mode = 2 Then SearchPhoneticCode = PhoneticEncoder.Encode(searchWord)

		For Each Word In textWords

			Word = Word.ToLower

			If (Word = searchWord) Then
				' The value 99 puts an exact word above the threshold unless DistanceThreshold is
				' 99 or more, so the word is dropped when exactMatches is off.
				If (exactMatches) Then minDistance = 0 Else minDistance = 99
			Else

				Select Case Mode

					Case 1
						minDistance = EditDistance(Word, searchWord)

					Case 2
						Dim PC As PhoneticEncoder.PhoneticCode = PhoneticEncoder.Encode(Word)

						If SearchPhoneticCode.First = PC.First Or SearchPhoneticCode.First = PC.Second Then
							minDistance = 0
						ElseIf SearchPhoneticCode.Second = PC.First Or SearchPhoneticCode.Second = PC.Second Then
							minDistance = 0
						Else
							minDistance = 99
						End If

				End Select

			End If

			' Each distinct word is added once, in the order it is first seen. For example, with
			' threshold 1 and search word cat, the text "cat cot cat" gives "cat"|"cot".
			If minDistance <= DistanceThreshold And Word.Length > 0 Then
				If Not FuzzyMatches.Contains(Word) Then

					If Matches <> [String].Empty Then Matches += "|"

					' Split has already removed spaces, tabs, CR and LF, so only other whitespace
					' can remain. Words that contain it are escaped but not quoted.
					If Not System.Text.RegularExpressions.Regex.IsMatch(Word, "[\s]") Then
						Matches += """" & System.Text.RegularExpressions.Regex.Escape(Word) & """"
					Else
						Matches += System.Text.RegularExpressions.Regex.Escape(Word)
					End If

					FuzzyMatches.Add(Word)
				End If
			End If
		Next

		Return Matches

	End Function


	''' <summary>
	''' Returns the optimal string alignment distance. Insertions, deletions, substitutions and
	''' swaps of adjacent characters each cost 1. For example, "ab" to "ba" gives 1, where plain
	''' Levenshtein would give 2.
	''' </summary>
	Public Function EditDistance(ByVal s As String, ByVal t As String) As Integer

		Dim i As Integer
		Dim j As Integer

		Dim d(,) As Integer
		Dim n As Integer = s.Length
		Dim m As Integer = t.Length
		Dim cost As Integer

		Dim si As String
		Dim tj As String

		' Step 1
		If (n = 0) Then Return m
		If (m = 0) Then Return n

		' Step 2
		ReDim d(n, m)

		' Step 3
		For i = 0 To n : d(i, 0) = i : Next i
		' Row 0 and column 0 hold the cost of turning a prefix into an empty string, which is the
		' prefix length.
		For j = 0 To m : d(0, j) = j : Next j

		' Step 4
		For i = 1 To n

			si = s.Substring((i - 1), 1)

			' Step 5
			For j = 1 To m

				tj = t.Substring((j - 1), 1)

				' Step 6
				If (si = tj) Then
					cost = 0
				Else
					cost = 1
				End If

				' Step 7
				d(i, j) = System.Math.Min(System.Math.Min(d(i - 1, j) + 1, d(i, j - 1) + 1), d(i - 1, j - 1) + cost)

				' A swapped adjacent pair is reached from the cell two rows and two columns back,
				' at the cost of one edit.
				If (((i > 1) And (j > 1))) Then
					If ((s.Substring((i - 1), 1) = t.Substring((j - 2), 1)) And (s.Substring((i - 2), 1) = t.Substring((j - 1), 1))) Then
						d(i, j) = System.Math.Min(d(i, j), d(i - 2, j - 2) + cost)
					End If

				End If

			Next j

		Next i

		' Step 8
		Return d(n, m)

	End Function


End Module
