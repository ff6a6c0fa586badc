Imports TextCrawler

''' <summary>The match list's right-click menu, double-click and keys, after a Find, through RepForm's own handlers.</summary>
Public Class MatchListTests
    Implements IDisposable

    ''' <summary>The open settings, read as the main window loads and saved with the program's settings: each test puts them back.</summary>
    Private ReadOnly Saved As Object()

    ''' <summary>
    ''' Main runs first so the window's Load has read the settings before they are saved here.
    ''' Dispose writes them back after each test.
    ''' </summary>
    Public Sub New()
        Fixture.Main()
        Saved = {MainMod.DblClick_Default, MainMod.DblClick_App, MainMod.DblClick_Params, MainMod.LastOWFile}
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        MainMod.DblClick_Default = Saved(0)
        MainMod.DblClick_App = Saved(1)
        MainMod.DblClick_Params = Saved(2)
        MainMod.LastOWFile = Saved(3)
    End Sub

    ''' <summary>Runs a plain Find for Text over Folder, then selects the rows named in Selected (the first is focused).</summary>
    Private Function FindIn(ByVal Folder As String, ByVal Text As String, ParamArray Selected As String()) As RepForm
        ' RepForm is one shared instance, so every option a Find depends on is set here. Nothing
        ' is left over from an earlier test.
        Dim Form = Fixture.Main()
        Form.StartDir.Text = Folder
        Form.FilterCombo.Text = "*.txt"
        Form.TabControl1.SelectedIndex = 0
        Form.TabControl2.SelectedIndex = 0
        Form.ReplaceTypeCombo.SelectedIndex = 0
        Form.CaseSensChk.Checked = False
        Form.WholeWordsChk.Checked = False
        Form.MarkedChk.Checked = False
        ' This is on so files in subfolders, such as "sub/b.txt" in the copy tests, get rows too.
        Form.ScanSubsChk.Checked = True
        Form.FindText.Text = Text
        ' Any box the Find shows is closed with OK.
        Fixture.Answering(DialogResult.OK, Sub() Form.FindBtn.PerformClick())
        SelectRows(Form, Selected)
        Return Form
    End Function

    ''' <summary>Selects the rows named in Selected, and only those; the first is focused.</summary>
    Private Sub SelectRows(ByVal Form As RepForm, ParamArray Selected As String())
        For Each Item As ListViewItem In Form.ListView1.Items
            ' Rows are matched by Item.Text, the bare file name, so "b.txt" also names the row for
            ' sub/b.txt.
            Item.Selected = Selected.Contains(Item.Text)
        Next
        ' The focused row is the first selected one in list order, not necessarily the first name
        ' passed.
        If Selected.Length > 0 Then Form.ListView1.FocusedItem = Form.ListView1.SelectedItems(0)
    End Sub

    ''' <summary>Raises a control's own event (OnMouseUp, OnKeyUp...) as a user's mouse or key would.</summary>
    Private Sub Raise(ByVal Target As Control, ByVal Handler As String, ByVal Args As EventArgs)
        ' The protected On... method is looked up on Control, so Handler must be one of Control's
        ' methods that takes a single EventArgs. Invoking it runs the form's own handlers as real
        ' input would.
        GetType(Control).GetMethod(Handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Target, {Args})
    End Sub

    ''' <summary>Right-clicks the match list, which opens its menu, and clicks Item in it.</summary>
    Private Function MenuClick(ByVal Form As RepForm, ByVal Item As ToolStripMenuItem, Optional ByVal Answer As DialogResult = DialogResult.OK) As List(Of String)
        ' The right-click at (5, 5) opens CtMenu1 and sets which items it shows. Closing the menu
        ' afterwards lets the next call start from a closed menu.
        Raise(Form.ListView1, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        Dim Shown = Fixture.Answering(Answer, Sub() Item.PerformClick())
        Form.CtMenu1.Close()
        Return Shown
    End Function

    ''' <summary>A shell script in Folder that appends its arguments, one call a line, to Folder/out.log.</summary>
    Private Function Recorder(ByVal Folder As String) As String
        Dim Script = Path.Combine(Folder, "record.sh")
        ' echo "$@" writes all arguments of one call on one line, so each opened file gives one
        ' line in out.log.
        File.WriteAllText(Script, "#!/bin/sh" & vbLf & "echo ""$@"" >> """ & Path.Combine(Folder, "out.log") & """" & vbLf)
        ' chmod makes the script runnable on its own, so it can be set as the program to start.
        Diagnostics.Process.Start("chmod", "+x " & Script).WaitForExit()
        Return Script
    End Function

    ''' <summary>Double-click settings that open a file with the recorder, given Params.</summary>
    Private Sub OpenWithRecorder(ByVal Folder As String, ByVal Params As String)
        ' With the default off, a double-click runs DblClick_App with DblClick_Params.
        MainMod.DblClick_Default = False
        MainMod.DblClick_App = Recorder(Folder)
        MainMod.DblClick_Params = Params
    End Sub

    ''' <summary>The lines the recorder wrote, once it wrote Count of them (or after 5 seconds).</summary>
    Private Function Recorded(ByVal Folder As String, ByVal Count As Integer) As String()
        Dim Log = Path.Combine(Folder, "out.log")
        ' This makes 100 tries 50 ms apart, which is the 5-second limit. A missing log gives an
        ' empty array.
        For i = 1 To 100
            If File.Exists(Log) AndAlso File.ReadAllLines(Log).Length >= Count Then Exit For
            Threading.Thread.Sleep(50)
        Next
        Return If(File.Exists(Log), File.ReadAllLines(Log), {})
    End Function

    Private Function Names(ByVal Items As IEnumerable) As String
        ' Names are sorted, so the comparison ignores list order, as in "a.txt,b.txt".
        Return String.Join(",", Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).OrderBy(Function(n) n))
    End Function

    <Fact>
    Public Sub OpeningMoreThanNineFilesAsksFirst()
        ' This builds ten name and text pairs, f1.txt to f10.txt, each holding "foo". All ten rows
        ' are then selected, one more than nine.
        Dim Files = Enumerable.Range(1, 10).SelectMany(Function(i) {"f" & i & ".txt", "foo"}).ToArray()
        Dim Folder = Fixture.MakeFolder(Files)
        Dim Form = FindIn(Folder, "foo", Enumerable.Range(1, 10).Select(Function(i) "f" & i & ".txt").ToArray())
        OpenWithRecorder(Folder, "[File]")
        Dim Shown = MenuClick(Form, Form.ViewExecuteFileToolStripMenuItem, DialogResult.Cancel)
        Assert.Contains(Shown, Function(s) s.Contains("open a lot of files"))
        ' The pause gives any program that was started time to write. The log must still be
        ' missing because the question was answered Cancel.
        Threading.Thread.Sleep(300)
        Assert.False(File.Exists(Path.Combine(Folder, "out.log")))
    End Sub

    <Fact>
    Public Sub DoubleClickMarksTheFileAndRunsTheDoubleClickProgramWithFileAndLine()
        Dim Folder = Fixture.MakeFolder("a.txt", "x" & vbLf & "foo", "b.txt", "foo")
        Dim Form = FindIn(Folder, "foo", "a.txt")
        OpenWithRecorder(Folder, "[File]:[Line]")
        Raise(Form.ListView1, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal("a.txt", Names(Form.ListView1.CheckedItems))
        Assert.Equal({Path.Combine(Folder, "a.txt") & ":2"}, Recorded(Folder, 1))
    End Sub

    <Fact>
    Public Sub OpenWithRunsTheChosenProgramOnEachSelectedFileAndOffersItAgain()
        Dim Folder = Fixture.MakeFolder("a.txt", "foo", "b.txt", "foo")
        Dim Form = FindIn(Folder, "foo", "a.txt", "b.txt")
        Dim Program = Recorder(Folder)
        Raise(Form.ListView1, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        ' Driving(Of Form) catches the first modal form, here the Open With dialog. The test types
        ' the program into its editable combo and presses Open.
        Driving(Of Form)(Sub(Dialog)
                             AllControls(Dialog).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Program
                             AllControls(Dialog).OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                         End Sub, Sub() Form.OpenWithToolStripMenuItem.PerformClick())
        Form.CtMenu1.Close()
        ' Two selected files give two calls, so two lines.
        Assert.Equal(2, Recorded(Folder, 2).Length)
        ' The same menu now offers the program again under its own name. Clicking it runs both
        ' files once more, for four lines in all.
        MenuClick(Form, Form.OpenWithFooexeToolStripMenuItem)
        Assert.Equal("Open all selected files with " & Program, Form.OpenWithFooexeToolStripMenuItem.Text)
        Assert.Equal({"a.txt", "a.txt", "b.txt", "b.txt"}.Select(Function(n) Path.Combine(Folder, n)), Recorded(Folder, 4).OrderBy(Function(l) l))
    End Sub

    <Fact>
    Public Sub OpeningWithTheShellOrExplorerEndsInTheProgramsMessage()
        Dim Form = FindIn(Fixture.MakeFolder("a.txt", "foo"), "foo", "a.txt")
        ' With the default on, both items go through the shell. The test expects the program's
        ' error box for the file and for the folder, and Answering collects both.
        MainMod.DblClick_Default = True
        Assert.Contains(MenuClick(Form, Form.ViewExecuteFileToolStripMenuItem), Function(s) s.Contains("Error opening file"))
        Assert.Contains(MenuClick(Form, Form.OpenContainingFolderInExplorerToolStripMenuItem), Function(s) s.Contains("Error opening Folder"))
    End Sub

    <Fact>
    Public Sub PreviewReplacedTextShowsTheReplacementAndLeavesTheFile()
        Dim Folder = Fixture.MakeFolder("a.txt", "foo bar foo")
        Dim Form = FindIn(Folder, "foo", "a.txt")
        ' The preview uses RepText as the replacement. Both "foo" become "QQ" in RTB1, while the
        ' file keeps its text.
        Form.RepText.Text = "QQ"
        MenuClick(Form, Form.PreviewRepToolStripMenuItem)
        Assert.Contains("QQ bar QQ", Form.RTB1.Text)
        Assert.Equal("foo bar foo", File.ReadAllText(Path.Combine(Folder, "a.txt")))
    End Sub

    <Fact>
    Public Sub PreviewInScratchpadShowsTheWholeReplacedFile()
        Dim Folder = Fixture.MakeFolder("a.txt", "one foo" & vbLf & "two foo")
        Dim Form = FindIn(Folder, "foo", "a.txt")
        Form.RepText.Text = "QQ"
        MenuClick(Form, Form.PrevReplaceScratchToolStripMenuItem)
        ' The scratchpad gets the whole replaced file with its vbLf line ends, not just the
        ' matching lines.
        Assert.Equal("one QQ" & vbLf & "two QQ", TextCrawler.My.MyProject.Forms.ScratchPadFrm.ExtTxt.Text)
        Assert.Equal("one foo" & vbLf & "two foo", File.ReadAllText(Path.Combine(Folder, "a.txt")))
    End Sub

    <Fact>
    Public Sub MenuOffersWhatTheSelectionAllows()
        Dim Form = FindIn(Fixture.MakeFolder("a.txt", "foo", "b.txt", "foo"), "foo", "a.txt")
        Raise(Form.ListView1, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        ' With one row selected, the menu offers Mark (named after the file) and Preview, but not
        ' Mark All Selected.
        Assert.True(Form.MarkFileToolStripMenuItem.Visible And Form.PreviewRepToolStripMenuItem.Visible And Not Form.MarkAllSelectedToolStripMenuItem.Visible)
        Assert.Equal("Mark a.txt", Form.MarkFileToolStripMenuItem.Text)
        SelectRows(Form, "a.txt", "b.txt")
        Raise(Form.ListView1, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        ' With two rows selected, Mark All Selected replaces Mark and Preview, and the open item's
        ' text turns plural.
        Assert.True(Form.MarkAllSelectedToolStripMenuItem.Visible And Not Form.PreviewRepToolStripMenuItem.Visible And Not Form.MarkFileToolStripMenuItem.Visible)
        Assert.Equal("Open all selected files with associated program", Form.ViewExecuteFileToolStripMenuItem.Text)
        SelectRows(Form)
        Raise(Form.ListView1, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        ' With no row selected, open, properties and copy are all hidden.
        Assert.False(Form.ViewExecuteFileToolStripMenuItem.Visible Or Form.PropertiesToolStripMenuItem.Visible Or Form.ToolStripMenuItemCopyFiles.Visible)
        Form.CtMenu1.Close()
    End Sub

    <Fact>
    Public Sub MarkAllSelectedThenUnmarkAllSelectedCountsTheMarks()
        Dim Form = FindIn(Fixture.MakeFolder("a.txt", "foo", "b.txt", "foo", "c.txt", "foo"), "foo", "a.txt", "b.txt")
        MenuClick(Form, Form.MarkAllSelectedToolStripMenuItem)
        Assert.Equal("a.txt,b.txt", Names(Form.ListView1.CheckedItems))
        Assert.Equal("2 File(s) Marked", Form.MarkStatusLbl.Text)
        ' Marks turn on MarkedChk and the count label. Unmarking a.txt then leaves one mark and "1
        ' File(s) Marked".
        Assert.True(Form.MarkedChk.Enabled And Form.MarkedChk.Checked)
        SelectRows(Form, "a.txt")
        MenuClick(Form, Form.UnmarkAllSelectedToolStripMenuItem)
        Assert.Equal("b.txt", Names(Form.ListView1.CheckedItems))
        Assert.Equal("1 File(s) Marked", Form.MarkStatusLbl.Text)
    End Sub

    <Fact>
    Public Sub MarkFileTogglesAndInvertFlipsEveryMark()
        Dim Form = FindIn(Fixture.MakeFolder("a.txt", "foo", "b.txt", "foo", "c.txt", "foo"), "foo", "a.txt")
        MenuClick(Form, Form.MarkFileToolStripMenuItem)
        Assert.Equal("a.txt", Names(Form.ListView1.CheckedItems))
        MenuClick(Form, Form.InvertMarkedFilesToolStripMenuItem)
        ' Invert flips every row: marking a.txt then inverting leaves b and c. A second invert and
        ' a second Mark end with nothing marked, which disables MarkedChk and hides the label.
        Assert.Equal("b.txt,c.txt", Names(Form.ListView1.CheckedItems))
        MenuClick(Form, Form.InvertMarkedFilesToolStripMenuItem)
        MenuClick(Form, Form.MarkFileToolStripMenuItem)
        Assert.Empty(Form.ListView1.CheckedItems)
        Assert.False(Form.MarkedChk.Enabled)
        Assert.False(Form.MarkStatusLbl.Visible)
    End Sub

    <Fact>
    Public Sub CtrlASelectsEveryRow()
        Dim Form = FindIn(Fixture.MakeFolder("a.txt", "foo", "b.txt", "foo", "c.txt", "foo"), "foo")
        ' Both key events are raised, as a real key press gives both. No row was selected before,
        ' and all three must be selected after.
        Raise(Form.ListView1, "OnKeyDown", New KeyEventArgs(Keys.A Or Keys.Control))
        Raise(Form.ListView1, "OnKeyUp", New KeyEventArgs(Keys.A Or Keys.Control))
        Assert.Equal(3, Form.ListView1.SelectedItems.Count)
    End Sub

    ''' <summary>Opens Copy Selected Files from the menu, picks the marked files if asked, types Dest and clicks Copy or Move.</summary>
    Private Function CopyTo(ByVal Form As RepForm, ByVal Dest As String, ByVal Move As Boolean, Optional ByVal Marked As Boolean = False) As List(Of String)
        Dim Shown As New List(Of String)
        Raise(Form.ListView1, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        ' The copy dialog is modal, so Driving fills it in. The radio button chooses marked or
        ' selected files.
        Driving(Of CopyFiles)(Sub(Copier)
                     If Marked Then Copier.MarkFilesRb.Checked = True Else Copier.SelFilesRb.Checked = True
                     Copier.DestPath.Text = Dest
                     ' This raises the KeyUp that typing the path would, so anything watching
                     ' DestPath sees the new text.
                     Raise(Copier.DestPath, "OnKeyUp", New KeyEventArgs(Keys.End))
                     Dim Button = If(Move, Copier.MoveBtn, Copier.CopyBtn)
                     ' Messages shown by the Copy or Move click are collected and returned to the
                     ' caller.
                     Shown.AddRange(Fixture.Answering(DialogResult.OK, Sub() Button.PerformClick()))
                 End Sub, Sub() Form.ToolStripMenuItemCopyFiles.PerformClick())
        Form.CtMenu1.Close()
        Return Shown
    End Function

    <Fact>
    Public Sub CopySelectedFilesLandInTheChosenFolder()
        Dim Folder = Fixture.MakeFolder("a.txt", "foo 1", "sub/b.txt", "foo 2", "c.txt", "foo")
        ' MakeFolder with no pairs creates nothing and only returns a new path, so the folder is
        ' created here.
        Dim Dest = Directory.CreateDirectory(Fixture.MakeFolder()).FullName
        Dim Form = FindIn(Folder, "foo", "a.txt", "b.txt")
        Assert.Contains(CopyTo(Form, Dest, False), Function(s) s.Contains("2 file(s) copied"))
        Assert.Equal("foo 1", File.ReadAllText(Path.Combine(Dest, "a.txt")))
        Assert.Equal("foo 2", File.ReadAllText(Path.Combine(Dest, "b.txt")))
        ' sub/b.txt lands flat in Dest as b.txt. Only the two selected files arrive, and the
        ' source copy stays.
        Assert.Equal(2, Directory.GetFiles(Dest).Length)
        Assert.True(File.Exists(Path.Combine(Folder, "a.txt")))
    End Sub

    <Fact>
    Public Sub MoveMarkedFilesLeavesTheSourceAndTheRowFollows()
        Dim Folder = Fixture.MakeFolder("a.txt", "foo", "b.txt", "foo")
        Dim Dest = Directory.CreateDirectory(Fixture.MakeFolder()).FullName
        Dim Form = FindIn(Folder, "foo", "b.txt")
        ' b.txt is marked while a.txt is selected, so Marked:=True must move b.txt and leave
        ' a.txt.
        MenuClick(Form, Form.MarkFileToolStripMenuItem)
        SelectRows(Form, "a.txt")
        CopyTo(Form, Dest, True, Marked:=True)
        Assert.False(File.Exists(Path.Combine(Folder, "b.txt")))
        Assert.True(File.Exists(Path.Combine(Dest, "b.txt")))
        Assert.True(File.Exists(Path.Combine(Folder, "a.txt")))
        ' The moved row's second column now names Dest.
        Assert.Equal(Dest, Form.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "b.txt").SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub CopyPathsPutsTheSelectedPathsOnTheClipboard()
        Dim Folder = Fixture.MakeFolder("a.txt", "foo", "sub/b.txt", "foo", "c.txt", "foo")
        Dim Form = FindIn(Folder, "foo", "a.txt", "b.txt")
        MenuClick(Form, Form.ToolStripMenuItemCopyPath)
        ' The clipboard holds one full path per line, joined by vbNewLine. The subfolder file
        ' keeps its "sub" part.
        Dim Lines = Clipboard.GetText().Split({vbNewLine}, StringSplitOptions.None)
        Assert.Equal({Path.Combine(Folder, "a.txt"), Path.Combine(Folder, "sub", "b.txt")}, Lines.OrderBy(Function(l) l))
    End Sub

    <Fact>
    Public Sub PropertiesRunsToItsEndWithoutAMessage()
        Dim Form = FindIn(Fixture.MakeFolder("a.txt", "foo"), "foo", "a.txt")
        ' ShellExecuteEx here reports success, so no error box appears and the list of shown
        ' messages stays empty.
        Assert.Empty(MenuClick(Form, Form.PropertiesToolStripMenuItem))
    End Sub

End Class
