' Opens the shell Properties dialog for a file through ShellExecuteEx with the "properties" verb,
' with RepForm as the owner window; a failure appears as a message box instead of an exception.
Imports System.Runtime.InteropServices
Module PropertiesShell
    Public Const SW_SHOW As Short = 5
    Public Const SEE_MASK_INVOKEIDLIST As Short = 12
    Public Sub ShowProperties(ByVal FileName As String, ByVal handle As IntPtr)
        Dim SHE As New SHELLEXECUTEINFO
        ' cbSize must equal the marshalled structure size, or ShellExecuteEx rejects the call.
        SHE.cbSize = Marshal.SizeOf(SHE)
        SHE.lpVerb = "properties"
        SHE.hwnd = My.Forms.RepForm.Handle
        SHE.lpFile = FileName
        SHE.nShow = SW_SHOW
        SHE.fMask = ShellExecuteInfoFlags.SEE_MASK_INVOKEIDLIST
        If Not (ShellExecuteEx(SHE)) Then
            Dim E As New System.ComponentModel.Win32Exception(System.Runtime.InteropServices.Marshal.GetLastWin32Error())
            MessageBox.Show(E.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
End Module
