Imports System.IO

Partial Friend Class RepForm
    Inherits System.Windows.Forms.Form

    'This window used to display zoomed text from front screen
    'used as type of moving tooltip

#Region "Marked files"

    'unmark or mark multiple selected items (if any selected)
    Private Sub UnmarkAllSelectedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnmarkAllSelectedToolStripMenuItem.Click

        Dim i As Integer
        Dim bfound = False

        With ListView1

            ' The checked test runs after the selected item is unchecked, so bfound is True only
            ' if some item stays marked. An empty list leaves MarkedChk disabled.
            For i = 0 To ListView1.Items.Count - 1
                If ListView1.Items(i).Selected Then
                    'unchecks event
                    ListView1.Items(i).Checked = False
                End If
                If ListView1.Items(i).Checked Then
                    bfound = True
                End If
            Next

        End With

        If bfound = False Then
            MarkedChk.Enabled = False
        Else
            MarkedChk.Enabled = True
        End If

    End Sub

    'mark/unmark right-clicked file
    Private Sub MarkFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarkFileToolStripMenuItem.Click
        Dim i As Integer
        Dim bfound = False
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        i = ListView1.FocusedItem.Index
        If i >= 0 Then
            ' i still holds the focused index here. The loop below reuses i only after the focused
            ' item has been unchecked.
            If ListView1.Items(i).Checked = True Then
                'uncheck kills event
                ListView1.Items(i).Checked = False

                'find out if another item is still checked
                For i = 0 To ListView1.Items.Count - 1
                    If ListView1.Items(i).Checked Then
                        bfound = True
                        Exit For
                    End If
                Next

                ' Unmarking only disables MarkedChk when no marks remain. Its check state is not
                ' changed. Marking, below, always enables and checks it.
                If bfound = False Then
                    MarkedChk.Enabled = False
                End If
            Else
                ListView1.Items(i).Checked = True
                MarkedChk.Enabled = True
                MarkedChk.CheckState = CheckState.Checked
            End If
        End If
    End Sub

    Private Sub InvertMarkedFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvertMarkedFilesToolStripMenuItem.Click
        Dim i As Integer
        Dim bfound = False

        With ListView1
            For i = 0 To ListView1.Items.Count - 1
                ' After inverting, the marked items are exactly those that were unmarked before,
                ' so bfound (set only when an item turns on) is True only when any item ends up
                ' marked.
                If ListView1.Items(i).Checked = True Then
                    ListView1.Items(i).Checked = False
                Else
                    ListView1.Items(i).Checked = True
                    bfound = True

                End If
            Next
        End With

        If bfound = False Then
            MarkedChk.Enabled = False
        Else
            MarkedChk.Enabled = True
        End If
    End Sub
#End Region

#Region "Input path and file cache logic"
    'will cause a full rescan of directory

    Private Sub StartDir_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles StartDir.DragDrop
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                ' GetData returns Object. This assignment relies on implicit conversion to a
                ' string array.
                Dim strFiles() As String = e.Data.GetData(DataFormats.FileDrop)
                Dim strNewPaths As String = ""
                Dim strFile As String

                'loop thru each dropped file/path
                'only extracts directories
                For Each strFile In strFiles
                    If IO.Directory.Exists(strFile) Then
                        ' Folders are joined with "|", e.g. dropping C:\a and C:\b gives
                        ' "C:\a|C:\b". If only files are dropped, the text becomes "".
                        If strNewPaths <> "" Then strNewPaths = strNewPaths & "|"
                        strNewPaths = strNewPaths & strFile
                    End If
                Next

                'insert into dir combo
                StartDir.Text = strNewPaths
                ' Set here as well as in TextChanged, because assigning the same text again raises
                ' no TextChanged and the cache must still be rebuilt after a drop.
                FileCacheValid = False
            End If
        Catch
            MsgBox("Error dropping data")
        End Try
    End Sub


    Private Sub StartDir_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles StartDir.DragOver
        ' Copy is offered for any dragged data. The drop handler ignores anything that is not a
        ' file drop.
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub StartDir_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles StartDir.SelectedIndexChanged
        ' Any change to folder, filter, exclude or subfolder settings marks the cached file list
        ' stale, so the next run rescans.
        FileCacheValid = False
    End Sub


    Private Sub StartDir_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles StartDir.TextChanged
        FileCacheValid = False
    End Sub


    Private Sub FilterCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
   Handles FilterCombo.SelectedIndexChanged

        FileCacheValid = False

    End Sub


    Private Sub FilterCombo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles FilterCombo.TextChanged
        FileCacheValid = False
    End Sub


    '-----------EXCLUDE CACHE FLUSH------------
    Private Sub ExcludeCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ExcludeCombo.SelectedIndexChanged
        FileCacheValid = False
    End Sub

    Private Sub ExcludeCombo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ExcludeCombo.TextChanged
        FileCacheValid = False
    End Sub

    Private Sub FileCacheChk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles FileCacheChk.CheckedChanged
        If FileCacheChk.CheckState = CheckState.Checked Then
            MainMod.UseFileCache = True
        Else
            MainMod.UseFileCache = False
        End If
        ' Switching the cache either way forces a rescan. Turning it on therefore never reuses a
        ' list built while it was off.
        FileCacheValid = False
    End Sub

