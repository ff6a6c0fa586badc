Imports System.Text
Imports System.Text.RegularExpressions
Imports TextCrawler

''' <summary>Find, Replace and Extract through RepForm's own buttons, and the rules they rest on.</summary>
Public Class SearchTests

    ''' <summary>RepForm set for a run on a new folder of Files, in search tab Tab, options at the program's defaults.</summary>
    Private Function Ready(ByVal Tab As Integer, ParamArray Files As String()) As RepForm
        ' MainMod's settings are shared values that outlive a test, so every one the tests touch
        ' is set here; a value left by an earlier test would otherwise change the run. The form
        ' from Fixture.Main is set the same way: folder tab, the given search tab, and no
        ' marked-files restriction.
        Dim Form = Fixture.Main()
        Form.MarkedChk.Checked = False
        Form.TabControl1.SelectedIndex = 0
        Form.TabControl2.SelectedIndex = Tab
        ' MakeFolder takes names and contents in pairs, as in Ready(0, "a.txt", "alpha"). A name
        ' such as "sub/b.txt" puts the file in a subfolder.
        Form.StartDir.Text = Fixture.MakeFolder(Files)
        Form.FilterCombo.Text = "*.*"
        Form.ExcludeCombo.Text = ""
        Form.ScanSubsChk.Checked = True
        Form.FileCacheChk.Checked = False
        Form.CaseSensChk.Checked = False
        Form.WholeWordsChk.Checked = False
        Form.ReplaceTypeCombo.SelectedIndex = 0
        Form.RE_CS_Chk.Checked = False
        Form.RE_Multi_Chk.Checked = False
        Form.RE_SL_Chk.Checked = False
        For Each Box In {Form.FindText, Form.RepText, Form.RE_FindCombo, Form.RE_ReplaceCombo, Form.FuzzyFindCombo}
            Box.Items.Clear()
        Next
        ' With ShowAllFiles at 1 the list holds only files with matches, as in
        ' PlainFindListsFilesWithMatches, where c.txt is left out.
        MainMod.ShowAllFiles = 1
        MainMod.PreviewAll = False
        MainMod.ReplaceCountConfirm = False
        MainMod.CreateBaks = False
        MainMod.TimeStampKeep = False
        MainMod.BinaryFileRead = False
        MainMod.DefaultEncoding = 0
        MainMod.IndentedRegEx = False
        MainMod.ECMACompatible = False
        MainMod.CultureInvariant = False
        MainMod.ReplaceSpecial = False
        ' LinePrevAmt is the number of results a preview page holds. At 100, every test's matches
        ' fit on the first page.
        MainMod.LinePrevAmt = 100
        Return Form
    End Function

    ''' <summary>The match list as file name to match count.</summary>
    Private Function Listed(ByVal Form As RepForm) As Dictionary(Of String, String)
        ' The first column holds the bare file name and SubItems(2) the count as text, so
        ' "sub/b.txt" appears as "b.txt". ToDictionary throws if two listed files share a name, so
        ' the tests keep names distinct.
        Return Form.ListView1.Items.Cast(Of ListViewItem)().ToDictionary(Function(i) i.Text, Function(i) i.SubItems(2).Text)
    End Function

    Private Function Run(ByVal Button As Button, Optional ByVal Answer As DialogResult = DialogResult.OK) As List(Of String)
        ' Answering clicks Button and gives Answer to the dialogs the run raises; the tests search
        ' the returned texts for the program's messages. No declines a replace, as in
        ' DecliningTheReplaceLeavesFiles.
        Return Fixture.Answering(Answer, Sub() Button.PerformClick())
    End Function

    Private Function Read(ByVal Form As RepForm, ByVal Name As String) As String
        ' Names are taken relative to the run's start folder, so this reads the files a run
        ' changed or a backup beside them.
        Return File.ReadAllText(Path.Combine(Form.StartDir.Text, Name))
    End Function

#Region "Jobs through RepForm's buttons"

    <Fact>
    Public Sub EmptyFindBoxGivesTheProgramsMessage()
        Dim Form = Ready(0, "a.txt", "alpha")
        Form.FindText.Text = ""
        Assert.Contains(Run(Form.FindBtn), Function(s) s.Contains("Please enter text to find."))
    End Sub

    <Fact>
    Public Sub PlainFindListsFilesWithMatches()
        ' Case is ignored by default, so a.txt counts "foo" and "Foo" as 2. c.txt has no match and
        ' is left out of the list, yet the status still counts it among the 3 files searched.
        Dim Form = Ready(0, "a.txt", "foo bar Foo", "sub/b.txt", "foo", "c.txt", "nothing")
        Form.FindText.Text = "foo"
        Run(Form.FindBtn)
        Assert.Equal(New Dictionary(Of String, String) From {{"a.txt", "2"}, {"b.txt", "1"}}, Listed(Form))
        Assert.StartsWith("3 files searched, 3 occurrences found in 2 files", Form.ToolStripStatusLabel1.Text)
        ' Turning on case sensitivity leaves only a.txt's "Foo", so the count drops to 1 and b.txt
        ' leaves the list.
        Form.CaseSensChk.Checked = True
        Form.FindText.Items.Clear()
        Form.FindText.Text = "Foo"
        ' OnKeyPress is protected, so reflection feeds the box an Enter key (character 13) as
        ' typing would; Enter starts a find just as FindBtn does.
        Fixture.Answering(DialogResult.OK, Sub() GetType(ComboBox).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Form.FindText, {New KeyPressEventArgs(ChrW(13))}))
        Assert.Equal(New Dictionary(Of String, String) From {{"a.txt", "1"}}, Listed(Form))
    End Sub

    <Fact>
    Public Sub PlainReplaceChangesOnlyMatchesKeepsBackupAndTime()
        ' In plain mode "a.b" is literal text: the dot does not match the "x" of "axb", and "$1("
        ' is written as given, with no group substitution or pattern error.
        Dim Form = Ready(0, "a.txt", "one a.b two axb", "b.html", "a.b", "c.txt", "none")
        Dim Stamp As New DateTime(2001, 2, 3, 4, 5, 6)
        File.SetLastWriteTime(Path.Combine(Form.StartDir.Text, "a.txt"), Stamp)
        ' Backup names follow the checks below: a.txt's backup is a.bak, while b.html's is
        ' b.html.bak. c.txt, with no match, gets none.
        MainMod.CreateBaks = True
        ' With TimeStampKeep on, the changed a.txt keeps the last-write time set above rather than
        ' the time of the replace.
        MainMod.TimeStampKeep = True
        Form.FindText.Text = "a.b"
        Form.RepText.Text = "$1("
        Dim Shown = Run(Form.RepBtn)
        Assert.Contains(Shown, Function(s) s.Contains("2 occurrences changed in 2 files"))
        Assert.Equal("one $1( two axb", Read(Form, "a.txt"))
        Assert.Equal("one a.b two axb", Read(Form, "a.bak"))
        Assert.Equal("$1(", Read(Form, "b.html"))
        Assert.Equal("a.b", Read(Form, "b.html.bak"))
        Assert.False(File.Exists(Path.Combine(Form.StartDir.Text, "c.bak")))
        Assert.Equal(Stamp, File.GetLastWriteTime(Path.Combine(Form.StartDir.Text, "a.txt")))
        ' The first byte is still "o", so the rewrite added no byte-order mark to a file that had
        ' none.
        Assert.Equal(AscW("o"c), File.ReadAllBytes(Path.Combine(Form.StartDir.Text, "a.txt"))(0))
        Assert.DoesNotContain("Unable", Form.RTB1.Text)
    End Sub

    <Fact>
    Public Sub DecliningTheReplaceLeavesFiles()
        Dim Form = Ready(0, "a.txt", "foo")
        Form.FindText.Text = "foo"
        Form.RepText.Text = "bar"
        ' Answering No to the confirmation leaves the file alone. With ReplaceCountConfirm on, the
        ' question also names the occurrence and file counts, here 1 and 1.
        Run(Form.RepBtn, DialogResult.No)
        MainMod.ReplaceCountConfirm = True
        Dim Shown = Run(Form.RepBtn, DialogResult.No)
        Assert.Contains(Shown, Function(s) s.Contains("Replace 1 occurrences in 1 file(s) ?"))
        Assert.Equal("foo", Read(Form, "a.txt"))
        ' A start folder that does not exist runs on no files, not on the previous run's.
        Dim Folder = Form.StartDir.Text
        Form.StartDir.Text = Folder & "missing"
        Run(Form.RepBtn, DialogResult.Yes)
        Assert.Equal("foo", File.ReadAllText(Path.Combine(Folder, "a.txt")))
        Assert.Empty(Listed(Form))
    End Sub

    <Fact>
    Public Sub PlainExtractFillsTheScratchPad()
        Dim Form = Ready(0, "a.txt", "cat dog cat", "b.txt", "bird")
        ' ClearTxt empties the scratch pad first, so "old" is gone, and ExtractFileNm off keeps
        ' file names out. Each match is written on its own line ending in a line break, which
        ' gives the last, empty entry of Lines.
        TextCrawler.My.MyProject.Forms.ScratchPadFrm.ExtTxt.Text = "old"
        MainMod.ClearTxt = True
        MainMod.ExtractFileNm = False
        Form.FindText.Text = "cat"
        Run(Form.ExtrBtn)
        Assert.Equal({"cat", "cat", ""}, TextCrawler.My.MyProject.Forms.ScratchPadFrm.ExtTxt.Lines)
        ' Extract still lists the files it took matches from, with their counts.
        Assert.Equal(New Dictionary(Of String, String) From {{"a.txt", "2"}}, Listed(Form))
    End Sub

    <Fact>
    Public Sub RegexReplaceUsesGroupsAndOptions()
        ' Tab 1 is the regular-expression tab. Without Multiline, ^ and $ anchor to the whole
        ' text, which starts "Key=1" and ends "22", so "^key=(\d+)$" fits no file and the list
        ' stays empty.
        Dim Form = Ready(1, "a.txt", "Key=1" & vbCrLf & "key=22", "b.txt", "nokey")
        Form.RE_FindCombo.Text = "^key=(\d+)$"
        Form.RE_ReplaceCombo.Text = "$1"
        Run(Form.FindBtn)
        Assert.Empty(Listed(Form))
        Form.RE_Multi_Chk.Checked = True
        ' With Multiline, ^ anchors at each line start and case is ignored because RE_CS_Chk is
        ' off, so both lines match and $1 keeps only the digits. The pattern drops $ because in
        ' Multiline mode .NET's $ matches before \n, and on the first line the \r of vbCrLf stands
        ' between the digits and it.
        Form.RE_FindCombo.Text = "^key=(\d+)"
        Run(Form.RepBtn)
        Assert.Equal("1" & vbCrLf & "22", Read(Form, "a.txt"))
    End Sub

    <Fact>
    Public Sub FuzzyFindCountsWordsWithinToleranceOrSoundingAlike()
        ' Tab 2 is fuzzy search. With FuzzyType 0, tolerance 1 and FuzzyMatchChk set, five of the
        ' six words in a.txt count for "color", whatever their case, and b.txt has none.
        Dim Form = Ready(2, "a.txt", "color colour colr colro cooler COLOR", "b.txt", "Smith met Schmidt smyth")
        Form.FuzzyType.SelectedIndex = 0
        Form.FuzzyTolCombo.Text = "1"
        Form.FuzzyMatchChk.Checked = True
        Form.FuzzyFindCombo.Text = "color"
        Run(Form.FindBtn)
        Assert.Equal(New Dictionary(Of String, String) From {{"a.txt", "5"}}, Listed(Form))
        ' FuzzyType 1 matches by sound: "smyth" counts 2 words of b.txt, and a.txt is not listed.
        Form.FuzzyType.SelectedIndex = 1
        Form.FuzzyMatchChk.Checked = False
        Form.FuzzyFindCombo.Text = "smyth"
        Run(Form.FindBtn)
        Assert.Equal(New Dictionary(Of String, String) From {{"b.txt", "2"}}, Listed(Form))
    End Sub

    <Fact>
    Public Sub BatchRunsAllPairsInOnePass()
        ' Slot 0 of the three batch arrays is unused. Pair 1 matches "red" as written, and pair 2
        ' carries its own IgnoreCase, so "GR(e+)n" matches "green" and $1 brings back "ee". Tab 3
        ' is the batch tab.
        MainMod.BatchFT = {Nothing, "red", "GR(e+)n"}
        MainMod.BatchRT = {Nothing, "rouge", "vert$1"}
        MainMod.BatchRXOpts = {RegexOptions.None, RegexOptions.None, RegexOptions.IgnoreCase}
        Dim Form = Ready(3, "a.txt", "red green", "b.txt", "blue")
        Run(Form.RepBtn)
        ' Both pairs are applied to a.txt in the one Replace: "red green" becomes "rouge vertee".
        Assert.Equal("rouge vertee", Read(Form, "a.txt"))
        Assert.Equal("blue", Read(Form, "b.txt"))
    End Sub

    <Fact>
    Public Sub SingleFileAndMarkedFilesOnlyAreSearched()
        Dim Form = Ready(0, "a.txt", "x x", "b.txt", "x", "c.txt", "x")
        ' Tab 1 of TabControl1 searches only the file named, by full path, in SingleFileNameCombo,
        ' so a.txt and c.txt are not listed.
        Form.TabControl1.SelectedIndex = 1
        Form.SingleFileNameCombo.Text = Path.Combine(Form.StartDir.Text, "b.txt")
        Form.FindText.Text = "x"
        Run(Form.FindBtn)
        Assert.Equal(New Dictionary(Of String, String) From {{"b.txt", "1"}}, Listed(Form))
        Form.TabControl1.SelectedIndex = 0
        Run(Form.FindBtn)
        Assert.Equal(3, Listed(Form).Count)
        ' Checking a list item turns MarkedChk on by itself; Ready had turned it off.
        Form.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "c.txt").Checked = True
        Assert.True(Form.MarkedChk.Checked)
        ' The files change after the find: c.txt gains a match and d.txt is new. The replace runs
        ' on the marked c.txt alone and counts it afresh as 2, while a.txt (unmarked) and d.txt
        ' (never listed) are left as they were.
        File.WriteAllText(Path.Combine(Form.StartDir.Text, "c.txt"), "x x")
        File.WriteAllText(Path.Combine(Form.StartDir.Text, "d.txt"), "x")
        Form.RepText.Text = "y"
        Run(Form.RepBtn)
        Assert.Equal(New Dictionary(Of String, String) From {{"c.txt", "2"}}, Listed(Form))
        Assert.Equal("y y", Read(Form, "c.txt"))
        Assert.Equal("x x", Read(Form, "a.txt"))
        Assert.Equal("x", Read(Form, "d.txt"))
    End Sub

    <Fact>
    Public Sub ListShowsFilesWithNoMatchesOrAll()
        Dim Form = Ready(0, "a.txt", "hit", "b.txt", "miss")
        Form.FindText.Text = "hit"
        ' The menu items set ShowAllFiles, as the check of 3 shows. After mShowNoMatch both a.txt
        ' and b.txt are listed; after mShowAll only b.txt, the file without a match, is listed,
        ' with a count of 0.
        Form.mShowNoMatch.PerformClick()
        Assert.Equal(3, MainMod.ShowAllFiles)
        Run(Form.FindBtn)
        Assert.Equal(2, Listed(Form).Count)
        Form.mShowAll.PerformClick()
        Run(Form.FindBtn)
        Assert.Equal(New Dictionary(Of String, String) From {{"b.txt", "0"}}, Listed(Form))
    End Sub

    <Fact>
    Public Sub SelectingAFileShowsItsMatchesPageByPage()
        Dim Form = Ready(0, "a.txt", String.Join(vbCrLf, Enumerable.Range(1, 5).Select(Function(n) "line " & n & " word")))
        MainMod.LinePrevAmt = 2
        Form.FindText.Text = "word"
        Run(Form.FindBtn)
        Assert.Contains("line 1 word", Form.RTB1.Text)
        Assert.DoesNotContain("line 3 word", Form.RTB1.Text)
        ' LineFwdBtn moves to the next page, which the label names " Results 3-4" with a leading
        ' space; LineBackBtn returns to the first page.
        Form.LineFwdBtn.PerformClick()
        Assert.Contains("line 3 word", Form.RTB1.Text)
        Assert.StartsWith(" Results 3-4", Form.PreviewLbl.Text)
        Form.LineBackBtn.PerformClick()
        Assert.Contains("line 1 word", Form.RTB1.Text)
    End Sub

    <Fact>
    Public Sub PreviewAllMatchesTogether()
        Dim Form = Ready(0, "a.txt", "first find", "b.txt", "second find")
        ' mAllFound turns on a preview of every listed file's matches at once.
        Form.mAllFound.PerformClick()
        Form.FindText.Text = "find"
        Run(Form.FindBtn)
        Assert.Contains("first find", Form.RTB1.Text)
        Assert.Contains("second find", Form.RTB1.Text)
        Dim First = Form.ListView1.Items(0).Text, Second = Form.ListView1.Items(1).Text
        Form.ListView1.Items(0).Selected = False
        ' Selecting the second item moves RTB1's selection to that file's heading, "name  (1
        ' Found)". The text from there on holds that heading but not the first file's, which comes
        ' before it.
        Form.ListView1.Items(1).Selected = True
        Assert.Contains(Second & "  (1 Found)", Form.RTB1.Text.Substring(Form.RTB1.SelectionStart))
        Assert.DoesNotContain(First & "  (1 Found)", Form.RTB1.Text.Substring(Form.RTB1.SelectionStart))
        ' A second click turns the all-files preview off. RTB1 then shows the selected file alone:
        ' an empty line, then its text after the padded line number 1.
        Form.mAllFound.PerformClick()
        Assert.Equal({"", "     1   " & Read(Form, Second)}, Form.RTB1.Lines.Take(2))
    End Sub

    <Fact>
    Public Sub ExportsWriteTheListedResults()
        ' The name "a, b.txt" holds a comma, so the CSV must quote its fields; the row checked
        ' below has every value in quotes, the count "2" included.
        Dim Form = Ready(0, "a, b.txt", "zz zz", "b.txt", "zz")
        Form.FindText.Text = "zz"
        Run(Form.FindBtn)
        Dim Csv = Path.Combine(Form.StartDir.Text, "list.csv")
        ' Typing gives Csv as the name to save under while the export runs. The file holds the
        ' header row and one row per listed file, 3 lines in all.
        Typing(Csv, Sub() Form.mExportMatch.PerformClick())
        Assert.Equal({"File Name,Path,Matches,File Size,Modified,File Type,Encoding"}, File.ReadAllLines(Csv).Take(1))
        Assert.Equal(3, File.ReadAllLines(Csv).Length)
        Assert.Contains("""a, b.txt"",""" & Form.StartDir.Text & """,""2"",", File.ReadAllText(Csv))
        Dim Rtf = Path.Combine(Form.StartDir.Text, "detail.rtf")
        Typing(Rtf, Sub() Form.mExportDetail.PerformClick())
        Assert.Contains("zz", File.ReadAllText(Rtf))
    End Sub

    <Fact>
    Public Sub StopEndsTheRun()
        ' Sixty files, f1.txt to f60.txt, each with one match, make the file loop long enough to
        ' be stopped between files.
        Dim Form = Ready(0, Enumerable.Range(1, 60).SelectMany(Function(n) {"f" & n & ".txt", "x"}).ToArray())
        Form.FindText.Text = "x"
        ' Queued like a user's click, Stop is taken at the first DoEvents of the file loop, however fast the run.
        Form.BeginInvoke(New Action(Sub() Form.StopBtn.PerformClick()))
        Dim Shown = Run(Form.FindBtn)
        Assert.Contains(Shown, Function(s) s.Contains("Search operation stopped."))
        ' A count between 1 and 59 shows that the run found matches and ended before the last
        ' file.
        Assert.InRange(Listed(Form).Count, 1, 59)
    End Sub

    <Fact>
    Public Sub ColumnClickSortsTheList()
        Dim Form = Ready(0, "a.txt", "q q q", "b.txt", "q", "c.txt", "q q")
        Form.FindText.Text = "q"
        Run(Form.FindBtn)
        ' A column not sorted last starts ascending; the next click on it reverses.
        Dim Counts = Function()
                         ' OnColumnClick is protected, so reflection raises a click on column 2,
                         ' the match counts, as a header click would.
                         GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Form.ListView1, {New ColumnClickEventArgs(2)})
                         Return Form.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(2).Text).ToArray()
                     End Function
        Assert.Equal({"1", "2", "3"}, Counts())
        Assert.Equal({"3", "2", "1"}, Counts())
    End Sub

#End Region

#Region "Rules the jobs rest on"

    <Fact>
    Public Sub FolderScanFollowsMasksSubfoldersAndSeveralFolders()
        ' PathLogger is called directly. LogPath fills the shared aFilenames with bare names,
        ' which are sorted here so the scan's order does not matter.
        Dim One = Fixture.MakeFolder("a.txt", "", "b.md", "", "c.log", "", "skip.txt", "", "sub/d.txt", "", "skipdir/e.txt", "")
        Dim Two = Fixture.MakeFolder("f.txt", "")
        Dim Scan = Function(Folders As String, Subs As Boolean, Masks As String, Excluded As String)
                       PathLogger.LogPath(Folders, Subs, Masks, Excluded)
                       Return PathLogger.aFilenames.OrderBy(Function(n) n).ToArray()
                   End Function
        ' Several masks are given in one string and matched without regard to case, so "*.MD"
        ' takes b.md and c.log is left out. The exclusion "skip*" drops both skip.txt and the
        ' folder skipdir, so e.txt is absent, while sub/d.txt is found with subfolders on.
        Assert.Equal({"a.txt", "b.md", "d.txt"}, Scan(One, True, "*.txt; *.MD", "skip*"))
        ' Without subfolders only top-level names come back, and with no exclusion skip.txt is
        ' included.
        Assert.Equal({"a.txt", "skip.txt"}, Scan(One, False, "*.txt", ""))
        ' Folders joined by "|" are scanned in turn. The missing third one raises the message, but
        ' the other two still give their files.
        Dim Shown = Fixture.Answering(DialogResult.OK, Sub() Assert.Equal({"a.txt", "f.txt", "skip.txt"}, Scan(One & "|" & Two & "|" & One & "missing", False, "*.txt", "")))
        Assert.Contains(Shown, Function(s) s.Contains("Missing or invalid start location"))
    End Sub

    <Fact>
    Public Sub FileCacheIsReusedUntilTheFolderOrMasksChange()
        Dim Form = Ready(0, "a.txt", "k")
        ' With FileCacheChk on, the second run reuses the first run's list: the new b.txt is not
        ' seen, and the status says the cache was used.
        Form.FileCacheChk.Checked = True
        Form.FindText.Text = "k"
        Run(Form.FindBtn)
        File.WriteAllText(Path.Combine(Form.StartDir.Text, "b.txt"), "k")
        Run(Form.FindBtn)
        Assert.Equal(1, Listed(Form).Count)
        Assert.EndsWith("(Using Cached file list)", Form.ToolStripStatusLabel1.Text)
        ' A changed mask forces a fresh scan, which finds b.txt.
        Form.FilterCombo.Text = "*.txt"
        Run(Form.FindBtn)
        Assert.Equal(2, Listed(Form).Count)
        ' A single-file run in between does not replace the cached folder list: back on the folder
        ' tab, both files are still listed.
        Form.TabControl1.SelectedIndex = 1
        Form.SingleFileNameCombo.Text = Path.Combine(Form.StartDir.Text, "b.txt")
        Run(Form.FindBtn)
        Form.TabControl1.SelectedIndex = 0
        Run(Form.FindBtn)
        Assert.Equal(2, Listed(Form).Count)
        Form.FileCacheChk.Checked = False
    End Sub

    <Fact>
    Public Sub ReplaceTypesAndWholeWords()
        Dim Form = Ready(0, "a.txt", "a.b xa.b")
        ' With whole words only, "xa.b" is joined to the x, so only the first "a.b" is a match in
        ' each run.
        Form.WholeWordsChk.Checked = True
        Form.FindText.Text = "a.b"
        Form.RepText.Text = "<"
        Dim Results As New List(Of String)
        ' Types 1 to 4 are tried on the same text, which is rewritten before each run. Type 1 puts
        ' "<" before the match and type 2 after it. Type 3 deletes the match, and type 4 puts
        ' three spaces in its place, one per character of "a.b", so those two ignore the replace
        ' text.
        For Each Type In {1, 2, 3, 4}
            File.WriteAllText(Path.Combine(Form.StartDir.Text, "a.txt"), "a.b xa.b")
            Form.ReplaceTypeCombo.SelectedIndex = Type
            Run(Form.RepBtn)
            Results.Add(Read(Form, "a.txt"))
        Next
        Assert.Equal({"<a.b xa.b", "a.b< xa.b", " xa.b", "    xa.b"}, Results)
    End Sub

    <Fact>
    Public Sub RegexOptionsFromTheOptionsWindow()
        ' Ready(1) makes an empty folder; only the inputs are set up here, with no run.
        Dim Form = Ready(1)
        Form.RE_FindCombo.Text = "a" & vbCrLf & vbTab & "b"
        Form.RE_ReplaceCombo.Text = "x\ty"
        Form.RE_SL_Chk.Checked = True
        MainMod.IndentedRegEx = True
        MainMod.CultureInvariant = True
        MainMod.ReplaceSpecial = True
        ' Each array is declared with one slot, yet index 1 is read below, so SetUpInputs sizes
        ' the arrays itself; slot 0 stays unused, as in the batch arrays.
        Dim Finds(0), Reps(0) As String, Opts(0) As RegexOptions
        Assert.True(Process.SetUpInputs(Finds, Reps, Opts))
        ' IndentedRegEx removes the line break and tab from the pattern, leaving "ab".
        ' ReplaceSpecial turns "\t" in the replace text into a tab character.
        Assert.Equal({"ab", "x" & vbTab & "y"}, {Finds(1), Reps(1)})
        ' Compiled is present in both sets checked here, and IgnoreCase comes from RE_CS_Chk being
        ' off. Singleline follows RE_SL_Chk and CultureInvariant follows MainMod.
        Assert.Equal(RegexOptions.Compiled Or RegexOptions.IgnoreCase Or RegexOptions.Singleline Or RegexOptions.CultureInvariant, Opts(1))
        ' Singleline and CultureInvariant are cleared before ECMACompatible is set, because .NET
        ' accepts ECMAScript only alongside IgnoreCase, Multiline and Compiled.
        Form.RE_SL_Chk.Checked = False
        MainMod.CultureInvariant = False
        MainMod.ECMACompatible = True
        Form.RE_FindCombo.Text = "(a"
        ' An invalid pattern makes SetUpInputs show the message and return False.
        Dim Shown = Fixture.Answering(DialogResult.OK, Sub() Assert.False(Process.SetUpInputs(Finds, Reps, Opts)))
        Assert.Contains(Shown, Function(s) s.StartsWith("Problem with Regular Expression"))
        Form.RE_FindCombo.Text = "\w"
        Assert.True(Process.SetUpInputs(Finds, Reps, Opts))
        Assert.Equal(RegexOptions.Compiled Or RegexOptions.IgnoreCase Or RegexOptions.ECMAScript, Opts(1))
    End Sub

    <Fact>
    Public Sub EncodingsAreDetectedAndKept()
        Dim Form = Ready(0, "ansi.txt", "", "utf8.txt", "", "bom.txt", "")
        Dim Bytes = Function(Name As String) File.ReadAllBytes(Path.Combine(Form.StartDir.Text, Name))
        File.WriteAllBytes(Path.Combine(Form.StartDir.Text, "ansi.txt"), {AscW("x"c), &HE9})
        File.WriteAllBytes(Path.Combine(Form.StartDir.Text, "utf8.txt"), {AscW("x"c), &HC3, &HA9})
        File.WriteAllBytes(Path.Combine(Form.StartDir.Text, "bom.txt"), {&HEF, &HBB, &HBF, AscW("x"c)})
        Form.FindText.Text = "x"
        Form.RepText.Text = "y"
        Run(Form.FindBtn)
        ' Ordered by file name (ansi.txt, bom.txt, utf8.txt), SubItems(6) shows the encoding the
        ' program detected for each file.
        Assert.Equal({"ANSI", "UTF8", "UTF8(No BOM)"}, Form.ListView1.Items.Cast(Of ListViewItem)().OrderBy(Function(i) i.Text).Select(Function(i) i.SubItems(6).Text))
        Run(Form.RepBtn)
        ' Replace writes each file back in the form it was read in: only the replaced letter
        ' changes and every other byte stays.
        Assert.Equal({AscW("y"c), &HE9}, Bytes("ansi.txt"))
        Assert.Equal({AscW("y"c), &HC3, &HA9}, Bytes("utf8.txt"))
        Assert.Equal({&HEF, &HBB, &HBF, AscW("y"c)}, Bytes("bom.txt"))
        ' With BinaryFileRead on, ansi.txt again keeps its second byte, and only the letter
        ' changes.
        MainMod.BinaryFileRead = True
        Form.FindText.Text = "y"
        Form.RepText.Text = "z"
        Run(Form.RepBtn)
        Assert.Equal({AscW("z"c), &HE9}, Bytes("ansi.txt"))
        MainMod.BinaryFileRead = False
        ' DefaultEncoding 2 changes how ansi.txt is written back: it gains the three leading bytes
        ' bom.txt has, and its second byte becomes the two bytes utf8.txt holds.
        MainMod.DefaultEncoding = 2
        Form.FindText.Text = "z"
        Form.RepText.Text = "w"
        Run(Form.RepBtn)
        Assert.Equal({&HEF, &HBB, &HBF, AscW("w"c), &HC3, &HA9}, Bytes("ansi.txt"))
        MainMod.DefaultEncoding = 0
        ' utf32.txt, built of four-byte groups, keeps every byte except the replaced letter.
        File.WriteAllBytes(Path.Combine(Form.StartDir.Text, "utf32.txt"), {0, 0, &HFE, &HFF, 0, 0, 0, AscW("q"c)})
        Form.FindText.Text = "q"
        Form.RepText.Text = "r"
        Run(Form.RepBtn)
        Assert.Equal({0, 0, &HFE, &HFF, 0, 0, 0, AscW("r"c)}, Bytes("utf32.txt"))
    End Sub

#End Region

End Class
