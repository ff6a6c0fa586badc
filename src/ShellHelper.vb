' Launches a file or program through the Windows shell with the runas verb, which asks for
' elevation, and uses the given window handle as the parent. If the call fails, the Win32 error
' text is shown in a message box instead of being thrown.
Imports System.Runtime.InteropServices
Imports System.ComponentModel

Module ShellHelper

	<DllImport("Shell32", EntryPoint:="ShellExecuteEx", CharSet:=CharSet.Auto, SetLastError:=True)>
	Public Function ShellExecuteEx(ByRef lpExecInfo As ProcessStartConfig) As Boolean
	End Function

	Public Sub OpenShellTarget(ByVal target As String, ByVal parent As IntPtr)
		Const SW_SHOW As Integer = 5
		Const SEE_MASK_INVOKEIDLIST As Integer = &HC

		Dim info As ProcessStartConfig
		info = New ProcessStartConfig()

		' cbSize must hold the marshaled size of the structure before the call.
		info.cbSize = Marshal.SizeOf(info)
		info.lpVerb = "runas"
		info.hwnd = parent
		info.lpFile = target
		info.nShow = SW_SHOW
		info.fMask = SEE_MASK_INVOKEIDLIST

		If Not ShellExecuteEx(info) Then

			MessageBox.Show(New Win32Exception(Marshal.GetLastWin32Error()).Message, "UAC", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

		End If
	End Sub

End Module
