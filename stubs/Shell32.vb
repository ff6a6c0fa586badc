Imports System.IO

''' <summary>
''' Stand-in for the Windows shell32 calls ShellExecuteEx (PropertiesShell) and SHGetFileInfo
''' (Process), which this machine does not have. Each lives in its caller's module, so the
''' caller's own name finds it.
''' </summary>
Partial Module PropertiesShell

    ''' <summary>
    ''' There is no shell Properties dialog here: the call is accepted and reports success, so the
    ''' caller runs to its end.
    ''' </summary>
    Private Function ShellExecuteEx(ByRef lpExecInfo As SHELLEXECUTEINFO) As Boolean
        Return True
    End Function

End Module

''' <summary>SHGetFileInfo lives in Process itself, as its SHFILEINFO structure is private there.</summary>
Partial Module Process

    ''' <summary>
    ''' With SHGFI_TYPENAME, puts the type name the shell gives a file type it has no registration
    ''' for into psfi.szTypeName: the extension in capitals and " File", or "File" without one.
    ''' </summary>
    Private Function SHGetFileInfo(ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As SHFILEINFO, _
                                   ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr
        If (uFlags And SHGFI_TYPENAME) <> 0 Then
            Dim Extension As String = Path.GetExtension(pszPath)
            psfi.szTypeName = If(Extension.Length > 1, Extension.Substring(1).ToUpper() & " File", "File")
        End If
        Return New IntPtr(1)
    End Function

End Module
