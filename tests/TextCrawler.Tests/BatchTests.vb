Imports TextCrawler

''' <summary>The Batch Editor (the task list, MainForm) as RepForm opens it, and the batch run it feeds.</summary>
Public Class BatchTests

    ''' <summary>
    ''' Five tasks are added. The fourth, "sat" to "stood", is then unchecked. The expected file
    ''' texts show what each task does: "colou?r" acts as a pattern and matches both "Colour" and
    ''' "color". "mat." changes only the exact "mat." and leaves "mate." alone. The unchecked "sat"
    ''' stays in a.txt.
    ''' </summary>
    <Fact>
    Public Sub BatchReplaceAppliesTheCheckedPairsOfTheEditor()
        Dim Form = Fixture.Main()
        Dim Folder = Fixture.MakeFolder("a.txt", "The cat sat on the mat. A mate.", "b.txt", "Colour and color", "c.txt", "dir=X")
        Form.StartDir.Text = Folder
        Form.FilterCombo.Text = "*.txt"
        Form.TabControl1.SelectedIndex = 0
        ' With "replace special characters" on, a doubled backslash is written once, not taken as a tab.
        MainMod.ReplaceSpecial = True
        Driving(Of MainForm)(
            Sub(Editor)
                ' Clearing first, with any box it shows answered Yes, makes Items(3) below the
                ' fourth task added here.
                Fixture.Answering(DialogResult.Yes, Sub() Editor.btnClear.PerformClick())
                AddTask(Editor, "cat", "dog")
                AddTask(Editor, "colou?r", "hue")
                AddTask(Editor, "mat.", "rug!", Literal:=True)
                AddTask(Editor, "sat", "stood")
                Editor.lvTasks.Items(3).Checked = False
                ' VB strings have no escapes, so this text really holds two backslashes. The
                ' expected "dir=C:\temp" in c.txt has one.
                AddTask(Editor, "X", "C:\\temp")
                Editor.btnOk.PerformClick()
            End Sub, Sub() Form.mBatch.PerformClick())
        ' OK must close the editor and give control back to RepForm. It leaves TabControl2 on page
        ' 3, the page the save test selects before opening the editor with Button2.
        Assert.True(Form.Enabled, "the main window stays disabled after OK")
        Assert.Equal(3, Form.TabControl2.SelectedIndex)
        ' RepBtn runs the batch, and its confirmation is answered Yes.
        Fixture.Answering(DialogResult.Yes, Sub() Form.RepBtn.PerformClick())
        ' This is reset before the asserts, so a failing comparison does not leave it on for later
        ' tests that share MainMod.
        MainMod.ReplaceSpecial = False
        Assert.Equal("The dog sat on the rug! A mate.", File.ReadAllText(Path.Combine(Folder, "a.txt")))
        Assert.Equal("hue and hue", File.ReadAllText(Path.Combine(Folder, "b.txt")))
        Assert.Equal("dir=C:\temp", File.ReadAllText(Path.Combine(Folder, "c.txt")))
    End Sub

    <Fact>
    Public Sub SavedTaskListLoadsBackAsItWas()
        Dim FilePath = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".ttx")
        Dim Saved, Loaded As String
        ' This starts at -1, so an editor that never opened fails the first assert instead of
        ' passing with 0.
        Dim CountAfterNew As Integer = -1
        Fixture.Main().TabControl2.SelectedIndex = 3
        Driving(Of MainForm)(
            Sub(Editor)
                AddTask(Editor, "cat", "dog")
                Editor.txtFindDescr.Text = "a note"
                AddTask(Editor, "mat.", "rug!", Literal:=True)
                ' Rows records each row's Checked state, so an unchecked row that comes back
                ' checked would make Saved and Loaded differ.
                Editor.lvTasks.Items(0).Checked = False
                Saved = Rows(Editor)
                ' Typing puts FilePath into the save dialog and accepts it.
                Typing(FilePath, Sub() Editor.btnSave.PerformClick())
                ' The count taken after clearing must be 0, which shows that the rows compared
                ' below come from the file.
                Editor.btnClear.PerformClick()
                CountAfterNew = Editor.lvTasks.Items.Count
                Typing(FilePath, Sub() Editor.btnLoad.PerformClick())
                Loaded = Rows(Editor)
                ' Cancel closes the modal editor, so the Driving call can return.
                Editor.btnCancel.PerformClick()
            End Sub, Sub() Fixture.Main().Button2.PerformClick())
        Assert.Equal(0, CountAfterNew)
        Assert.Equal(Saved, Loaded)
    End Sub

    <Fact>
    Public Sub EditorRefusesAnEmptyFindAndAnInvalidExpression()
        Dim Empty, Invalid As List(Of String)
        Dim Count As Integer
        Driving(Of MainForm)(
            Sub(Editor)
                Fixture.Answering(DialogResult.Yes, Sub() Editor.btnClear.PerformClick())
                ' An empty find is refused when Add is pressed. The message box text is collected
                ' so it can be checked.
                Empty = Fixture.Answering(DialogResult.OK, Sub() AddTask(Editor, "", "x"))
                ' "(" is an unbalanced regular expression, but Add accepts it. Count ends at 1,
                ' the "(" task alone. The error appears only on OK, which numbers the task from 0.
                AddTask(Editor, "(", "x")
                Invalid = Fixture.Answering(DialogResult.OK, Sub() Editor.btnOk.PerformClick())
                Count = Editor.lvTasks.Items.Count
                ' OK refused the list and left the editor open, so Cancel closes it.
                Editor.btnCancel.PerformClick()
            End Sub, Sub() Fixture.Main().mBatch.PerformClick())
        Assert.Contains(Empty, Function(s) s.Contains("You need to add something to find."))
        Assert.Contains(Invalid, Function(s) s.Contains("Task 0 contains an invalid expression."))
        Assert.Equal(1, Count)
    End Sub

    ''' <summary>Fills the editor's panel with one plain text task and presses Add.</summary>
    Private Shared Sub AddTask(ByVal Editor As MainForm, ByVal Find As String, ByVal Replace As String, Optional ByVal Literal As Boolean = False)
        ' The parameter named Literal only drives cbMatchCase. Literal:=True leaves the box
        ' unchecked, which is how the batch test's "mat." task ends up matched as plain text.
        Editor.cbMatchCase.Checked = Not Literal
        Editor.txtFind.Text = Find
        Editor.txtReplace.Text = Replace
        Editor.btnAdd.PerformClick()
    End Sub

    ''' <summary>
    ''' Each row becomes its Checked value, a colon and its first six subitem texts (the item's own
    ''' text first) joined by commas. Rows are joined by "|", for example "False:x,y|True:z,w".
    ''' </summary>
    Private Shared Function Rows(ByVal Editor As MainForm) As String
        Return String.Join("|", Editor.lvTasks.Items.Cast(Of ListViewItem)().Select(
            Function(i) i.Checked & ":" & String.Join(",", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Take(6).Select(Function(s) s.Text))))
    End Function

End Class
