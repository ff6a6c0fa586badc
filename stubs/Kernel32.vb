Imports System.IO

''' <summary>
''' Stand-in for the Windows kernel32 folder scan calls (FindFirstFileW, FindNextFileW, FindClose),
''' which this machine does not have. It lists the folder with System.IO and fills WIN32_FIND_DATA
''' as Windows does: "." and ".." first (but not in a root), attributes, times, sizes and names.
''' </summary>
Module Kernel32

    ''' <summary>Open searches by handle, each with the entries (name and item) still to hand out.</summary>
    Private Searches As New Dictionary(Of Long, IEnumerator(Of KeyValuePair(Of String, FileSystemInfo)))
    Private LastHandle As Long = 0

    ''' <summary>
    ''' Starts a search for lpFileName (a folder and a name pattern, "\\?\" and "\\?\UNC\" prefixes
    ''' allowed) and fills lpFindFileData with the first entry. Returns -1 (INVALID_HANDLE_VALUE) when
    ''' the folder is missing or nothing matches.
    ''' </summary>
    Public Function FindFirstFileW(ByVal lpFileName As String, ByRef lpFindFileData As WIN32_FIND_DATA) As IntPtr
        If lpFileName.StartsWith("\\?\UNC\") Then
            lpFileName = "\\" & lpFileName.Substring(8)
        ElseIf lpFileName.StartsWith("\\?\") Then
            lpFileName = lpFileName.Substring(4)
        End If
        lpFileName = lpFileName.Replace("\"c, Path.DirectorySeparatorChar)
        Dim Folder As New DirectoryInfo(Path.GetDirectoryName(lpFileName))
        Dim Pattern As String = Path.GetFileName(lpFileName)
        If Not Folder.Exists Then Return New IntPtr(-1)
        ' Windows reads "*.*" as every name, with or without a dot.
        If Pattern = "*.*" Then Pattern = "*"
        Dim Entries As IEnumerable(Of KeyValuePair(Of String, FileSystemInfo)) = _
            Folder.EnumerateFileSystemInfos(Pattern).Select(Function(Item) New KeyValuePair(Of String, FileSystemInfo)(Item.Name, Item))
        If Pattern = "*" AndAlso Folder.Parent IsNot Nothing Then
            Entries = {New KeyValuePair(Of String, FileSystemInfo)(".", Folder), _
                       New KeyValuePair(Of String, FileSystemInfo)("..", Folder.Parent)}.Concat(Entries)
        End If
        LastHandle += 1
        Searches.Add(LastHandle, Entries.GetEnumerator())
        If FindNextFileW(CUInt(LastHandle), lpFindFileData) Then Return New IntPtr(LastHandle)
        FindClose(New IntPtr(LastHandle))
        Return New IntPtr(-1)
    End Function

    ''' <summary>Fills lpFindFileData with the next entry; False when there is none left.</summary>
    Public Function FindNextFileW(ByVal hFindFile As UInt32, ByRef lpFindFileData As WIN32_FIND_DATA) As Boolean
        Dim Entries As IEnumerator(Of KeyValuePair(Of String, FileSystemInfo)) = Nothing
        If Not Searches.TryGetValue(hFindFile, Entries) OrElse Not Entries.MoveNext() Then Return False
        Dim Item As FileSystemInfo = Entries.Current.Value
        Dim Size As Long = If(TypeOf Item Is FileInfo, DirectCast(Item, FileInfo).Length, 0)
        lpFindFileData.dwFileAttributes = CUInt(Item.Attributes)
        lpFindFileData.ftCreationTime = ToFileTime(Item.CreationTimeUtc)
        lpFindFileData.ftLastAccessTime = ToFileTime(Item.LastAccessTimeUtc)
        lpFindFileData.ftLastWriteTime = ToFileTime(Item.LastWriteTimeUtc)
        lpFindFileData.nFileSizeHigh = CUInt(Size >> 32)
        lpFindFileData.nFileSizeLow = CUInt(Size And &HFFFFFFFFL)
        lpFindFileData.cFileName = Entries.Current.Key
        lpFindFileData.cAlternateFileName = ""
        Return True
    End Function

    ''' <summary>Ends the search and releases its handle.</summary>
    Public Function FindClose(ByVal hFindFile As IntPtr) As Boolean
        Dim Entries As IEnumerator(Of KeyValuePair(Of String, FileSystemInfo)) = Nothing
        If Not Searches.TryGetValue(hFindFile.ToInt64(), Entries) Then Return False
        Entries.Dispose()
        Return Searches.Remove(hFindFile.ToInt64())
    End Function

    ''' <summary>A UTC time as a FILETIME: 100-nanosecond ticks since 1601, split in two halves.</summary>
    Private Function ToFileTime(ByVal Time As DateTime) As System.Runtime.InteropServices.ComTypes.FILETIME
        Dim Ticks As Byte() = BitConverter.GetBytes(Time.ToFileTimeUtc())
        Dim Result As System.Runtime.InteropServices.ComTypes.FILETIME
        Result.dwLowDateTime = BitConverter.ToInt32(Ticks, 0)
        Result.dwHighDateTime = BitConverter.ToInt32(Ticks, 4)
        Return Result
    End Function

End Module
