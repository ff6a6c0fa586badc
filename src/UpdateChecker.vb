' Fetches a version string from a resolved address, compares it with the running assembly's
' version, and offers to open a resolved page when the remote one is newer. DownloadLatestVersion
' must run first, since both methods share the module fields.
Imports System.Net

Module UpdateChecker

    Private latestVersion As String
    Private downloadError As String

    Public Sub DownloadLatestVersion()
        Try
            Using client As New WebClient()
                ' These ServicePointManager settings are process-wide, so every later connection
                ' in the process uses them.
                ServicePointManager.Expect100Continue = True
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                latestVersion = client.DownloadString(StringResolver.ResolveString(918925729))
                ' Clearing the error on success stops an older failure message from being shown.
                downloadError = String.Empty
            End Using
        Catch ex As Exception
            ' An empty value makes CheckForUpdate skip the version check; the error is kept for
            ' non-silent checks.
            latestVersion = String.Empty
            downloadError = ex.Message
        End Try
    End Sub

    Public Sub CheckForUpdate(ByVal silent As Boolean)
        Try
            If latestVersion <> String.Empty Then
                ' Only Major, Minor and Revision are joined; Build is left out.
                Dim currentVersion As String = CStr(My.Application.Info.Version.Major) & StringResolver.ResolveString(918925794) & CStr(My.Application.Info.Version.Minor) & StringResolver.ResolveString(918925794) & CStr(My.Application.Info.Version.Revision)
                Dim current As New Version(Trim(currentVersion))
                Dim latest As New Version(Trim(latestVersion))
                ' Version compares components numerically, so 1.10.0 counts as newer than 1.9.0.
                If current < latest Then
                    If MsgBox(StringResolver.ResolveString(918925818) & latestVersion & StringResolver.ResolveString(918925575), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        ' The current version is appended, not the latest.
                        Dim url As String = StringResolver.ResolveString(918925600) & currentVersion
                        AppState.OpenPath(url)
                    End If
                ElseIf Not silent Then
                    MsgBox(StringResolver.ResolveString(918925666), MsgBoxStyle.Information)
                End If
            ElseIf Not silent AndAlso downloadError <> String.Empty Then
                MsgBox(StringResolver.ResolveString(918925960) & downloadError, MsgBoxStyle.OkOnly)
            End If
        Catch ex As Exception
            MsgBox(StringResolver.ResolveString(918925960) & ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

End Module
