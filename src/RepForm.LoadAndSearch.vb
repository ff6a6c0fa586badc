' Sets up the main search-and-replace form and handles its toolbar buttons and result list. On
' load it imports saved settings, resets run flags, builds the result columns from saved widths,
' fills the replace-type and fuzzy-type combos and then reads the command line; once shown, it
' lays out the form and may show the about dialog. The find, replace and extract buttons all call
' ProcessFiles with three flags (replace, marked files only, extract). The paging buttons move
' Preview_Text's line window by LinePrevAmt. MSelecting and the modifier keys together stop
' checkboxes from toggling during multi-selection.
Imports System.IO
Imports System.IO.Path
Imports System.Text
Imports System.Text.RegularExpressions

Partial Class RepForm
    Inherits System.Windows.Forms.Form

    Public WithEvents ExcludeCombo As TextCrawler.MyComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label

    Private Sub RepForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Text = "TextCrawler"
        VLabel.Text = "Version " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor

        ' Upgrade brings stored settings forward, and clearing the flag means this runs only on
        ' loads where ShouldUpgrade is still set.
        If My.Settings.ShouldUpgrade Then
            My.Settings.Upgrade()
            My.Settings.ShouldUpgrade = False
        End If

        ' The limit is just under the Int32 maximum, so it still fits in an Integer field.
        MaxFileSize = 2147482624  'set large file size limit
        ShuttingDown = False ' Reset shutdown flag
        LastOWFile = ""
        RELibUpdated = True

        ReadSettings()

        SetUpCols()

        LoadWelcomeMessage()

        ReplaceTypeCombo.Items.Add("Standard Replace")
        ReplaceTypeCombo.Items.Add("Insert Before")
        ReplaceTypeCombo.Items.Add("Insert After")
        ReplaceTypeCombo.Items.Add("Delete")
        ReplaceTypeCombo.Items.Add("Clear")
        ' The items are added in a fixed order, so index 0 selects "Standard Replace" and the
        ' later indices follow the Add order.
        ReplaceTypeCombo.SelectedIndex = 0

        FuzzyType.Items.Add("Damerau–Levenshtein")
        FuzzyType.Items.Add("Double Metaphone")
        FuzzyType.SelectedIndex = 0

        UpdateMenuTicks()

        ReadCommandLine()

        ToolTip1.SetToolTip(OptBtn, "Options")
        ToolTip1.SetToolTip(RETestBtn, "Regular Expression Tester")
        ToolTip1.SetToolTip(ScratchPadBtn, "View Scratchpad")
        ToolTip1.SetToolTip(ShowLibBtn, "Regular Expression Library")
        ToolTip1.SetToolTip(LineFwdBtn, "Next Results Page")
        ToolTip1.SetToolTip(LineBackBtn, "Previous Results Page")
        ToolTip1.SetToolTip(FolderButton, "Select Start Folder")
        ToolTip1.SetToolTip(MultiFolderBtn, "Select Multiple Folders")
        ToolTip1.SetToolTip(FilterCombo, "Select or type file extension filter(s) here. Use * for wildcard. Separate using semicolon (;)")
        ToolTip1.SetToolTip(ExcludeCombo, "Exclude file names/extensions or folder names here. Use * for wildcard.  Separate using semicolon (;)")
        ToolTip1.SetToolTip(CharMapBtn, "Character Map")
        ToolTip1.SetToolTip(StartDir, "Folder(s) to search. Use pipe (|) to separate multiple folders.")
        ToolTip1.SetToolTip(FindZoomBtn, "Edit Find Text")
        ToolTip1.SetToolTip(RepZoomBtn, "Edit Replace Text")
        ToolTip1.SetToolTip(RE_FindZoomBtn, "Edit Regular Expression")
        ToolTip1.SetToolTip(RE_RepZoomBtn, "Edit Replace Text")


        SelStatusLabel.Text = ""
        MarkStatusLbl.Text = ""
        FindText.Focus()

        mweb2.Image = mweb.Image

    End Sub

    Private Sub RepForm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        UpdateLayout()

        ' Clears the text selection that StartDir may show once the form is displayed.
        StartDir.SelectionLength = 0

        'Display splash screen if option is selected
        If My.Settings.ShowSplash Then
            AboutForm.ShowDialog()
        End If
    End Sub

    Private Sub LoadWelcomeMessage()

        Try

        Catch
        End Try

    End Sub

    Private Sub repbtn_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles RepBtn.Click

        ' flag is True only when the user answers No. The prompt appears only while
        ' ReplaceCountConfirm is False, so setting it skips the confirmation.
        Dim flag As Boolean
        If ReplaceCountConfirm = False Then
            flag = MsgBox("About to scan files and perform Replace operation. Continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No
            If flag Then
                Exit Sub
            End If
        End If

        ' The marked-only run needs MarkedChk to be both checked and enabled. A disabled but
        ' checked box falls back to scanning all files.
        If Not (MarkedChk.Checked And MarkedChk.Enabled) Then
            ProcessFiles(True, False, False) 'RunMode 1
        Else
            'Check if listview is empty
            If (ListView1.Items.Count < 1) Then Exit Sub
            ProcessFiles(True, True, False) 'RunMode 2
        End If

        ' Selecting the first result lets the list show the first file after a run.
        If ListView1.Items.Count > 0 Then ListView1.Items(0).Selected = True

    End Sub

    Private Sub findbtn_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles FindBtn.Click

        'Find without replace
        If Not (MarkedChk.Checked And MarkedChk.Enabled) Then
            ProcessFiles(False, False, False) 'RunMode 1
        Else
            'Check if listview is empty
            If (ListView1.Items.Count < 1) Then Exit Sub
            ProcessFiles(False, True, False) 'RunMode 2
        End If

        If ListView1.Items.Count > 0 Then ListView1.Items(0).Selected = True

    End Sub

    Private Sub ExtrBtn_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles ExtrBtn.Click

        ' When ClearTxt is set, the scratchpad is emptied before extraction. Otherwise its current
        ' text is kept.
        If ClearTxt = True Then
            ScratchPadFrm.ExtTxt.Clear()
        End If

        If Not (MarkedChk.Checked And MarkedChk.Enabled) Then
            ProcessFiles(False, False, True) 'RunMode 1
        Else
            'Check if listview is empty
            If (ListView1.Items.Count < 1) Then Exit Sub
            ProcessFiles(False, True, True) 'RunMode 2
        End If

        If ListView1.Items.Count > 0 Then ListView1.Items(0).Selected = True

        ScratchPadFrm.Show()

    End Sub

    ''' <summary>
    ''' Enter runs the same path as the Find button, and Handled stops the key from being processed
    ''' further.
    ''' </summary>
    Private Sub RE_FindCombo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            findbtn_Click(FindBtn, Nothing)
            e.Handled = True
        End If


    End Sub

    Private Sub SetUpCols()

        ' Widths are read from FileListColWidths items 0 to 6, so that setting needs at least
        ' seven entries or Item throws. Each Tag names how the column's values are typed.
        With ListView1.Columns
            .Clear()
            .Insert(0, "", "File Name", CInt(My.Settings.FileListColWidths.Item(0)))
            .Item(0).Tag = "String"
            .Insert(1, "", "Path", CInt(My.Settings.FileListColWidths.Item(1)))
            .Item(1).Tag = "String"
            .Insert(2, "", "Matches", CInt(My.Settings.FileListColWidths.Item(2)))
            .Item(2).Tag = "Numeric"
            .Insert(3, "", "File Size", CInt(My.Settings.FileListColWidths.Item(3)))
            .Item(3).Tag = "Tag"
            .Insert(4, "", "Modified", CInt(My.Settings.FileListColWidths.Item(4)))
            .Item(4).Tag = "Date"
            .Insert(5, "", "File Type", CInt(My.Settings.FileListColWidths.Item(5)))
            .Item(5).Tag = "String"
            .Insert(6, "", "Encoding", CInt(My.Settings.FileListColWidths.Item(6)))
            .Item(6).Tag = "String"
        End With

    End Sub

    'Previous Page button
    Private Sub LineBackButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LineBackBtn.Click

        'Not programmed for displaying all lines.  A truly large lines all displayed can take up several GB in RAM
        'Since all files are stored in memory
        If (ListView1.Items.Count > 0) And (Not MainMod.PreviewAll) Then

            ' The window moves back one page and keeps its size. For example, with LinePrevAmt 100
            ' and LineStart 201, LineStart becomes 101 and LineEnd 200.
            Preview_Text.LineStart -= LinePrevAmt
            Preview_Text.LineEnd = Preview_Text.LineStart + (LinePrevAmt - 1)

            Preview_Text.ShowPreview("", "", RegexOptions.None)
        End If

    End Sub

    Private Sub LineFwdButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LineFwdBtn.Click


        If (ListView1.Items.Count > 0) And (Not MainMod.PreviewAll) Then

            Preview_Text.LineStart += LinePrevAmt
            Preview_Text.LineEnd = Preview_Text.LineStart + (LinePrevAmt - 1)

            Preview_Text.ShowPreview("", "", RegexOptions.None)
        End If

    End Sub

    'Prevent checkboxes from unselecting when changing selected items or using ctrl/shift
    Private Sub ListView1_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ListView1.ItemCheck


        ' While MSelecting is set by a selection change, any check toggle is reverted by restoring
        ' CurrentValue.
        If MSelecting Then
            e.NewValue = e.CurrentValue
        End If

        If ((ModifierKeys And Keys.Shift) = Keys.Shift) And ((ModifierKeys And Keys.Control) = Keys.Control) Then
            e.NewValue = e.CurrentValue
        End If

        ' If Ctrl or Shift is held, in any combination, the check state is also left unchanged, so
        ' range or multi-selection does not flip checkboxes.
        If (ModifierKeys And (Keys.Control Or Keys.Shift)) <> 0 Then
            e.NewValue = e.CurrentValue
        End If
    End Sub

    Private Sub ListView1_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked

        'Update marked files text
        Dim markedCt As Integer
        ' CheckedIndices already includes the item that just changed, so the count is current. The
        ' label is hidden when the count is zero.
        markedCt = ListView1.CheckedIndices.Count
        If markedCt > 0 Then
            MarkStatusLbl.Text = markedCt & " File(s) Marked"
            MarkStatusLbl.Visible = True
        Else
            MarkStatusLbl.Text = ""
            MarkStatusLbl.Visible = False
        End If


        ' Checking any item turns the marked-only option on. Unchecking an item disables it only
        ' when no marked items remain, so clearing one of several leaves it as it was.
        If e.Item.Checked Then
            MarkedChk.Enabled = True
            MarkedChk.CheckState = CheckState.Checked
        ElseIf markedCt = 0 Then
            MarkedChk.Enabled = False
            MarkedChk.CheckState = CheckState.Unchecked   'Disable if no files are marked
        End If

    End Sub

    Private Sub ListView1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyUp

        Try

            ' Ctrl+A selects every item and returns early, so the preview is not reset for this
            ' key.
            If eventArgs.KeyCode = Keys.A And eventArgs.Control Then
                'select all items
                If ListView1.Items.Count > 0 Then
                    For Each itm As ListViewItem In ListView1.Items
                        itm.Selected = True
                    Next
                End If
                Exit Sub
            End If

            If (ListView1.Items.Count > 0) And (Not MainMod.PreviewAll) And (Not eventArgs.Shift) Then

                Preview_Text.LineStart = 1
                Preview_Text.LineEnd = LinePrevAmt

                Preview_Text.ShowPreview("", "", RegexOptions.None)

            End If

        Catch ex As Exception
            MsgBox("Error in Key Up: " & ex.Message)
        End Try

    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' Any selection change sets MSelecting, so checkbox toggles are suppressed until a key
        ' down in the list clears it.
        MSelecting = True
    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        ' A key press clears MSelecting, which allows the keyboard to toggle checkboxes again.
        MSelecting = False
    End Sub

End Class