#End Region


    Private Sub ShowLibBtn_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowLibBtn.Click

        'load the regex library box
        'load with current replace data

        RegExLibFrm.REtxt.Text = RE_FindCombo.Text
        RegExLibFrm.RepTxt.Text = RE_ReplaceCombo.Text

        RegExLibFrm.RE_CS_Chk.Checked = RE_CS_Chk.Checked
        RegExLibFrm.RE_Multi_Chk.Checked = RE_Multi_Chk.Checked
        RegExLibFrm.RE_SL_Chk.Checked = RE_SL_Chk.Checked

        ' Both are cleared before the dialog opens, so a selection left over from an earlier visit
        ' is never applied when the library is closed without choosing.
        RegExSel = Nothing
        RegExRep = Nothing
        RegExLibFrm.ShowDialog()

        'load in selected regex data
        If RegExSel <> Nothing Then

            If RegExLibFrm.RegExModeChk.Checked = True Then
                'load into regex mode
                RE_FindCombo.Text = RegExSel
                RE_ReplaceCombo.Text = RegExRep

                RE_CS_Chk.Checked = RegExLibFrm.RE_CS_Chk.Checked
                RE_Multi_Chk.Checked = RegExLibFrm.RE_Multi_Chk.Checked
                RE_SL_Chk.Checked = RegExLibFrm.RE_SL_Chk.Checked

            Else
                'load into standard replace mode
                FindText.Text = RegExSel
                RepText.Text = RegExRep

                ' In standard mode case sensitivity comes from the library's regex case box, and
                ' whole words from its own box.
                CaseSensChk.Checked = RegExLibFrm.RE_CS_Chk.Checked
                WholeWordsChk.Checked = RegExLibFrm.WholeWordsChk.Checked

                ' Only the standard branch switches tabs, to the first tab, where the fields just
                ' filled are.
                TabControl2.SelectedIndex = 0

            End If

        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        'load up the Batch dialog
        MainForm.ShowDialog()

    End Sub


    Sub SetControlsEnabled(ByVal isEnabled As Boolean)
        'this sub used to allow or disallow access
        'to main window controls (and disable edits when
        'working with other windows).

        'Used when setting whether other windows are visible
        OptBtn.Enabled = isEnabled
        ShowLibBtn.Enabled = isEnabled

        mnuFile.Enabled = isEnabled
        mView.Enabled = isEnabled
        mAbout.Enabled = isEnabled
        RTB1.Enabled = isEnabled
        ListView1.Enabled = isEnabled

        FindBtn.Visible = isEnabled
        ExtrBtn.Enabled = isEnabled
        ' On tab 2 the replace button is only disabled and its visibility is left as it was. This
        ' matches UpdateButtonStates, where tab 2 never allows replace.
        If TabControl2.SelectedIndex = 2 Then
            RepBtn.Enabled = False
        Else
            RepBtn.Visible = isEnabled
        End If

        'Toggle 'Stop Btn' visability (opposite of isEnabled)
        StopBtn.Visible = Not isEnabled

        ' Focus moves to the logo panel so it does not stay on a control that may just have been
        ' disabled or hidden.
        LogoPic.Focus()
        ' Repaints now, so the new states show even if a long task follows on this thread.
        Refresh()

    End Sub

    Private Sub FindText_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FindText.KeyUp
        If e.KeyCode = Keys.Enter Then
            'allows use of 'Enter' key to start search
            e.Handled = True
            ' Sender is Nothing here, while the fuzzy combo passes FindBtn. Code in findbtn_Click
            ' that reads sender sees the difference.
            findbtn_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub RE_FindCombo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RE_FindCombo.KeyUp
        If e.KeyCode = Keys.Enter Then
            'allows use of 'Enter' key to start search
            e.Handled = True
            findbtn_Click(Nothing, Nothing)
        End If

    End Sub


    Private Sub SelFileBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelFileBtn.Click
        'allow user to select single file to search/rep in

        Try
            Dim tstr As String = SingleFileNameCombo.Text

            With OpenFileDialog1

                'set start position
                .FileName = ""
                If tstr <> "" Then
                    ' A path ending in a separator has no file name. GetFileName gives "", and
                    ' e.g. "C:\data\" opens the dialog in C:\data.
                    If System.IO.Path.GetFileName(tstr) = "" Then
                        .InitialDirectory = System.IO.Path.GetDirectoryName(tstr)
                    ElseIf System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(tstr)) Then

                        'only use the file name if its folder exists
                        .FileName = tstr
                    End If
                End If

                'set the options
                .Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
                .Title = "Select input file"
                .Multiselect = False
                ' With this set, a returned name always refers to an existing file.
                .CheckFileExists = True

            End With

            'display file search box
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                If OpenFileDialog1.FileName <> "" Then

                    'add file to combo
                    SingleFileNameCombo.Text = OpenFileDialog1.FileName

                End If
            End If
        Catch
            MsgBox("Error selecting file.")
        End Try


    End Sub

    Private Sub RTB1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RTB1.KeyDown


    End Sub


    '-----------SCAN SUBS CHECKBOX------------
    Private Sub ScanSubsChk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
   Handles ScanSubsChk.CheckedChanged

        If ScanSubsChk.CheckState = CheckState.Checked Then
            MainMod.ScanSubs = True
        Else
            MainMod.ScanSubs = False
        End If
        ' Including subfolders changes which files qualify, so the cached list is dropped.
        FileCacheValid = False
    End Sub

    '-----------SCRATCH PAD------------
    Private Sub ScratchPadBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
   Handles ScratchPadBtn.Click

        If ScratchPadFrm.Visible Then
            ScratchPadFrm.BringToFront()
        Else
            ScratchPadFrm.Show()
        End If

    End Sub

    '-----------HomePage-------------
    Private Sub mweb_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles mweb.Click
        ShowPage("http://www.softwarehome.example")
    End Sub

    Private Sub mweb2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mweb2.Click
        ShowPage("http://www.softwarehome.example/content/textcrawler-2-2-version-check")
    End Sub

    Private Sub mDonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mDonate.Click
        ShowPage("http://www.softwarehome.example/content/textcrawler/donate")
    End Sub

    'Code to manage zoomtext frame
    Private Sub ShowZoomWindow(ByRef LinkedCombo As MyComboBox)

        Dim bNewWin As Boolean = False
        If RepZoomWin Is Nothing Then
            bNewWin = True
        Else
            ' An existing window is reused only if it edits the same combo and is still visible. A
            ' hidden one is replaced, and one linked to another combo is closed first.
            If RepZoomWin.LinkedControl Is LinkedCombo Then

                'linkedcontrol.text is updated every time linkedcontrol is re-entered
                'the zoomtext.edittext.text is updated every ontextchange

                If RepZoomWin.Visible = False Then
                    bNewWin = True
                Else
                    RepZoomWin.Activate()  'just make zoom window the focused window
                End If
            Else
                bNewWin = True
                If RepZoomWin.Visible = True Then
                    RepZoomWin.Close()
                End If
            End If
        End If


        ' After this point RepZoomWin is never Nothing, which the zoom button handlers rely on
        ' when they set its title right after the call.
        If bNewWin Then
            'show new window
            RepZoomWin = New ZoomText
            RepZoomWin.LinkedControl = LinkedCombo
            ' Shown owned by this form and modeless, so the main window stays usable while
            ' editing.
            RepZoomWin.Show(Me)
        End If

    End Sub

    Private Sub FindZoomBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindZoomBtn.Click
        ShowZoomWindow(FindText)
        RepZoomWin.Text = "Edit Find Text"

    End Sub


    Private Sub RE_FindZoomBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RE_FindZoomBtn.Click
        ShowZoomWindow(RE_FindCombo)
        RepZoomWin.Text = "Edit Regular Expression"
    End Sub

    Private Sub RE_RepZoomBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RE_RepZoomBtn.Click
        ShowZoomWindow(RE_ReplaceCombo)
        RepZoomWin.Text = "Edit Regular Expression Replace"
    End Sub

    Private Sub RepZoomBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepZoomBtn.Click
        ShowZoomWindow(RepText)
        RepZoomWin.Text = "Edit Replace Text"
    End Sub

    Private Sub UpdateZoomText(ByRef source As MyComboBox)
        'only update the zoomtext if the visible window is linked to the source

        If Not RepZoomWin Is Nothing Then
            ' Text flows one way here, from the combo to the zoom editor, and only to the editor
            ' that is both shown and linked to this combo.
            If RepZoomWin.Visible And RepZoomWin.LinkedControl Is source Then
                RepZoomWin.EditText.Text = source.Text
            End If
        End If

    End Sub

    Private Sub FindText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FindText.TextChanged
        UpdateZoomText(FindText)
    End Sub

    Private Sub RepText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepText.TextChanged
        UpdateZoomText(RepText)
    End Sub

    Private Sub RE_FindCombo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RE_FindCombo.TextChanged
        UpdateZoomText(RE_FindCombo)
    End Sub

    Private Sub RE_ReplaceCombo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RE_ReplaceCombo.TextChanged
        UpdateZoomText(RE_ReplaceCombo)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CharMapBtn.Click
        ' The button toggles the map, while the menu item only ever shows it.
        If ViewCharMap.Visible Then
            ViewCharMap.Hide()
        Else
            ViewCharMap.Show(Me)
        End If
    End Sub


    Private Sub CharacterMapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CharacterMapToolStripMenuItem.Click
        'load up character map
        If ViewCharMap.Visible = False Then
            ViewCharMap.Show(Me)
        End If
    End Sub


    Private Sub MultiFolderBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiFolderBtn.Click
        FolderViewer.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItemCopyFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemCopyFiles.Click
        'copy
        CopyFiles.ShowDialog()
    End Sub


    Private Sub ToolStripMenuItemCopyPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemCopyPath.Click
        'check there are files
        'run through selection and get full path+filename
        'use new line as separator
        Try
            If ListView1.Items.Count > 0 Then
                Dim FilePath As String
                Dim PathList As String = ""
                Dim SelItem As ListViewItem
                For Each SelItem In ListView1.SelectedItems
                    ' A newline goes between paths but not after the last one.
                    If PathList <> "" Then PathList = PathList & vbNewLine
                    ' SubItems(1) holds the folder and Text holds the file name, e.g. "C:\a" and
                    ' "b.txt" give "C:\a\b.txt". Only selected rows are copied, not marked ones.
                    FilePath = IO.Path.Combine(SelItem.SubItems(1).Text, SelItem.Text)
                    PathList = PathList & FilePath
                Next

                'copy to clipboard
                If PathList <> "" Then
                    ' Clipboard.SetText throws on an empty string, which is why the call is
                    ' guarded by PathList <> "".
                    Clipboard.SetText(PathList)
                End If

            End If
        Catch ex As Exception
            MsgBox("Error copying file name: " & ex.Message)
        End Try
    End Sub

    Private Sub FuzzyFindCombo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FuzzyFindCombo.KeyDown
        If e.KeyCode = Keys.Enter Then
            'allows use of 'Enter' key to start search
            findbtn_Click(FindBtn, Nothing)
            e.Handled = True
        End If
    End Sub

    'enables/disables the buttons according to tab 
    'and current batch/opts selected
    Sub UpdateButtonStates()

        'default enable
        FindBtn.Enabled = True
        ExtrBtn.Enabled = True
        RepBtn.Enabled = True

        'can't replace in some modes
        If TabControl2.SelectedIndex = 2 Then
            RepBtn.Enabled = False
        End If

        'batch mode with no batchFT
        If TabControl2.SelectedIndex = 3 Then
            'there are 3 errors that can disable batch mode
            'batch has no items
            'varible set linking to different batch 'BatchFT is nothing
            'linked batch has been loaded or modified
            If BatchFT Is Nothing = True Then
                FindBtn.Enabled = False
                ExtrBtn.Enabled = False
                RepBtn.Enabled = False
            End If
        End If
    End Sub

    Private Sub TabControl2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl2.SelectedIndexChanged
        UpdateButtonStates()
    End Sub

    'the replace mode selected the type of input/output 
    'EOL's are a changed, in and out
    'CARET RETURN is only used as input
    Private Sub ReplaceTypeCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReplaceTypeCombo.SelectedIndexChanged
        'delete replace text if CR are being deleted
        If ReplaceTypeCombo.SelectedIndex = 3 Or ReplaceTypeCombo.SelectedIndex = 4 Then
            ' The field is only disabled. Any text it holds is kept and reappears when another
            ' replace type is chosen.
            RepText.Enabled = False
            ReplaceLbl.Enabled = False
        Else
            RepText.Enabled = True
            ReplaceLbl.Enabled = True
        End If

    End Sub

    Private Sub FuzzyType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuzzyType.SelectedIndexChanged
        'levenstine has no tolerance setting (it's max edit distance is the length of the string - s length
        'The tolerance option is disabled
        If FuzzyType.SelectedIndex = 1 Then
            'Use Levenshtein tolerance setting - does not use tolerance box
            FuzzyTolCombo.Enabled = False
        Else
            FuzzyTolCombo.Enabled = True
        End If
    End Sub


End Class
