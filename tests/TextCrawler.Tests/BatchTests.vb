Imports TextCrawler

''' <summary>The Batch Editor (the task list, MainForm) as RepForm opens it, and the batch run it feeds.</summary>
Public Class BatchTests

    <Fact>
    Public Sub BatchReplaceAppliesTheCheckedPairsOfTheEditor()
        Dim Form = Fixture.Main()
        Dim Folder = Fixture.MakeFolder("a.txt", "The cat sat on the mat. A mate.", "b.txt", "Colour and color")
        Form.StartDir.Text = Folder
        Form.FilterCombo.Text = "*.txt"
        Form.TabControl1.SelectedIndex = 0
        Editing(Sub() Form.mBatch.PerformClick(),
            Sub(Editor)
                AddTask(Editor, "cat", "dog")
                AddTask(Editor, "colou?r", "hue")
                AddTask(Editor, "mat.", "rug!", Literal:=True)
                AddTask(Editor, "sat", "stood")
                Editor.lvTasks.Items(3).Checked = False
                Editor.btnOk.PerformClick()
            End Sub)
        Assert.True(Form.Enabled, "the main window stays disabled after OK")
        Assert.Equal(3, Form.TabControl2.SelectedIndex)
        Fixture.Answering(DialogResult.Yes, Sub() Form.RepBtn.PerformClick())
        Assert.Equal("The dog sat on the rug! A mate.", File.ReadAllText(Path.Combine(Folder, "a.txt")))
        Assert.Equal("hue and hue", File.ReadAllText(Path.Combine(Folder, "b.txt")))
    End Sub

    <Fact>
    Public Sub SavedTaskListLoadsBackAsItWas()
        Dim FilePath = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".ttx")
        Dim Saved, Loaded As String
        Dim CountAfterNew As Integer
        Fixture.Main().TabControl2.SelectedIndex = 3
        Editing(Sub() Fixture.Main().Button2.PerformClick(),
            Sub(Editor)
                AddTask(Editor, "cat", "dog")
                Editor.txtFindDescr.Text = "a note"
                AddTask(Editor, "mat.", "rug!", Literal:=True)
                Editor.lvTasks.Items(0).Checked = False
                Saved = Rows(Editor)
                Typing(FilePath, Sub() Editor.btnSave.PerformClick())
                Editor.btnClear.PerformClick()
                CountAfterNew = Editor.lvTasks.Items.Count
                Typing(FilePath, Sub() Editor.btnLoad.PerformClick())
                Loaded = Rows(Editor)
                Editor.btnCancel.PerformClick()
            End Sub)
        Assert.Equal(0, CountAfterNew)
        Assert.Equal(Saved, Loaded)
    End Sub

    <Fact>
    Public Sub EditorRefusesAnEmptyFindAndAnInvalidExpression()
        Dim Empty, Invalid As List(Of String)
        Dim Count As Integer
        Editing(Sub() Fixture.Main().mBatch.PerformClick(),
            Sub(Editor)
                Empty = Fixture.Answering(DialogResult.OK, Sub() AddTask(Editor, "", "x"))
                AddTask(Editor, "(", "x")
                Invalid = Fixture.Answering(DialogResult.OK, Sub() Editor.btnOk.PerformClick())
                Count = Editor.lvTasks.Items.Count
                Editor.btnCancel.PerformClick()
            End Sub)
        Assert.Contains(Empty, Function(s) s.Contains("You need to add something to find."))
        Assert.Contains(Invalid, Function(s) s.Contains("Task 0 contains an invalid expression."))
        Assert.Equal(1, Count)
    End Sub

    ''' <summary>
    ''' Runs Open, which shows the editor as a dialog; once it is up, empties its list (New) and
    ''' runs Work in it, which closes it. A failure in Work, or a window still open after five
    ''' seconds, closes it too and fails here.
    ''' </summary>
    Private Shared Sub Editing(ByVal Open As Action, ByVal Work As Action(Of MainForm))
        Dim Editor = TextCrawler.My.MyProject.Forms.MainForm
        Dim Ticks As Integer
        Dim Failure As Exception = Nothing
        Dim Driver As New Timer With {.Interval = 50}
        AddHandler Driver.Tick,
            Sub()
                If Not Editor.Modal Then Return
                Ticks += 1
                If Ticks = 1 Then
                    Try
                        Fixture.Answering(DialogResult.Yes, Sub() Editor.btnClear.PerformClick())
                        Work(Editor)
                    Catch ex As Exception
                        Failure = ex
                        Editor.Hide()
                    End Try
                ElseIf Ticks = 100 Then
                    Failure = New TimeoutException("a window stayed open")
                    For Each Window As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                        Window.Hide()
                    Next
                End If
            End Sub
        Driver.Start()
        Open()
        Driver.Dispose()
        Assert.True(Ticks > 0, "the editor did not open")
        If Failure IsNot Nothing Then Throw Failure
    End Sub

    ''' <summary>Fills the editor's panel with one plain text task and presses Add.</summary>
    Private Shared Sub AddTask(ByVal Editor As MainForm, ByVal Find As String, ByVal Replace As String, Optional ByVal Literal As Boolean = False)
        Editor.cbMatchCase.Checked = Not Literal
        Editor.txtFind.Text = Find
        Editor.txtReplace.Text = Replace
        Editor.btnAdd.PerformClick()
    End Sub

    Private Shared Function Rows(ByVal Editor As MainForm) As String
        Return String.Join("|", Editor.lvTasks.Items.Cast(Of ListViewItem)().Select(
            Function(i) i.Checked & ":" & String.Join(",", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Take(6).Select(Function(s) s.Text))))
    End Function

End Class
