' Reads and writes whole text files and picks the encoding on read. ReadTextFile3 calls
' GetFileEncoding first, which opens the file on its own and looks for a byte order mark in the
' first bytes. Without a mark, it scans the full contents for UTF-8 multibyte sequences and
' otherwise falls back to the ANSI code page; the file is then reopened and decoded with that
' result. SetEncoding maps the numeric MainMod.DefaultEncoding setting to an encoding for writing.
' The binary pair shares VB file number 1.
Imports System.Text

Module ReadWriteFiles
    
    ''' <summary>
    ''' Matches one well-formed UTF-8 multibyte sequence: a C2–DF lead with one continuation byte,
    ''' three-byte forms with E0 and ED narrowed to exclude overlong and surrogate encodings, and
    ''' four-byte forms bounded by F0 and F4. Plain ASCII text never matches.
    ''' </summary>
    Private Const DetectUTF8_RegEx As String = "([\xC2-\xDF][\x80-\xBF]|\xE0[\xA0-\xBF][\x80-\xBF]|[\xE1" & _
                                               "-\xEC\xEE\xEF][\x80-\xBF]{2}|\xED[\x80-\x9F][\x80-\xBF]" & _
                                               "|\xF0[\x90-\xBF][\x80-\xBF]{2}|[\xF1-\xF3][\x80-\xBF]{3}" & _
                                               "|\xF4[\x80-\x8F][\x80-\xBF]{2})"
    ''' <summary>
    ''' False leaves the preamble empty, so a writer using this encoding puts no byte order mark at
    ''' the file start.
    ''' </summary>
    Public UTF8WithoutBom As New System.Text.UTF8Encoding(False)

    ''' <summary>
    ''' Any exception, including one from GetFileEncoding, gives an empty string with ReadError set,
    ''' so callers must check ReadError to tell a failed read from an empty file.
    ''' </summary>
    Public Function ReadTextFile3(ByVal path As String, Optional ByRef Encoding As System.Text.Encoding = Nothing, _
Optional ByRef EncName As String = "", Optional ByRef ReadError As Boolean = False, Optional ByRef BOM As System.Text.Encoding = Nothing) As String
        Try
            Dim filetext As String = ""
            Encoding = GetFileEncoding(path, EncName)
            ' The StreamReader still honours and skips a byte order mark it finds, so the returned
            ' text does not begin with the mark.
            Using reader As New IO.StreamReader(New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite), Encoding)
                filetext = reader.ReadToEnd
                reader.Close()
            End Using
            Return filetext
        Catch ex As Exception
            ReadError = True
            Return String.Empty
        End Try
    End Function

    Public Function GetFileEncoding(ByVal srcFile As String, ByRef EncName As String) As System.Text.Encoding
        EncName = ""
        ' *** Detect byte order mark if any - otherwise assume default
        Dim buffer(5) As Byte
        Dim enc As System.Text.Encoding
        Dim file As New System.IO.FileStream(srcFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
        Try
            file.Read(buffer, 0, 5)
            file.Close()
        Finally
            If Not file Is Nothing Then file.Dispose()
        End Try
        If buffer(0) = &HEF And buffer(1) = &HBB And buffer(2) = &HBF Then
            enc = System.Text.Encoding.UTF8
            EncName = "UTF8"
        ElseIf buffer(0) = &HFF And buffer(1) = &HFE Then
            enc = System.Text.Encoding.Unicode
            EncName = enc.EncodingName
        ElseIf buffer(0) = &HFE And buffer(1) = &HFF Then
            enc = System.Text.Encoding.BigEndianUnicode
            EncName = enc.EncodingName
        ElseIf buffer(0) = 0 And buffer(1) = 0 And buffer(2) = &HFE And buffer(3) = &HFF Then
            enc = New System.Text.UTF32Encoding(True, True)
            EncName = enc.EncodingName
        ElseIf buffer(0) = &H2B And buffer(1) = &H2F And buffer(2) = &H76 Then
            enc = System.Text.Encoding.UTF7
            EncName = enc.EncodingName
        Else
            Dim file1 As New System.IO.FileStream(srcFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
            Try
                ' An empty file gives an upper bound of -1, so the array is empty, the regex finds
                ' no match and ANSI is chosen.
                Dim Buffer1(CInt(file1.Length - 1)) As Byte
                file1.Read(Buffer1, 0, CInt(file1.Length))
                file1.Close()
                ' A single valid multibyte sequence anywhere is enough to choose UTF-8 without
                ' BOM. Latin-1 gives one character per byte, which the pattern's byte ranges need.
                If (System.Text.RegularExpressions.Regex.IsMatch(System.Text.Encoding.GetEncoding(28591).GetString(Buffer1), DetectUTF8_RegEx, System.Text.RegularExpressions.RegexOptions.Multiline)) Then
                    enc = ReadWriteFiles.UTF8WithoutBom
                    EncName = "UTF8(No BOM)"
                Else
                    ' The culture's ANSI code page, as on Windows; under Mono Encoding.Default is
                    ' UTF-8 with a byte order mark, which would add one to each rewritten file.
                    enc = System.Text.Encoding.GetEncoding(Globalization.CultureInfo.CurrentCulture.TextInfo.ANSICodePage)
                    EncName = "ANSI"
                End If
            Finally
                If Not file1 Is Nothing Then file1.Dispose()
            End Try
        End If
        Return enc
    End Function

    Public Function SetEncoding() As System.Text.Encoding
        ' Values 1 to 7 pick a fixed encoding, 2 with a byte order mark and 3 without; anything
        ' else, including 0, gives Encoding.Default.
        Select Case MainMod.DefaultEncoding
            Case 1 : Return System.Text.Encoding.ASCII
            Case 2 : Return System.Text.Encoding.UTF8
            Case 3 : Return UTF8WithoutBom
            Case 4 : Return System.Text.Encoding.Unicode
            Case 5 : Return System.Text.Encoding.BigEndianUnicode
            Case 6 : Return System.Text.Encoding.UTF32
            Case 7 : Return System.Text.Encoding.UTF7
            Case Else : Return System.Text.Encoding.Default
        End Select
    End Function
    ' Saves the File.
    Public Function WriteTextFile(ByVal FileName As String, ByRef FileText As String, ByVal enc As System.Text.Encoding) As Boolean
        Try
            ' False truncates an existing file rather than appending.
            Using oStreamWriter As New System.IO.StreamWriter(FileName, False, enc)
                oStreamWriter.Write(FileText)
                oStreamWriter.Close()
            End Using
            Return True
        Catch ex As System.Exception
            Return False
        End Try
    End Function
    ' Read File to string.
    Public Function ReadFileBinary(ByRef fn As String) As String
        Dim buf As String
        Try
            FileOpen(1, fn, OpenMode.Binary)
            ' FileGet fills a string only up to its current length, so the buffer is first padded
            ' to the file's length.
            buf = Space(CInt(LOF(1)))
            FileGet(1, buf)
            FileClose(1)
            If buf Is Nothing Then buf = ""
            Return buf
        Catch ex As Exception
            FileClose(1)
            Return String.Empty
        End Try
    End Function
    ' Write File to disk.
    Public Function WriteFileBinary(ByRef fn As String, ByVal Filetxt As String) As Boolean
        Try
            FileOpen(1, fn, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.LockReadWrite)
            FilePut(1, Filetxt)
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function
End Module
