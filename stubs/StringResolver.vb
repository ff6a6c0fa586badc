''' <summary>
''' Stand-in for the program's hidden-string table, which is not part of this source. It does not
''' decode anything: each id comes back as its own number in text, the same text for the same id.
''' </summary>
Friend Module StringResolver

    Friend Function ResolveString(ByVal id As Integer) As String
        Return id.ToString()
    End Function

End Module
