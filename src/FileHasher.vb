''' <summary>
''' Hashes a file's bytes with MD5 through a read-only stream and builds text by formatting each
''' digest byte with a resolved format string; any exception yields a resolved fallback string
''' instead.
''' </summary>
Module FileHasher
    Public Function ComputeFileHash(ByVal filePath As String) As String
        Dim result As String
        Try
            Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider()
            Dim builder As System.Text.StringBuilder
            Using stream = New System.IO.FileStream(filePath, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read, 8192)
                md5.ComputeHash(stream)
            End Using
            ' Hash holds the digest from the preceding ComputeHash call, so it must be read after
            ' hashing.
            Dim hashBytes As Byte() = md5.Hash
            builder = New System.Text.StringBuilder()
            For Each b As Byte In hashBytes
                builder.Append(String.Format(StringResolver.ResolveString(918896122), b))
            Next
            result = builder.ToString()
        Catch
            ' Any exception, such as a missing or locked file, lands here, so callers always
            ' receive a string rather than an error.
            result = StringResolver.ResolveString(918914355)
        End Try
        Return result
    End Function
End Module
