''' <summary>
''' Keep track of the exclusion list.
''' </summary>
Friend NotInheritable Class WildcardMatcher

	Private _corpus() As String
	Private _corpusCount As Integer

	Public Sub New(ByVal exclusions As String)
		ParseCorpus(exclusions)
	End Sub

	Private Sub ParseCorpus(ByVal Corpus As String)

		Try
			' Each entry is trimmed and uppercased, so Matches compares without regard to case.
			' Each entry works as a VB Like pattern.
			Me._corpus = Split(Corpus, "|")
			Me._corpusCount = Me._corpus.Length

			Dim i As Integer

			For i = 0 To _corpusCount - 1
				Me._corpus(i) = Trim(Me._corpus(i)).ToUpperInvariant
			Next
		Catch

		End Try

	End Sub

	Public Function Matches(ByVal word As String) As Boolean
		Dim i As Integer
		Dim wordMatched As Boolean

		Try

			' An empty corpus counts as matching every word.
			If _corpusCount = 0 Then Return True

			word = word.ToUpperInvariant()
			wordMatched = False

			For i = 0 To Me._corpusCount - 1

				If (word Like Me._corpus(i)) Then
					wordMatched = True
					Exit For
				End If

			Next

			Return wordMatched

		Catch
			' Any exception, such as from a Nothing word or a malformed Like pattern, yields
			' False.
			Return False
		End Try

	End Function

End Class
