' Holds a scratch text area whose lines can be cleaned up in place by one of four actions, picked
' from a combo box and run with the Go button. Each action reads ExtTxt.Lines, builds the new
' text, clears the box and appends the result, showing progress through the status strip and the
' wait cursor. Lines are rejoined with CrLf and no trailing line break. Closing the form hides it
' unless ShuttingDown is set, so its text stays between showings, and Save writes the box out as
' plain text.
Option Strict Off
Option Explicit On

Friend Class ScratchPadFrm
	Inherits System.Windows.Forms.Form

    Private Sub ScratchPadFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Add actions to combobox:
        With ActionsList.Items
            ' The order in which items are added here fixes their indices, and GoActionBtn_Click
            ' maps those indices to actions, so the two must be kept in step.
            .Add("Remove Duplicate Lines")
            .Add("Remove White Space")
            .Add("Sort Ascending")
            .Add("Sort Descending")
        End With
        ' Preselect the first action so that Go has something to run from the start.
        ActionsList.SelectedIndex = 0
    End Sub


    Private Sub Clearbutton_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles ClearButton.Click
        ExtTxt.Text = ""
    End Sub

    Private Sub ExtractForm_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        ' Controls are resized only while the form is wider than 430 or taller than 300 pixels;
        ' below that they keep the size they last had.
        If Me.Width > 430 Then
            ExtTxt.Width = Me.Width - 20
            HideBtn.Left = Me.Width - 80
        End If
        If Me.Height > 300 Then
            ExtTxt.Height = Me.Height - 100
        End If
    End Sub

    Private Sub ExtractForm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling the close and hiding instead keeps the form and its text alive; the close
        ' goes ahead only when ShuttingDown is True.
        If Not ShuttingDown Then
            eventArgs.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub HideBtn_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles HideBtn.Click
        Me.Hide()
    End Sub

    Private Sub SaveBtn_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles SaveBtn.Click

        With SaveFileDialog1
            .Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
            .Title = "Save Text"
            .OverwritePrompt = True
            .CheckPathExists = True
            .SupportMultiDottedExtensions = True
        End With
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If SaveFileDialog1.FileName <> "" Then
                ' PlainText drops any rich formatting and writes just the characters.
                ExtTxt.SaveFile(SaveFileDialog1.FileName, RichTextBoxStreamType.PlainText)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the first occurrence of each line in its original order and drops later exact matches,
    ''' scanning the kept lines one by one for each input line; for input a, b, a, a the kept lines
    ''' are a, b and RemovedCount is 2.
    ''' </summary>
    Private Sub RemoveDupeLines()

        Try
            Dim KeptLines() As String
            Dim cnt As Integer
            Dim IsNewLine As String
            Dim StoredLine, CurrentLine As String
            Dim RemovedCount As Integer

            ' clear vars
            KeptLines = Nothing
            RemovedCount = 0

            ' set cursor
            Me.Cursor = Cursors.WaitCursor

            ' set up progress bar
            With ToolStripProgressBar1
                .Step = 1
                .Maximum = ExtTxt.Lines.Length
                .Value = 0
                .Visible = True
            End With

            ' set cleaning status
            ToolStripStatusLabel1.Text = "Cleaning Duplicates..."
            Me.Refresh()

            ' store final array in a temp array
            For Each CurrentLine In ExtTxt.Lines
                ' assume this line is not in the list
                IsNewLine = "True"
                ' search final array for lines
                If Not (KeptLines) Is Nothing Then
                    For Each StoredLine In KeptLines
                        If (StoredLine = CurrentLine) Then
                            IsNewLine = "False"
                            RemovedCount = RemovedCount + 1
                            Exit For
                        End If
                    Next
                End If
                ' a new line is added to the final array
                If (IsNewLine) Then
                    ' IsNewLine is a String, so with Option Strict Off the If converts "True" or
                    ' "False" to Boolean; the array grows by one slot per kept line, and cnt is
                    ' the next free index.
                    ReDim Preserve KeptLines(cnt)
                    KeptLines(cnt) = CurrentLine
                    cnt = cnt + 1
                End If
                ToolStripProgressBar1.PerformStep()
            Next CurrentLine

            ' clear the text in text area and re-create
            ExtTxt.Clear()
            ToolStripProgressBar1.Value = 0

            ToolStripStatusLabel1.Text = "Repopulating Text..."
            Me.Refresh()

            ' KeptLines stays Nothing only when the box had no lines, and then the box is left
            ' empty.
            If Not (KeptLines Is Nothing) Then
                ToolStripProgressBar1.Maximum = UBound(KeptLines)
                For cnt = 0 To UBound(KeptLines)
                    ExtTxt.AppendText(KeptLines(cnt))
                    '        For Lines API
                    If cnt < UBound(KeptLines) Then
                        ' A CrLf goes between lines but not after the last, so no empty line is
                        ' added at the end.
                        ExtTxt.AppendText(vbCrLf)
                    End If
                    ToolStripProgressBar1.PerformStep()
                Next
            End If

            ToolStripStatusLabel1.Text = RemovedCount & " line(s) removed."
            Me.Cursor = Cursors.Default

            ToolStripProgressBar1.Visible = False

        Catch ex As Exception
            MsgBox("Error in Remove duplicate lines: " & ex.Message)
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Sorts the lines with ArrayList's default comparer, then reverses the whole list for
    ''' descending order; for lines b, a, c the ascending result is a, b, c and the descending
    ''' result is c, b, a. Duplicates and blank lines are kept.
    ''' </summary>
    Private Sub Sort(ByVal Descending As Boolean)

        Try
            Dim c As Integer
            Dim arrNEW As ArrayList
            Dim CurrentLine As String
            Dim CurrentLine2 As String
            Dim txt As String

            Me.Cursor = Cursors.WaitCursor
            ToolStripStatusLabel1.Text = "Sorting..."
            Me.Refresh()

            arrNEW = New ArrayList
            ' store final array in a temp array
            For Each CurrentLine In ExtTxt.Lines
                arrNEW.Add(CurrentLine)
            Next CurrentLine

            ' sort
            arrNEW.Sort()
            If Descending Then
                arrNEW.Reverse()
            End If

            ' clear the text in text area and re-create
            ExtTxt.Clear()
            c = 0
            txt = ""
            Dim CountIdx As Integer = arrNEW.Count

            For Each CurrentLine2 In arrNEW
                c = c + 1
                txt = txt & CurrentLine2
                ' c counts the lines written so far, so the separator is skipped after the last
                ' one.
                If c < CountIdx Then
                    txt = txt & vbCrLf
                End If
            Next
            ExtTxt.AppendText(txt)

        Catch ex As Exception
            MsgBox("Error in Sort: " & ex.Message)
        End Try

        ' This runs after the Try, so the cursor is restored and the status is set whether or not
        ' the sort failed.
        Me.Cursor = Cursors.Default
        ToolStripStatusLabel1.Text = "Sorting Complete."
    End Sub

    ''' <summary>
    ''' Removes every tab anywhere in a line, trims leading and trailing spaces, and drops lines
    ''' left empty; a line made of a tab, two spaces and "foo bar " becomes "foo bar".
    ''' </summary>
    Private Sub RemoveWhiteSpace()

        Try
            Dim CurrentLine, txt As String

            txt = ""
            Me.Cursor = Cursors.WaitCursor
            ToolStripStatusLabel1.Text = "Removing Whitespace..."
            Me.Refresh()

            For Each CurrentLine In ExtTxt.Lines
                CurrentLine = Replace(CurrentLine, Chr(9), "")
                CurrentLine = Trim(CurrentLine)
                If Len(CurrentLine) > 0 Then
                    ' The separator is written before each kept line except the first, so the text
                    ' has no leading or trailing break.
                    If Len(txt) > 0 Then
                        txt = txt & vbCrLf
                    End If
                    txt = txt & CurrentLine
                End If
            Next CurrentLine

            ExtTxt.Clear()
            ExtTxt.AppendText(txt)

        Catch ex As Exception
            MsgBox("Error in Sort: " & ex.Message)
        End Try

        Me.Cursor = Cursors.Default
        ToolStripStatusLabel1.Text = "Whitespace removed."
    End Sub

    Private Sub GoActionBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoActionBtn.Click

        ' Indices follow the order the items were added in ScratchPadFrm_Load; any other index
        ' does nothing.
        Select Case ActionsList.SelectedIndex
            Case 0
                RemoveDupeLines()
            Case 1
                RemoveWhiteSpace()
            Case 2
                Sort(False)
            Case 3
                Sort(True)
        End Select

    End Sub

End Class
