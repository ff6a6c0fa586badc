' Part of a main window's code reflects the current file and folder filter settings in a footer
' label, and lets the user toggle between a tabbed view and a compact button panel. Its click
' handlers open a filter dialog and then refresh the footer, open the log file, or rerun the
' results. The filter dialog and the footer both read the shared AppState filter settings. A
' separate module splits text on line breaks, counts lines up to a position, takes the first or
' last line of a text, and starts an external program with a quoted argument.
Imports System.IO

Partial Friend NotInheritable Class MainForm3
    Inherits Form

    ''' <summary>
    ''' Builds one summary line per active filter and joins them with CRLF, adding the separator
    ''' only once the summary already holds text. Modified-date and creation-date file filters share
    ''' the one UseDayCount flag, so they show either both date ranges or both day counts. Folder
    ''' filters always show a date range.
    ''' </summary>
    Private Sub UpdateStatusText()
        Dim filterSummary As String = String.Empty
        Dim activeFilterCount As Integer = 0

        If Not AppState.FileFilter.ByModifiedDate Then
        Else
            If Not AppState.FileFilter.UseDayCount Then
                filterSummary = Messages.op + AppState.FileFilter.DateFrom.ToString("dd/MM/yyyy") + Messages.v + AppState.FileFilter.DateTo.ToString("dd/MM/yyyy")
            Else
                filterSummary = Messages.oq + AppState.FileFilter.DayCount.ToString
            End If
            activeFilterCount = activeFilterCount + 1
        End If

        If Not AppState.FileFilter.ByCreationDate Then
        Else
            If filterSummary <> String.Empty Then
                filterSummary = filterSummary + vbCrLf
            End If
            If Not AppState.FileFilter.UseDayCount Then
                filterSummary = filterSummary + Messages.[or] + AppState.FileFilter.DateFrom.ToString("dd/MM/yyyy") + Messages.v + AppState.FileFilter.DateTo.ToString("dd/MM/yyyy")
            Else
                filterSummary = filterSummary + Messages.os + AppState.FileFilter.DayCount.ToString
            End If
            activeFilterCount = activeFilterCount + 1
        End If

        If AppState.FolderFilter.ByModifiedDate Or AppState.FolderFilter.ByCreationDate Then
            If filterSummary <> String.Empty Then
                filterSummary = filterSummary + vbCrLf
            End If

            If AppState.FolderFilter.ByModifiedDate Then
                filterSummary = filterSummary + Messages.ot + AppState.FolderFilter.DateFrom.ToString("dd/MM/yyyy") + Messages.v + AppState.FolderFilter.DateTo.ToString("dd/MM/yyyy")
                activeFilterCount = activeFilterCount + 1
            End If

            If AppState.FolderFilter.ByCreationDate Then
                If AppState.FolderFilter.ByModifiedDate Then
                    filterSummary = filterSummary + vbCrLf
                End If
                filterSummary = filterSummary + Messages.ou + AppState.FolderFilter.DateFrom.ToString("dd/MM/yyyy") + Messages.v + AppState.FolderFilter.DateTo.ToString("dd/MM/yyyy")
                activeFilterCount = activeFilterCount + 1
            End If
        End If

        ' Hiding both hidden files and hidden folders adds one combined message line but counts as
        ' two filters, so the footer number can be larger than the number of lines in the tooltip.
        If AppState.FilterNoHiddenFiles And AppState.FilterNoHiddenFolders Then
            If filterSummary <> String.Empty Then
                filterSummary = filterSummary + vbCrLf
            End If
            filterSummary = filterSummary + Messages.ow
            activeFilterCount = activeFilterCount + 2
        Else
            If AppState.FilterNoHiddenFiles Then
                If filterSummary <> String.Empty Then
                    filterSummary = filterSummary + vbCrLf
                End If
                filterSummary = filterSummary + Messages.ox
                activeFilterCount = activeFilterCount + 1
            Else
                If AppState.FilterNoHiddenFolders Then
                    If filterSummary <> String.Empty Then
                        filterSummary = filterSummary + vbCrLf
                    End If
                    filterSummary = filterSummary + Messages.oy
                    activeFilterCount = activeFilterCount + 1
                End If
            End If
        End If

        ' With no active filters the footer shows a fixed message in gray italic and the tooltip
        ' is cleared. Otherwise the tooltip gets the full multi-line summary and the label shows
        ' only the count, for example two date filters give "2" followed by the count message.
        ' Each branch builds a fresh Font from the current one, so the style is replaced, not
        ' added to.
        If activeFilterCount = 0 Then
            filterSummary = Messages.vt
            GetFooterLabel().ForeColor = Color.DimGray
            GetToolTip().SetToolTip(GetFooterLabel(), Nothing)
            GetFooterLabel().Font = New Font(GetFooterLabel().Font, FontStyle.Italic)
        Else
            GetFooterLabel().ForeColor = Color.Green
            GetToolTip().SetToolTip(GetFooterLabel(), filterSummary)
            filterSummary = CStr(activeFilterCount) + Messages.oz
            GetFooterLabel().Font = New Font(GetFooterLabel().Font, FontStyle.Underline Or FontStyle.Bold)
        End If
        GetFooterLabel().Text = filterSummary

    End Sub

    Private Sub OnDialogButtonClick(ByVal sender As Object, ByVal e As EventArgs)
        ' ShowDialog blocks until the dialog closes, so the footer is rebuilt only after the user
        ' has finished editing the filters.
        My.Forms.FilterDialog().ShowDialog(Me)
        UpdateStatusText()
    End Sub

    Private Sub OnOpenFileClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' A missing log file gets a message instead of a start attempt, and any error thrown
            ' while starting the program is shown with its message.
            If File.Exists(AppState.LogFileName) Then
                Process.Start(New ProcessStartInfo(AppState.LogFileName))
            Else
                MsgBox(Messages.bv)
            End If
        Catch exc As Exception
            MsgBox(Messages.ch + exc.Message)
        End Try
    End Sub

    Private Sub OnRefreshClick(ByVal sender As Object, ByVal e As EventArgs)
        RefreshResults()
    End Sub

    ''' <summary>
    ''' Flips the visibility of both tab controls and shows the button panel exactly when the tabs
    ''' are hidden. The selected tab titles are copied into the captions first, so they stay visible
    ''' in the compact view. The three click handlers below all route here.
    ''' </summary>
    Public Sub ToggleTabView()
        Dim showTabs As Boolean = MainTabs().Visible

        showTabs = Not showTabs
        GetCaptionLabel().Text = MainTabs().SelectedTab.Text
        GetVersionLabel().Text = GetDocumentationTabs().SelectedTab.Text
        MainTabs().Visible = showTabs
        GetDocumentationTabs().Visible = showTabs
        GetButtonPanel().Visible = Not showTabs
        If showTabs Then
            GetCloseButton().Text = Messages.vv
        Else
            GetCloseButton().Text = ">>>"
        End If
    End Sub

    Private Sub OnTabViewClick(ByVal sender As Object, ByVal e As EventArgs)
        ToggleTabView()
    End Sub

    Private Sub OnTabSwitchClick(ByVal sender As Object, ByVal e As EventArgs)
        ToggleTabView()
    End Sub

    Private Sub OnTabCloseClick(ByVal sender As Object, ByVal e As EventArgs)
        ToggleTabView()
    End Sub
End Class

Public Module StringHelpers


    ''' <summary>
    ''' CRLF is listed before CR and LF so that a Windows line break splits once instead of leaving
    ''' an empty entry between CR and LF.
    ''' </summary>
    Private ReadOnly Delimiters() As String = {vbCrLf, vbCr, vbLf}

    'Get lines
    Public Function SplitOnLineBreaks(ByVal Text As String) As String()
        SplitOnLineBreaks = Text.Split(Delimiters, StringSplitOptions.None)
    End Function

    ''' <summary>
    ''' Returns 0 for empty text, otherwise starts at 1 and adds a line for each break at or before
    ''' Position, which is clamped to the last index. A negative Position skips the loop and returns
    ''' 1.
    ''' </summary>
    Public Function CountLinesBefore(ByVal Text As String, ByVal Position As Integer) As Integer
        Dim lines As Integer = 1, l As Integer
        Dim CodeLen As Integer
        Dim c1 As New Char
        Dim Carriage As Char = Chr(13)
        Dim LineFeed As Char = Chr(10)

        If Text = String.Empty Then
            Return 0
        End If

        CodeLen = Text.Length - 1

        If Position > CodeLen Then
            Position = CodeLen
        End If

        For l = 0 To Position
            c1 = Text.Chars(l)

            ' Changing the For variable inside the loop skips the character after a CR. For
            ' "a\r\nb" with Position 3, the CR at index 1 skips the LF and counts once, so the
            ' result is 2. A CR followed by a second CR counts 2.
            If c1 = Carriage Then
                If l < CodeLen Then
                    l = l + 1
                    If Text.Chars(l) = Carriage Then
                        lines = lines + 2
                    Else
                        lines = lines + 1
                    End If
                Else
                    lines = lines + 1
                End If
            ElseIf c1 = LineFeed Then
                lines = lines + 1
            End If
        Next

        Return lines

    End Function

    ''' <summary>
    ''' Back returns the text after the last CR or LF, and otherwise returns the text before the
    ''' first one. Text with no break is returned whole. The ByRef arguments are only read.
    ''' </summary>
    Public Function ExtractPathPart(ByRef FileContentsRO As String, ByRef Back As Boolean) As String

        Dim FirstLine As Integer = 0
        Try
            If Back Then
                Dim CarriageReturnPosition As Integer = InStrRev(FileContentsRO, Chr(13))
                Dim LineFeedPosition As Integer = InStrRev(FileContentsRO, Chr(10))
                If CarriageReturnPosition = 0 And LineFeedPosition = 0 Then
                    ExtractPathPart = FileContentsRO
                    Exit Function
                End If
                If CarriageReturnPosition = 0 Then
                    FirstLine = LineFeedPosition
                End If
                If LineFeedPosition = 0 Then
                    FirstLine = CarriageReturnPosition
                End If
                ' When both characters occur, the later position wins. For "ab\r\ncd", CR is at 3
                ' and LF at 4, so FirstLine is 4 and Right takes 6 - 4 = 2 characters, giving
                ' "cd".
                If FirstLine = 0 Then
                    If CarriageReturnPosition > LineFeedPosition Then
                        FirstLine = CarriageReturnPosition
                    Else
                        FirstLine = LineFeedPosition
                    End If
                End If
                ExtractPathPart = Right(FileContentsRO, Len(FileContentsRO) - FirstLine)
            Else
                Dim CarriageReturnPosition As Integer = InStr(FileContentsRO, Chr(13))
                Dim LineFeedPosition As Integer = InStr(FileContentsRO, Chr(10))
                If CarriageReturnPosition = 0 And LineFeedPosition = 0 Then
                    ExtractPathPart = FileContentsRO
                    Exit Function
                End If
                ' A break as the very first character means the first line is empty. Returning
                ' early also keeps Left from being called with a length of zero.
                If CarriageReturnPosition = 1 Or LineFeedPosition = 1 Then
                    ExtractPathPart = String.Empty
                    Exit Function
                End If
                If CarriageReturnPosition = 0 Then
                    FirstLine = LineFeedPosition
                End If
                If LineFeedPosition = 0 Then
                    FirstLine = CarriageReturnPosition
                End If
                ' The earlier break wins. For "ab\r\ncd", FirstLine is 3 and Left takes 2
                ' characters, giving "ab".
                If FirstLine = 0 Then
                    If CarriageReturnPosition < LineFeedPosition Then
                        FirstLine = CarriageReturnPosition
                    Else
                        FirstLine = LineFeedPosition
                    End If
                End If
                ExtractPathPart = Left(FileContentsRO, FirstLine - 1)
            End If
        Catch exc As Exception
            ' On any error the message is shown and the input comes back unchanged, so callers
            ' always get a string.
            MsgBox(Err.Description)
            ExtractPathPart = FileContentsRO
        End Try

    End Function

    ''' <summary>
    ''' Starts the configured program with one argument in double quotes: the path, a resolved
    ''' string and the language code joined together. Any failure, including a missing program,
    ''' shows a message naming the program path.
    ''' </summary>
    Public Sub LaunchWithArguments(ByVal FullPath As String, ByVal Languagecode As String)
        Try
            Dim lcInfo As New ProcessStartInfo(AppState.DiffApp)
            Dim Delimiter As String = AppState.DoubleClickParams
            lcInfo.Arguments = Chr(34) + FullPath + StringResolver.ResolveString(918895885) + Languagecode + Chr(34)
            Process.Start(lcInfo)
        Catch
            MsgBox(Messages.ki + AppState.DiffApp)
        End Try

    End Sub

End Module
