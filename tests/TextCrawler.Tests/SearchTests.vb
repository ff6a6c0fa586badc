Imports TextCrawler

''' <summary>Find, Replace and Extract through RepForm's own buttons.</summary>
Public Class SearchTests

    <Fact>
    Public Sub EmptyFindBoxGivesTheProgramsMessage()
        Dim Form = Fixture.Main()
        Form.StartDir.Text = Fixture.MakeFolder("a.txt", "alpha")
        Form.TabControl2.SelectedIndex = 0
        Form.FindText.Text = ""
        Dim Shown = Fixture.Answering(DialogResult.OK, Sub() Form.FindBtn.PerformClick())
        Assert.Contains(Shown, Function(s) s.Contains("Please enter text to find."))
    End Sub

    <Fact>
    Public Sub PlainFindListsFilesWithMatches()
        Dim Form = Fixture.Main()
        Form.StartDir.Text = Fixture.MakeFolder("a.txt", "foo bar foo", "sub/b.txt", "foo", "c.txt", "nothing")
        Form.FilterCombo.Text = "*.*"
        Form.TabControl1.SelectedIndex = 0
        Form.TabControl2.SelectedIndex = 0
        Form.FindText.Text = "foo"
        Form.ScanSubsChk.Checked = True
        Fixture.Answering(DialogResult.OK, Sub() Form.FindBtn.PerformClick())
        Dim Found = Form.ListView1.Items.Cast(Of ListViewItem)().ToDictionary(Function(i) i.Text, Function(i) i.SubItems(2).Text)
        Assert.Equal(2, Found.Count)
        Assert.Equal("2", Found("a.txt"))
        Assert.Equal("1", Found("b.txt"))
    End Sub

End Class
