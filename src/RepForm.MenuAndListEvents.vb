' Handles the results form's mouse and menu events: clicks in the results list, the list's
' right-click menu, the main menu, the draggable splitter, layout on resize, and export of results
' or preview text. Each result row holds a file name as its text, its folder in subitem 1 and a
' line number in the Tag of subitem 2, and the handlers join name and folder to act on the file.
' Preview state is shared through MainMod.PreviewAll, Preview_Text and RTB1. The splitter position
' is ProgressBar1.Top, and UpdateLayout sizes the list and preview panes from it.
Imports System.Windows.Forms.ListView
Imports System.Text.RegularExpressions
Imports System.IO

Partial Friend Class RepForm
    Inherits System.Windows.Forms.Form

#Region "Event Procedures"

#Region "Single Click"

    ''' <summary>
    ''' Runs on each select and deselect, so the preview and status label follow the current
    ''' selection. The preview only moves when exactly one row is selected.
    ''' </summary>
    Private Sub ListView1_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged

        If ListView1.Items.Count > 0 And ListView1.SelectedItems.Count = 1 Then

            If MainMod.PreviewAll = False Then
                Preview_Text.LineStart = 1
                Preview_Text.LineEnd = LinePrevAmt
                Preview_Text.ShowPreview("", "", RegexOptions.None)
            Else
                ' In preview-all mode RTB1 already holds every file's output, so the caret just
                ' jumps to this file's part. The previous row's Tag is read as a character
                ' position in RTB1, and the jump lands one past it. For example, if row 2's Tag is
                ' "340", selecting row 3 puts the caret at 341; the first row starts at 0.
                If e.Item Is Nothing = False Then
                    If e.ItemIndex > 0 Then
                        RTB1.SelectionStart = Val(ListView1.Items(e.ItemIndex - 1).Tag) + 1
                    Else
                        RTB1.SelectionStart = 0
                    End If

                    RTB1.ScrollToCaret()
                End If
            End If


        End If

        ' This runs apart from the preview branch, so the count is shown for multi-selections too,
        ' and the label is hidden once nothing is selected.
        If ListView1.SelectedItems.Count > 0 Then
            SelStatusLabel.Text = ListView1.SelectedItems.Count & " File(s) selected"
            SelStatusLabel.Visible = True
        Else
            SelStatusLabel.Text = ""
            SelStatusLabel.Visible = False
        End If

    End Sub

