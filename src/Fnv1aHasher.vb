''' <summary>
''' Generates hashcodes for strings.
''' </summary>
''' <remarks>
''' The 32-bit Fowler/Noll/Vo FNV-1a hashing algorithm.
''' </remarks>
Friend NotInheritable Class Fnv1aHasher
	''' <summary>
	''' Computes the hashcode of a string.
	''' </summary>
	Friend Shared Function ComputeHash(ByVal text As String) As UInteger

		Const magicPrime As UInteger = 16777619
		Dim hash As UInteger = 2166136261UI

		' Nothing hashes to the starting value, the same as the empty string.
		If (text IsNot Nothing) Then
			Dim i As Integer = 0

			Do While i < text.Length
				' Multiplying in 64 bits and masking to the low 32 bits keeps the UInteger result
				' from overflowing.
				hash = CUInt(((CUInt(AscW(text.Chars(i))) Xor hash) * CULng(magicPrime)) And &HFFFFFFFFUL)
				i += 1
			Loop
		End If

		Return hash
	End Function
End Class
