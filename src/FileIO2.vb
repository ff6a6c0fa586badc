' Reads and writes whole text files in an encoding taken from the file's first bytes or from a
' setting, guesses a file's line ending, and moves raw file contents through the Visual Basic
' file-number API. ReadTextFile calls DetectEncoding first. DetectEncoding checks for a byte order
' mark and otherwise scans every byte with isUTF8, and ReadTextFile then reopens the file with the
' encoding found. Errors never reach the caller: readers report them through a ByRef flag or fall
' back to a default, and writers return False. Both binary routines use the fixed file number 1,
' so only one of them may have it open at a time.
Imports System.Text
Imports System.Security
Imports System.IO

Friend Module FileIO2

    ''' <summary>
    ''' False means this encoding emits no byte order mark. DetectEncoding and GetConfiguredEncoding
    ''' both hand out this one shared instance.
    ''' </summary>
    Public Utf8NoBom As New System.Text.UTF8Encoding(False)

    ''' <summary>
    ''' The file is opened twice, once in DetectEncoding and once here, and both opens use
    ''' FileShare.ReadWrite. blnErr is only ever set to True, so the caller must pass False to tell
    ''' a failure apart from an empty file.
    ''' </summary>
    Public Function ReadTextFile(ByVal FILE_NAME As String, ByRef TxtEncoding As Encoding, ByRef EncodingSource As String, ByRef blnErr As Boolean, ByRef responseEncoding As System.Text.Encoding) As String
        Try
            Dim strResponse As String = String.Empty

            TxtEncoding = DetectEncoding(FILE_NAME, EncodingSource)

            ' This StreamReader constructor also looks for a byte order mark, so text read from a
            ' file that has one comes back without the mark.
            Using oReader As New StreamReader(New IO.FileStream(FILE_NAME, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), TxtEncoding)
                strResponse = oReader.ReadToEnd
            End Using

            Return strResponse

        Catch ex As Exception
            blnErr = True
            Return String.Empty
        End Try

    End Function

    ''' <summary>
    ''' Reads until the first CR or LF and returns one of three resolved strings: for CR then LF,
    ''' for CR then anything else, or for a lone LF. A file with no line break, and a file that
    ''' cannot be opened, get the same string as CR then LF, because that is the starting value and
    ''' exceptions are swallowed.
    ''' </summary>
    Public Function DetectLineEnding(ByVal FILE_NAME As String, ByVal txtEncoding As System.Text.Encoding) As String

        Dim responseText As String = StringResolver.ResolveString(918927034)

        Try
            Using oReader As New StreamReader(New IO.FileStream(FILE_NAME, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), txtEncoding)
                Do While oReader.Peek > -1
                    Dim thisChar As Integer = oReader.Read()
                    If thisChar = 13 Then
                        ' At end of file Read returns -1, so a CR as the final character takes the
                        ' lone-CR branch.
                        thisChar = oReader.Read()
                        If thisChar = 10 Then
                            responseText = StringResolver.ResolveString(918927034)
                            Exit Do
                        Else
                            responseText = StringResolver.ResolveString(918916547)
                            Exit Do
                        End If
                    ElseIf thisChar = 10 Then
                        responseText = StringResolver.ResolveString(918916561)
                        Exit Do
                    End If
                Loop
            End Using
        Catch
        End Try

        Return responseText

    End Function

    ''' <summary>
    ''' On an exception while opening or reading, the result is Encoding.Default and EncodingSource
    ''' stays empty. UTF-16 marks need only two bytes and are tested before the four-byte UTF-32
    ''' big-endian mark.
    ''' </summary>
    Public Function DetectEncoding(ByVal FILE_NAME As String, ByRef EncodingSource As String) As System.Text.Encoding
        ' This function reads the file into an array of bytes, and then tries to figure out
        ' what the byte order is. Then it sets the encoding appropriately.

        Dim data As Byte()

        Try
            EncodingSource = String.Empty
            data = New Byte(5) {}

            Using oStreamO As New IO.FileStream(FILE_NAME, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                ' A file shorter than five bytes leaves the unread slots at zero. A two-byte file
                ' FF FE still matches the little-endian UTF-16 test, and an empty file falls
                ' through to the full scan.
                oStreamO.Read(data, 0, 5)
            End Using

            If data(0) = &HEF And data(1) = &HBB And data(2) = &HBF Then
                DetectEncoding = System.Text.Encoding.UTF8
                EncodingSource = StringResolver.ResolveString(918938482)
            ElseIf data(0) = &HFF And data(1) = &HFE Then
                DetectEncoding = System.Text.Encoding.Unicode
                EncodingSource = DetectEncoding.EncodingName
            ElseIf data(0) = &HFE And data(1) = &HFF Then
                DetectEncoding = System.Text.Encoding.BigEndianUnicode
                EncodingSource = DetectEncoding.EncodingName
            ElseIf data(0) = 0 And data(1) = 0 And data(2) = &HFE And data(3) = &HFF Then
                DetectEncoding = New System.Text.UTF32Encoding(True, True)
                EncodingSource = DetectEncoding.EncodingName
            ElseIf data(0) = &H2B And data(1) = &H2F And data(2) = &H76 Then
                DetectEncoding = System.Text.Encoding.UTF7
                EncodingSource = DetectEncoding.EncodingName
            Else
                Using oStreamO As New IO.FileStream(FILE_NAME, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    ' An empty file gives a zero-length array, which isUTF8 rejects, so an empty
                    ' file gets Encoding.Default.
                    Dim baBuffer(oStreamO.Length - 1) As Byte
                    oStreamO.Read(baBuffer, 0, oStreamO.Length)

                    If isUTF8(baBuffer) Then
                        DetectEncoding = Utf8NoBom
                        EncodingSource = StringResolver.ResolveString(918940807)
                    Else
                        DetectEncoding = System.Text.Encoding.Default
                        EncodingSource = StringResolver.ResolveString(918938822)
                    End If
                End Using
            End If
        Catch
            DetectEncoding = System.Text.Encoding.Default
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the data holds at least one multibyte sequence and every sequence is
    ''' complete. bytesSoFar counts the continuation bytes still owed. For C3 A9: C3 lies between C0
    ''' and DF, so one byte is owed and encoding becomes True. A9 lies in 80..BF and pays that byte,
    ''' leaving 0, so the result is True. Pure ASCII leaves encoding False and returns False.
    ''' </summary>
    Private Function isUTF8(ByVal bytes() As Byte) As Boolean
        Try
            Dim encoding As Boolean = False
            Dim encodingErr As Boolean = False
            Dim bytesSoFar As UInteger = 0

            For Each thisByte As Byte In bytes

                If bytesSoFar = 0 Then
                    ' C0-DF owe one continuation byte, E0-EF two, F0-F7 three, F8-FB four, FC-FD
                    ' five, and FE or FF six.
                    If thisByte >= &HC0 Then
                        encoding = True
                        If thisByte < &HE0 Then
                            bytesSoFar = 1
                        ElseIf thisByte < &HF0 Then
                            bytesSoFar = 2
                        ElseIf thisByte < &HF8 Then
                            bytesSoFar = 3
                        ElseIf thisByte < &HFC Then
                            bytesSoFar = 4
                        ElseIf thisByte < &HFE Then
                            bytesSoFar = 5
                        Else
                            bytesSoFar = 6
                        End If
                    ElseIf thisByte >= &H80 Then
                        encodingErr = True
                        Exit For
                    End If
                ElseIf thisByte >= &H80 AndAlso thisByte < &HC0 Then
                    bytesSoFar -= 1
                Else
                    encodingErr = True
                    Exit For
                End If
            Next

            ' A sequence cut off at the end of the data leaves bytesSoFar above zero, so it fails.
            Return (encoding AndAlso Not encodingErr AndAlso bytesSoFar = 0)
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 2 gives Encoding.UTF8, which carries a byte order mark, while 3 gives the shared BOM-less
    ''' instance. 0 and any value outside 1 to 7 give Encoding.Default.
    ''' </summary>
    Public Function GetConfiguredEncoding() As System.Text.Encoding
        Select Case AppState.DefaultEncoding
            Case 1
                Return System.Text.Encoding.ASCII
            Case 2
                Return System.Text.Encoding.UTF8
            Case 3
                Return Utf8NoBom
            Case 4
                Return System.Text.Encoding.Unicode
            Case 5
                Return System.Text.Encoding.BigEndianUnicode
            Case 6
                Return System.Text.Encoding.UTF32
            Case 7
                Return System.Text.Encoding.UTF7
            Case Else
                Return System.Text.Encoding.Default
        End Select
    End Function

#Region " Write file text "

    Public Function WriteTextFile(ByVal FILE_NAME As String, ByRef OriginalText As String, ByVal txtEncoding As System.Text.Encoding) As Boolean

        Try
            Using oWriter As New StreamWriter(FILE_NAME, False, txtEncoding)
                oWriter.Write(OriginalText)
            End Using

            Return True

        Catch
            Return False
        End Try

    End Function

#End Region ' Write file text

#Region " Binary files subs "

    ''' <summary>
    ''' Fills a string of spaces as long as the file is in bytes, so the single FileGet reads the
    ''' whole file. As in ReadTextFile, blnErr is only ever set to True.
    ''' </summary>
    Public Function ReadBinaryFile(ByRef sFileName As String, ByRef blnErr As Boolean) As String
        Try
            FileOpen(1, sFileName, OpenMode.Binary)

            Dim sFileBuffer As String = Space(LOF(1))

            FileGet(1, sFileBuffer)  ' Read all text into variable

            FileClose(1)             ' Close file

            If sFileBuffer Is Nothing Then sFileBuffer = String.Empty

            Return sFileBuffer

        Catch ex As Exception
            FileClose(1)
            blnErr = True
            Return String.Empty
        End Try
    End Function

    Public Function WriteBinaryFile(ByRef sFileName As String, ByVal sFileBuffer As String) As Boolean
        Try
            ' LockReadWrite keeps other processes out of the file while it is being written.
            ' Binary mode does not shorten an existing file, so its old contents are cleared first.
            Using oTrunc As New IO.FileStream(sFileName, FileMode.OpenOrCreate, FileAccess.Write, FileShare.None)
                ' The truncating stream must close before FileOpen, because its FileShare.None
                ' would make the second open fail.
                oTrunc.SetLength(0)
            End Using
            FileOpen(1, sFileName, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.LockReadWrite)
            FilePut(1, sFileBuffer)  ' Write out all text
            FileClose(1)

            Return True

        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

#End Region ' Binary files subs


End Module
