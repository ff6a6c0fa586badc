' Builds a flat list of matching files under one or more start folders, using the Win32 find
' functions and Like masks, which Option Compare Text makes case-insensitive. LogPath fills the
' public arrays: aFolders holds every folder visited, aFilenames holds each matched file name, and
' aPointers, parallel to aFilenames, holds the aFolders index of that file's folder. aFolders also
' serves as a breadth-first work queue: subfolders are appended while pFolder walks forward until
' it passes the last entry. StripNulls trims the fixed-size name buffer that the find calls fill.
' The scan stops early once the shared StopOperation flag is true.
Option Compare Text

Module PathLogger
    Private Const INVALID_HANDLE_VALUE = -1

    ''' <summary>
    ''' Each entry ends with a backslash; the start folders come first, then subfolders in the order
    ''' they are found.
    ''' </summary>
    Public aFolders() As String 'List of folders
    ''' <summary>
    ''' aPointers(k) is the aFolders index of the folder holding aFilenames(k), e.g. a match x.txt
    ''' in aFolders(0) gives aFilenames(0)="x.txt" and aPointers(0)=0.
    ''' </summary>
    Public aPointers() As Integer 'Pointer between file and folder list
    Public aFilenames() As String 'File names list

    ''' <summary>
    ''' Sequential layout with inline name buffers of 260 and 14 characters, so the managed copy
    ''' lines up with the native find-data record.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, _
                                                 CharSet:=System.Runtime.InteropServices.CharSet.Auto)> _
    Public Structure WIN32_FIND_DATA
        Dim dwFileAttributes As UInt32
        Dim ftCreationTime As System.Runtime.InteropServices.ComTypes.FILETIME
        Dim ftLastAccessTime As System.Runtime.InteropServices.ComTypes.FILETIME
        Dim ftLastWriteTime As System.Runtime.InteropServices.ComTypes.FILETIME
        Dim nFileSizeHigh As UInt32
        Dim nFileSizeLow As UInt32
        Dim dwReserved0 As UInt32
        Dim dwReserved1 As UInt32
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr,  _
                                                  SizeConst:=260)> _
        Public cFileName As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr,  _
                                                  SizeConst:=14)> _
        Public cAlternateFileName As String
    End Structure

    Public Sub LogPath(ByVal ScanFolders As String, _
                       ByRef LogSubDirs As Boolean, _
                       ByRef FileMask As String, _
                       ByRef FileMaskExclude As String)
        'Build file list in arrays
        Try
            Dim vFileMasks() As String = Split(FileMask, ";")
            Dim hFileMasks As Integer = UBound(vFileMasks)
            Dim exFileMasks() As String = Split(FileMaskExclude, ";")
            Dim hExFileMasks As Integer = UBound(exFileMasks)
            Dim i As Integer

            ' Trimming lets a list typed as "*.txt; *.log" yield the masks "*.txt" and "*.log".
            For i = 0 To hFileMasks
                vFileMasks(i) = Trim(vFileMasks(i))
            Next
            For i = 0 To hExFileMasks
                exFileMasks(i) = Trim(exFileMasks(i))
            Next

            Dim hFolders As Integer = -1
            Dim pFolder As Integer = 0
            Dim hFiles As Integer = 0
            Dim folderlist As String()


            'Log subfolders
            folderlist = Split(ScanFolders, "|")
            For Each item As String In folderlist
                Dim tempfolder As String = item
                tempfolder = tempfolder.Trim
                If tempfolder.Length > 0 Then
                    ' The trailing backslash is required because later steps append "*.*" and
                    ' subfolder names directly.
                    If Right(tempfolder, 1) <> "\" Then tempfolder &= "\"
                    If System.IO.Directory.Exists(tempfolder) Then
                        hFolders += 1
                        ReDim Preserve aFolders(hFolders)
                        aFolders(hFolders) = tempfolder
                    Else
                        MsgBox("Missing or invalid start location:" & vbCrLf & tempfolder, MsgBoxStyle.Information)
                    End If
                End If
            Next

            ' With no valid start folder, no files are listed: aFilenames and aPointers are emptied.
            If hFolders = -1 Then
                aFilenames = Nothing
                aPointers = Nothing
                Exit Sub
            End If

            ' Both arrays start with one slot; if nothing matches, they keep that single empty
            ' element while hFiles stays 0.
            ReDim aFilenames(0)
            ReDim aPointers(0)

            Dim EntriesSinceRefresh As Integer = 0
            Dim fData As New WIN32_FIND_DATA
            Do
                Dim pathstring As String
                ' The \\?\ prefix, or \\?\UNC\ for shares, allows long paths; e.g. \\srv\share\
                ' becomes \\?\UNC\srv\share\.
                If Left(aFolders(pFolder), 2) = "\\" Then
                    pathstring = "\\?\UNC\" & aFolders(pFolder).Substring(2)
                Else
                    pathstring = "\\?\" & aFolders(pFolder)
                End If

                Try
                    Dim hFile As UInt32 = CUInt(FindFirstFileW(pathstring & "*.*", fData))
                    If hFile <> ULong.MaxValue Then
                        Try
                            Do
                                Dim CurrFileName As String = StripNulls(fData.cFileName)
                                Dim Exclude As Boolean
                                ' Bit 16 is the directory attribute. Folders are filtered only by
                                ' the exclude masks, and . and .. are skipped so the scan does not
                                ' revisit folders.
                                If (fData.dwFileAttributes And 16UI) Then
                                    If (CurrFileName <> "." And CurrFileName <> ".." And LogSubDirs) Then
                                        Exclude = False
                                        For i = 0 To hExFileMasks
                                            If CurrFileName Like exFileMasks(i) Then Exclude = True
                                        Next
                                        If Not Exclude Then
                                            ' This grows the queue that the outer loop is still
                                            ' walking, so the subfolder is scanned later in the
                                            ' same call.
                                            hFolders += 1
                                            ReDim Preserve aFolders(hFolders)
                                            aFolders(hFolders) = aFolders(pFolder) & CurrFileName & "\"
                                        End If
                                    End If
                                Else
                                    ' A file is kept when it matches at least one include mask and
                                    ' none of the exclude masks.
                                    Dim Match As Boolean = False
                                    For i = 0 To hFileMasks
                                        If CurrFileName Like vFileMasks(i) Then
                                            Match = True
                                            Exit For
                                        End If
                                    Next
                                    If Match Then
                                        For i = 0 To hExFileMasks
                                            If CurrFileName Like exFileMasks(i) Then Match = False
                                        Next
                                    End If
                                    If Match Then
                                        ReDim Preserve aFilenames(hFiles)
                                        aFilenames(hFiles) = CurrFileName
                                        ReDim Preserve aPointers(hFiles)
                                        aPointers(hFiles) = pFolder
                                        hFiles += 1
                                    End If
                                End If
                                EntriesSinceRefresh += 1
                                ' Every 100 entries, refresh the status text and process pending
                                ' window messages so the window keeps responding during long
                                ' scans.
                                If EntriesSinceRefresh = 100 Then
                                    RepForm.ToolStripStatusLabel1.Text = "Building File List. Found " & hFiles & " Files..."
                                    Application.DoEvents()
                                    EntriesSinceRefresh = 0
                                End If
                            Loop While FindNextFileW(hFile, fData) And Not StopOperation
                        Catch ex As Exception
                        End Try
                        ' Placed after the inner Try so the search handle is closed even when the
                        ' loop body throws.
                        FindClose(hFile)
                    End If
                Catch ex As Exception
                    ' A failure in one folder is only written to debug output; the scan moves on
                    ' to the next queued folder.
                    Debug.Print(pathstring)
                End Try

                pFolder += 1
            Loop While pFolder <= hFolders
        Catch ex As Exception
            MsgBox("Error building file list: " & ex.Message, MsgBoxStyle.OkOnly)
            StopOperation = True
        End Try
    End Sub

    Private Function StripNulls(ByVal sString As String) As String
        ' InStr is 1-based: for "abc" followed by a null, addPtr is 4 and Left keeps 3 characters;
        ' a leading null returns Nothing, and no null returns the string unchanged.
        Dim addPtr As Integer = InStr(sString, vbNullChar)
        If addPtr > 1 Then
            Return Left(sString, addPtr - 1)
        ElseIf addPtr = 1 Then
            Return Nothing
        Else
            Return sString
        End If
    End Function
End Module