#Region "Context"
    ''' <summary>
    ''' Builds the right-click menu from the selection just before showing it. Marking items depend
    ''' on the selection count. File actions are hidden when nothing is selected. Preview items
    ''' depend on the chosen search tab, and the quick open-with item depends on the last program
    ''' chosen.
    ''' </summary>
    Private Sub ListView1_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        Try
            ' Clears the shared MSelecting flag on every mouse release, whichever button was used.
            MSelecting = False
            If eventArgs.Button = System.Windows.Forms.MouseButtons.Right And ListView1.Items.Count > 0 Then

                ' Multi-selection offers mark and unmark for all selected rows in place of the
                ' single mark item. With zero selected, the next block hides the single item
                ' again.
                If ListView1.SelectedItems.Count > 1 Then
                    MarkAllSelectedToolStripMenuItem.Visible = True
                    UnmarkAllSelectedToolStripMenuItem.Visible = True
                    MarkFileToolStripMenuItem.Visible = False

                Else
                    MarkAllSelectedToolStripMenuItem.Visible = False
                    UnmarkAllSelectedToolStripMenuItem.Visible = False
                    MarkFileToolStripMenuItem.Visible = True

                End If
                If ListView1.SelectedItems.Count = 0 Then
                    MarkFileToolStripMenuItem.Visible = False
                    ViewExecuteFileToolStripMenuItem.Visible = False
                    OpenWithFooexeToolStripMenuItem.Visible = False
                    OpenContainingFolderInExplorerToolStripMenuItem.Visible = False
                    OpenWithToolStripMenuItem.Visible = False
                    PropertiesToolStripMenuItem.Visible = False
                    PreviewRepToolStripMenuItem.Visible = False
                    PrevReplaceScratchToolStripMenuItem.Visible = False
                    ToolStripMenuItemCopyFiles.Visible = False
                    ToolStripSeparator0.Visible = False
                    ToolStripSeparator1.Visible = False
                    ToolStripSeparator2.Visible = False
                    ToolStripMenuItemCopyPath.Visible = False
                Else
                    ViewExecuteFileToolStripMenuItem.Visible = True
                    OpenContainingFolderInExplorerToolStripMenuItem.Visible = True
                    OpenWithToolStripMenuItem.Visible = True
                    PropertiesToolStripMenuItem.Visible = True
                    ToolStripMenuItemCopyFiles.Visible = True
                    ToolStripMenuItemCopyPath.Visible = True
                    ToolStripSeparator0.Visible = True
                    ToolStripSeparator1.Visible = True
                    ToolStripSeparator2.Visible = True
                    ' The label and the checked state come from the focused row, which may differ
                    ' from other selected rows in a multi-selection.
                    Dim FName = ListView1.FocusedItem.Text

                    If ListView1.Items.Item(ListView1.FocusedItem.Index).Checked Then
                        MarkFileToolStripMenuItem.Text = "Unmark " & FName
                    Else
                        MarkFileToolStripMenuItem.Text = "Mark " & FName
                    End If
                    If ListView1.SelectedIndices.Count > 1 Then
                        ViewExecuteFileToolStripMenuItem.Text = "Open all selected files with associated program"
                        PreviewRepToolStripMenuItem.Visible = False
                        PrevReplaceScratchToolStripMenuItem.Visible = False
                    Else
                        ViewExecuteFileToolStripMenuItem.Text = "Open " & FName & " with associated program"
                        ' Tabs 0 and 1 show both preview items, tab 2 hides both, and any higher
                        ' tab shows only the scratchpad preview.
                        If TabControl2.SelectedIndex <> 2 Then
                            PrevReplaceScratchToolStripMenuItem.Visible = True
                        Else
                            PrevReplaceScratchToolStripMenuItem.Visible = False
                        End If
                        If TabControl2.SelectedIndex < 2 Then
                            PreviewRepToolStripMenuItem.Visible = True
                        Else
                            PreviewRepToolStripMenuItem.Visible = False
                        End If
                    End If


                    ' Only the last path part of the saved program path is shown. For example,
                    ' "C:\Tools\editor.exe" splits on "\" and gives "editor.exe".
                    If Len(LastOWFile) > 0 Then 'An external program was last used with the "Open with..." menu
                        Dim Abits() As String = Split(LastOWFile, "\")
                        Dim PgmName As String = Abits(UBound(Abits))

                        OpenWithFooexeToolStripMenuItem.Visible = True
                        If ListView1.SelectedIndices.Count > 1 Then
                            OpenWithFooexeToolStripMenuItem.Text = "Open all selected files with " & PgmName
                        Else
                            OpenWithFooexeToolStripMenuItem.Text = "Open " & FName & " with " & PgmName
                        End If
                    Else
                        OpenWithFooexeToolStripMenuItem.Visible = False
                    End If
                End If
                ' The menu opens at the mouse position in list coordinates.
                CtMenu1.Show(ListView1, New Point(eventArgs.X, eventArgs.Y))
            End If

        Catch ex As Exception
            MsgBox("Error displaying context menu: " & ex.Message)
        End Try

    End Sub
#End Region


#End Region


#Region "RegEx Testform"
    ''' <summary>
    ''' Reuses the single RegExTestFrm instance as a modeless window, raising it if it is already
    ''' open, so repeated clicks never stack copies.
    ''' </summary>
    Private Sub RE_Click(Sender As Object, e As System.EventArgs) Handles RETestBtn.Click
        If RegExTestFrm.Visible = True Then
            RegExTestFrm.BringToFront()
        Else
            RegExTestFrm.Show()
        End If

    End Sub

#End Region
#Region " Menu "


    Public Sub mAbout_Click(eventSender As Object, eventArgs As System.EventArgs) Handles mAbout.Click
        AboutForm.ShowDialog()
    End Sub


    ''' <summary>
    ''' Toggles preview-all mode. Turning it on blanks the preview and leaves a notice, because the
    ''' combined preview is only built by the next search. Turning it off redraws the single-file
    ''' preview for the current selection.
    ''' </summary>
    Public Sub mAllFound_Click(eventSender As Object, eventArgs As System.EventArgs) Handles mAllFound.Click

        MainMod.PreviewAll = Not MainMod.PreviewAll
        mAllFound.Checked = MainMod.PreviewAll
        If MainMod.PreviewAll = True Then
            PreviewLbl.Text = ""
            RTB1.Clear()
            RTB1.Font = FontNm

            RTB1.Text = "Preview will not be updated until the search is performed again."

        Else
            Preview_Text.ShowPreview("", "", RegexOptions.None)

        End If

    End Sub
    ''' <summary>
    ''' Ticks the two show options from ShowAllFiles, read as two flags: 1 ticks show-all, 2 ticks
    ''' show-no-match, 3 ticks both. Any other value leaves both ticks as they were.
    ''' </summary>
    Sub UpdateMenuTicks()
        Select Case ShowAllFiles
            Case 1
                mShowAll.Checked = True
                mShowNoMatch.Checked = False
            Case 2
                mShowNoMatch.Checked = True
                mShowAll.Checked = False
            Case 3
                mShowAll.Checked = True
                mShowNoMatch.Checked = True

        End Select
        mAllFound.Checked = MainMod.PreviewAll
    End Sub

    ''' <summary>
    ''' Toggles the show-all flag within the 1..3 scheme: 2 becomes 3 and 3 becomes 2. At 1 it is
    ''' the only ticked option, so the value stays 1.
    ''' </summary>
    Public Sub mShowAll_Click(eventSender As Object, eventArgs As System.EventArgs) Handles mShowAll.Click
        Select Case ShowAllFiles
            Case 1
                ShowAllFiles = 1
            Case 2
                ShowAllFiles = 3
            Case 3
                ShowAllFiles = 2
        End Select
        UpdateMenuTicks()
    End Sub

    ''' <summary>
    ''' Toggles the no-match flag the same way: 1 becomes 3 and 3 becomes 1. At 2 it is the only
    ''' ticked option, so the value stays 2.
    ''' </summary>
    Private Sub mShowNoMatch_Click(sender As Object, e As System.EventArgs) Handles mShowNoMatch.Click
        Select Case ShowAllFiles
            Case 1
                ShowAllFiles = 3
            Case 3
                ShowAllFiles = 1
            Case 2
                ShowAllFiles = 2
        End Select
        UpdateMenuTicks()
    End Sub

    ''' <summary>
    ''' While the marked-files-only box is enabled and ticked, TabControl1 is locked, so its
    ''' settings can't be edited.
    ''' </summary>
    Private Sub MarkedChk_CheckStateChanged(eventSender As Object, eventArgs As System.EventArgs) Handles MarkedChk.CheckStateChanged

        If MarkedChk.Enabled = True And MarkedChk.CheckState = System.Windows.Forms.CheckState.Checked Then
            TabControl1.Enabled = False
        Else
            TabControl1.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Switches to tab 3 before the batch dialog opens modally, so the form shows that tab while
    ''' the dialog runs and after it closes.
    ''' </summary>
    Public Sub mBatch_Click(eventSender As Object, eventArgs As System.EventArgs) Handles mBatch.Click
        TabControl2.SelectedIndex = 3
        MainForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Hides the form first so it disappears at once, then runs the shared shutdown with False.
    ''' </summary>
    Public Sub mExit_Click(eventSender As Object, eventArgs As System.EventArgs) Handles mExit.Click
        Me.Hide()
        Shutdown(False)
    End Sub

    ''' <summary>
    ''' Saves the preview text box to a file. A name ending in exactly lowercase ".rtf" is saved as
    ''' rich text, with formatting. Any other name, including one ending in .txt, is saved as plain
    ''' text.
    ''' </summary>
    Public Sub mExportDetail_Click(eventSender As Object, eventArgs As System.EventArgs) Handles mExportDetail.Click
        Try

            If RTB1.Text = "" Then
                MsgBox("Nothing to Export.")
                Exit Sub
            End If

            With SaveFileDialog1
                .Filter = "Rich Text files (*.rtf)|*.rtf|Plain Text files (*.txt)|*.txt"
                .CheckPathExists = True
                .OverwritePrompt = True
            End With

            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                If Not SaveFileDialog1.FileName = Nothing Then
                    Dim StrType As Integer
                    If Microsoft.VisualBasic.Right(SaveFileDialog1.FileName, 4) = ".rtf" Then
                        StrType = RichTextBoxStreamType.RichText
                    Else
                        StrType = RichTextBoxStreamType.PlainText
                    End If

                    RTB1.SaveFile(SaveFileDialog1.FileName, StrType)
                    MsgBox("File Saved.")
                End If
            End If
        Catch Ex As Exception
            MsgBox("Error exporting Match details: " & Ex.Message)
        End Try

    End Sub

#End Region


    ''' <summary>
    ''' Above a minimal height, pulls the splitter up so it stays at least 360 pixels above the
    ''' bottom edge, but only while it sits below 120. For example, at height 800 a splitter at 500
    ''' moves to 440. All panes are then resized from it.
    ''' </summary>
    Private Sub RepForm_Resize(eventSender As Object, eventArgs As System.EventArgs) Handles Me.Resize
        If Me.Height > 50 Then
            If ProgressBar1.Top > Me.Height - 360 And ProgressBar1.Top > 120 Then ProgressBar1.Top = Me.Height - 360

        End If
        UpdateLayout()
    End Sub
    ''' <summary>
    ''' Heights follow the splitter: the preview frame starts 5 pixels below it, and the list ends 5
    ''' pixels above it. Widths and control positions on the tabs are only recalculated when the
    ''' form is at least 800 pixels wide; narrower forms keep their last widths.
    ''' </summary>
    Private Sub UpdateLayout()
        PrevFrame.Top = ProgressBar1.Top + ProgressBar1.Height + 5
        LowerFrame.Height = Me.Height - LowerFrame.Top - 60
        PrevFrame.Height = LowerFrame.Height - PrevFrame.Top - 5
        RTB1.Height = PrevFrame.Height - 30
        ListView1.Height = ProgressBar1.Top - ListView1.Top - 5
        If Me.Width >= 800 Then
            LowerFrame.Width = Me.Width - 30
            MultiFolderBtn.Left = TabControl1.Width - 40
            FolderButton.Left = MultiFolderBtn.Left - 28
            StartDir.Width = TabControl1.Width - 370
            TabControl1.Width = Me.Width - 130
            FindText.Width = TabControl2.Width - 250
            RepText.Width = TabControl2.Width - 250 - 130
            FindZoomBtn.Left = FindText.Left + FindText.Width + 10
            RepZoomBtn.Left = FindZoomBtn.Left
            CaseSensChk.Left = TabControl2.Width - 140
            WholeWordsChk.Left = TabControl2.Width - 140
            ReplaceTypeCombo.Left = FindZoomBtn.Left - 130
            TabControl2.Width = Me.Width - 130

            RE_FindCombo.Width = TabControl2.Width - 270
            RE_ReplaceCombo.Width = TabControl2.Width - 270
            RE_FindZoomBtn.Left = RE_FindCombo.Left + RE_FindCombo.Width + 10
            RE_RepZoomBtn.Left = RE_FindZoomBtn.Left
            ShowLibBtn.Left = TabControl2.Width - 180
            RE_CS_Chk.Left = TabControl2.Width - 140
            RE_Multi_Chk.Left = RE_CS_Chk.Left
            RE_SL_Chk.Left = RE_CS_Chk.Left
            PrevFrame.Width = LowerFrame.Width - 20
            RTB1.Width = PrevFrame.Width - 10
            ListView1.Width = LowerFrame.Width - 20
            ProgressBar1.Width = LowerFrame.Width - 20
            PreviewLbl.Width = LowerFrame.Width - 100

        End If
    End Sub
    ''' <summary>
    ''' Pressing the left button on the progress bar starts a splitter drag, which lasts until the
    ''' button is released over it.
    ''' </summary>
    Private Sub ProgressBar1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ProgressBar1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            SplitDrag = True
        End If
    End Sub

    ''' <summary>
    ''' e.Y is relative to the bar, so adding the bar's Top gives the new splitter position on the
    ''' form. It is clamped between 125 and Height minus 350; at height 800 the range is 125 to 450.
    ''' </summary>
    Private Sub ProgressBar1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ProgressBar1.MouseMove
        Dim FTop As Single
        Dim X, Y As Single
        X = e.X
        Y = e.Y
        If SplitDrag = True Then
            FTop = Y + ProgressBar1.Top
            If FTop < 125 Then
                ProgressBar1.Top = 125
            ElseIf FTop > Me.Height - 350 Then
                ProgressBar1.Top = Me.Height - 350
            Else
                ProgressBar1.Top = FTop

            End If
            UpdateLayout()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub ProgressBar1_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ProgressBar1.MouseUp
        SplitDrag = False
    End Sub
    ''' <summary>
    ''' Settings are saved before shutdown, so the current options persist when the window is closed
    ''' directly.
    ''' </summary>
    Private Sub RepForm_FormClosed(eventSender As Object, eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SaveSettings()
        Shutdown(False)
    End Sub

    ''' <summary>
    ''' Opens the online manual through ShowPage.
    ''' </summary>
    Public Sub mInstructions_Click(eventSender As Object, eventArgs As System.EventArgs) Handles mInstructions.Click
        ShowPage("http://www.softwarehouse.example/content/textcrawler/manual")
    End Sub


    Public Sub mOpts_Click(eventSender As Object, eventArgs As System.EventArgs) Handles mOpts.Click
        frmOptions.ShowDialog()
    End Sub

    Public Sub mRETest_Click(eventSender As Object, eventArgs As System.EventArgs) Handles mRETest.Click
        If RegExTestFrm.Visible Then
            RegExTestFrm.BringToFront()
        Else
            RegExTestFrm.Show()
        End If

    End Sub

    Public Sub mViewExtrWin_Click(eventSender As Object, eventArgs As System.EventArgs) Handles mViewExtrWin.Click

        If ScratchPadFrm.Visible Then
            ScratchPadFrm.BringToFront()
        Else
            ScratchPadFrm.Show()
        End If


    End Sub

    Private Sub OptBtn_Click(Sender As Object, e As System.EventArgs) Handles OptBtn.Click
        frmOptions.ShowDialog()
    End Sub


    ''' <summary>
    ''' The logo opens the product home page through ShowPage.
    ''' </summary>
    Private Sub Picture2_Click(eventSender As Object, eventArgs As System.EventArgs) Handles LogoPic.Click
        ShowPage("http://www.softwarehouse.example")
    End Sub

    ''' <summary>
    ''' Seeds the folder dialog with the current base path. The dialog's result isn't checked: on
    ''' Cancel, SelectedPath keeps the seeded value, so StartDir gets its own text back.
    ''' LastFolderSel tracks the last folder written here.
    ''' </summary>
    Private Sub FolderButton_Click(Sender As Object, e As System.EventArgs) Handles FolderButton.Click
        'User selects folder for base path
        Try


            With FolderBrowserDialog1
                .Description = "Please select base folder for search:"
                .SelectedPath = StartDir.Text
                .ShowNewFolderButton = False
                .ShowDialog()
            End With
            If Not FolderBrowserDialog1.SelectedPath = Nothing Then
                StartDir.Text = FolderBrowserDialog1.SelectedPath
                LastFolderSel = FolderBrowserDialog1.SelectedPath
            End If
        Catch
            MsgBox("Error selecting folder.")
            Exit Sub
        End Try
    End Sub


    Private Sub ListView1_DoubleClick(eventSender As Object, eventArgs As System.EventArgs) Handles ListView1.DoubleClick

        ' Toggles the focused row's mark before opening the selected files.
        ListView1.FocusedItem.Checked = Not ListView1.FocusedItem.Checked

        OpenSelectedExternally("")

    End Sub
    ''' <summary>
    ''' Opens every selected file. An empty ExternalApp means the double-click settings apply:
    ''' either the file's associated program, or DblClick_App with a parameter template. Otherwise
    ''' ExternalApp is started with the file path as its argument. Each file's failure is reported
    ''' on its own, and the loop goes on.
    ''' </summary>
    Public Sub OpenSelectedExternally(ExternalApp As String)

        Dim ProgItems As ListView.SelectedListViewItemCollection
        Dim ProgItem As System.Windows.Forms.ListViewItem
        Dim FullPth As String

        Try
            If ListView1.Items.Count = 0 Then Exit Sub
            ' Ten or more selected files need confirmation before that many processes are started.
            If ListView1.SelectedItems.Count > 9 Then
                If MsgBox("You are about to open a lot of files in an external program. Continue?", MsgBoxStyle.OkCancel, "Open Multiple Files") = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If


            ProgItems = ListView1.SelectedItems
            For Each ProgItem In ProgItems


                ' The full path is the row's folder, taken from subitem 1, joined with the file
                ' name.
                FullPth = Path.Combine(ProgItem.SubItems(1).Text, ProgItem.Text)

                If FullPth = "" Then Exit Sub


                Try
                    If ExternalApp = "" Then
                        If DblClick_Default = True Then
                            Dim StartInfo As New System.Diagnostics.ProcessStartInfo(FullPth)
                            System.Diagnostics.Process.Start(StartInfo)

                        Else

                            ' The template's [Line] and [File] tokens are replaced with the row's
                            ' line number, from the Tag of subitem 2, and the full path. For
                            ' example, "-n[Line] "[File]"" with Tag 12 and C:\a\b.txt gives -n12
                            ' "C:\a\b.txt". Any quoting comes only from the template.
                            Dim StartInfo As New System.Diagnostics.ProcessStartInfo(DblClick_App)

                            Dim Params As String = DblClick_Params


                            Dim LineNbr As Integer = ProgItem.SubItems(2).Tag

                            Params = Params.Replace("[Line]", LineNbr)
                            Params = Params.Replace("[File]", FullPth)

                            StartInfo.Arguments = Params
                            System.Diagnostics.Process.Start(StartInfo)

                        End If
                    Else
                        Dim StartInfo As New System.Diagnostics.ProcessStartInfo(ExternalApp)

                        StartInfo.Arguments = FullPth
                        System.Diagnostics.Process.Start(StartInfo)

                    End If
                Catch Ex As Exception
                    MsgBox("Error opening file " & FullPth & " : " & Ex.Message)
                End Try

            Next
        Catch ex As Exception
            MsgBox("Error opening files: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sorts the results by the clicked column through the shared sorter, and reports a failure
    ''' instead of throwing.
    ''' </summary>
    Private Sub ListView1_ColumnClick(eventSender As Object, eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        Try
            ListViewColSorter.SortMyListView(ListView1, eventArgs.Column, False, True)
        Catch
            MsgBox("Error sorting list")
        End Try


    End Sub
    ''' <summary>
    ''' Writes the results list as CSV. The header row is the column titles joined by commas,
    ''' without quoting, and each item follows on its own line.
    ''' </summary>
    Public Sub mExportMatch_Click(eventSender As Object, eventArgs As System.EventArgs) Handles mExportMatch.Click
        Dim iFileNum As Short
        Dim i As Integer, j As Integer
        Try


            If ListView1.Items.Count = 0 Then
                MsgBox("No Results to Export.")
                Exit Sub
            End If

            With SaveFileDialog1
                .Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*"
                .CheckPathExists = True
                .OverwritePrompt = True
            End With

            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' FreeFile reserves an unused file number. A failure after it was taken is caught
                ' below, where the file is closed if a number was obtained.
                iFileNum = FreeFile()
                FileOpen(iFileNum, SaveFileDialog1.FileName, OpenMode.Output)
                For i = 0 To ListView1.Columns.Count - 1
                    Print(iFileNum, ListView1.Columns.Item(i).Text)
                    If i < ListView1.Columns.Count - 1 Then Print(iFileNum, ",")
                Next
                PrintLine(iFileNum, "")

                ' Each row is the item text followed by each subitem, with a comma before every
                ' subitem. Each field is quoted, with its own quotes doubled, so a comma or quote
                ' in a name keeps to its column.
                For i = 0 To ListView1.Items.Count - 1
                    Print(iFileNum, """" & ListView1.Items.Item(i).Text.Replace("""", """""") & """")
                    For j = 1 To ListView1.Items.Item(i).SubItems.Count - 1
                        Print(iFileNum, ",""" & ListView1.Items.Item(i).SubItems.Item(j).Text.Replace("""", """""") & """")
                    Next j
                    PrintLine(iFileNum, "")
                Next

                FileClose(iFileNum)
                MsgBox(SaveFileDialog1.FileName & " log file created.", MsgBoxStyle.Information)

            End If
        Catch Ex As Exception
            If iFileNum > 0 Then FileClose(iFileNum)
            MsgBox("Error exporting log file: " & Ex.Message)
        End Try



    End Sub

    ''' <summary>
    ''' Only sets the shared StopOperation flag; nothing here halts work directly, so any running
    ''' operation has to check the flag.
    ''' </summary>
    Private Sub StopBtn_Click(Sender As Object, e As System.EventArgs) Handles StopBtn.Click
        StopOperation = True
    End Sub

#Region " Context Menu "
    Private Sub ViewExecuteFileToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ViewExecuteFileToolStripMenuItem.Click
        OpenSelectedExternally("")
    End Sub

    ''' <summary>
    ''' Opens the shell properties window for the focused file, owned by this form's handle.
    ''' </summary>
    Private Sub PropertiesToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles PropertiesToolStripMenuItem.Click
        Try


            Dim FullPth As String = Path.Combine(ListView1.FocusedItem.SubItems(1).Text, ListView1.FocusedItem.Text)
            If FullPth = "" Then Exit Sub
            PropertiesShell.ShowProperties(FullPth, Me.Handle)
        Catch ex As Exception
            MsgBox("Properties Error")
        End Try
    End Sub

    ''' <summary>
    ''' Previews one file with the current find and replace input. SetUpInputs fills the arrays and
    ''' returns False to abort. The preview reads index 1, so the first find/replace pair is
    ''' expected there, not at index 0.
    ''' </summary>
    Private Sub PreviewRepToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles PreviewRepToolStripMenuItem.Click
        Try



            If ListView1.SelectedItems.Count = 1 Then
                Dim Finds(0) As String
                Dim Reps(0) As String
                Dim Opts(0) As RegexOptions

                If SetUpInputs(Finds, Reps, Opts) = False Then Exit Sub


                Preview_Text.ShowPreview(Finds(1), Reps(1), Opts(1))
            End If
        Catch ex As Exception

            MsgBox("Preview Error")
        End Try

    End Sub

    ''' <summary>
    ''' Sends the focused file's full path to the scratchpad replace preview.
    ''' </summary>
    Private Sub PrevReplaceScratchToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles PrevReplaceScratchToolStripMenuItem.Click
        Try


            Dim FullPth As String = Path.Combine(ListView1.FocusedItem.SubItems(1).Text, ListView1.FocusedItem.Text)
            If FullPth = "" Then Exit Sub
            Preview_Text.PreviewReplaceInScratchpad(FullPth)
        Catch ex As Exception
            MsgBox("Preview Error")
        End Try

    End Sub

    ''' <summary>
    ''' Asks for a program and stores its path in LastOWFile before opening the selection with it.
    ''' That stored path also makes the right-click menu show the quick open-with item next time,
    ''' and it seeds this dialog's start folder.
    ''' </summary>
    Private Sub OpenWithToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles OpenWithToolStripMenuItem.Click
        Dim FullPth As String = Path.Combine(ListView1.FocusedItem.SubItems(1).Text, ListView1.FocusedItem.Text)
        If FullPth = Nothing Then Exit Sub

        With OpenFileDialog1
            .FileName = ""
            .Filter = "Applications (*.exe)|*.exe"
            .Title = "Select Application to open file"
            .InitialDirectory = LastOWFile
            .CheckFileExists = True
        End With
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            If Not OpenFileDialog1.FileName = Nothing Then
                LastOWFile = OpenFileDialog1.FileName
                OpenSelectedExternally(LastOWFile)


            End If
        End If


    End Sub

    ''' <summary>
    ''' Reopens the selected files with the program chosen last, without asking again.
    ''' </summary>
    Private Sub OpenWithFooexeToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles OpenWithFooexeToolStripMenuItem.Click
        OpenSelectedExternally(LastOWFile)

    End Sub

    ''' <summary>
    ''' Starts Explorer with "/e,/select," and the quoted path, so the file's folder opens with that
    ''' file highlighted.
    ''' </summary>
    Private Sub OpenContainingFolderInExplorerToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles OpenContainingFolderInExplorerToolStripMenuItem.Click
        Try


            Dim FullPth As String = Path.Combine(ListView1.FocusedItem.SubItems(1).Text, ListView1.FocusedItem.Text)
            If FullPth = "" Then Exit Sub
            Dim StartInfo As New System.Diagnostics.ProcessStartInfo
            With StartInfo
                .FileName = "explorer"
                .UseShellExecute = True
                .WindowStyle = ProcessWindowStyle.Normal
                .Arguments = String.Format("/e,/select,""{0}""", FullPth)
            End With
            System.Diagnostics.Process.Start(StartInfo)
        Catch ex As Exception
            MsgBox("Error opening Folder in Windows Explorer.", MsgBoxStyle.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Marks every selected row. It then enables and ticks the marked-files-only box, which through
    ''' its CheckStateChanged handler locks TabControl1.
    ''' </summary>
    Private Sub MarkAllSelectedToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles MarkAllSelectedToolStripMenuItem.Click
        Dim I As Integer
        With ListView1
            For I = 0 To .Items.Count - 1
                If .Items.Item(I).Selected = True Then
                    .Items.Item(I).Checked = True
                End If

            Next
        End With
        MarkedChk.Enabled = True
        MarkedChk.CheckState = System.Windows.Forms.CheckState.Checked

    End Sub

#End Region


#End Region


End Class
