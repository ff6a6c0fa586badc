Imports TextCrawler
Imports TextCrawler.My

''' <summary>The tool windows RepForm opens, each doing its job through its own buttons.</summary>
Public Class ToolWindowTests

    <Fact>
    Public Sub ScratchpadActionsClearSaveAndHide()
        ' The scratchpad is opened through the main window's menu item, and the test then works
        ' directly on the form's default instance.
        Dim Form = Fixture.Main()
        Form.mViewExtrWin.PerformClick()
        Dim Pad = MyProject.Forms.ScratchPadFrm
        Assert.True(Pad.Visible)
        Dim Results As New List(Of String)
        ' Each pass refills the text first, because every action rewrites the box in place.
        ' Without the refill, each action would run on the previous action's output.
        For Each Action As Integer In {0, 1, 2, 3}
            Pad.ExtTxt.Text = "pear" & vbLf & "  apple " & vbLf & "pear" & vbLf & "fig"
            Pad.ActionsList.SelectedIndex = Action
            Pad.GoActionBtn.PerformClick()
            Results.Add(String.Join("|", Pad.ExtTxt.Lines))
        Next
        ' For the input pear, "  apple ", pear, fig: action 0 drops the repeated pear and keeps
        ' first-seen order. Action 1 trims each line. Action 2 sorts ascending, so the
        ' leading-space line comes first. Action 3 sorts descending, so it comes last.
        Assert.Equal({"pear|  apple |fig", "pear|apple|pear|fig", "  apple |fig|pear|pear", "pear|pear|fig|  apple "}, Results)

        ' MakeFolder returns the new folder's path, so pad.txt is written next to old.txt in a
        ' fresh folder.
        Dim Saved As String = Path.Combine(Fixture.MakeFolder("old.txt", ""), "pad.txt")
        Pad.SaveFileDialog1.FileName = Saved
        ' Mono's save dialog, given the file name, is answered with its own Save button.
        Driving(Of Form)(Sub(Dialog) Dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick(), Sub() Pad.SaveBtn.PerformClick())
        ' The text is not refilled after the loop, so the file holds action 3's descending sort.
        Assert.Equal("pear|pear|fig|  apple ", String.Join("|", File.ReadAllLines(Saved)))
        Pad.ExtTxt.Text = vbTab & "  apple" & vbLf & " "
        Pad.ActionsList.SelectedIndex = 1
        Pad.GoActionBtn.PerformClick()
        ' After trimming, the whitespace-only second line disappears entirely, leaving "apple"
        ' with no trailing line break.
        Assert.Equal("apple", Pad.ExtTxt.Text)

        Pad.ClearButton.PerformClick()
        Assert.Equal("", Pad.ExtTxt.Text)
        Pad.HideBtn.PerformClick()
        ' Hide only hides the pad, so the same default instance stays in use until it is disposed
        ' below.
        Assert.False(Pad.Visible)
        ' Disposed here, with the display up: Mono's finalizer of its progress bar fails later.
        Pad.Dispose()
    End Sub

    <Fact>
    Public Sub ClosingTheScratchpadKeepsItsText()
        Fixture.Main().ScratchPadBtn.PerformClick()
        MyProject.Forms.ScratchPadFrm.ExtTxt.Text = "kept"
        ' Closing the pad hides it instead of disposing it, so the default instance still holds
        ' the typed text.
        MyProject.Forms.ScratchPadFrm.Close()
        Assert.False(MyProject.Forms.ScratchPadFrm.Visible)
        Assert.Equal("kept", MyProject.Forms.ScratchPadFrm.ExtTxt.Text)
        ' The pad is disposed so that later tests get a fresh default instance.
        MyProject.Forms.ScratchPadFrm.Dispose()
    End Sub

    <Fact>
    Public Sub RegexTesterShowsMatchesAndReplacementAndSendsThePatternBack()
        Dim Form = Fixture.Main()
        Form.mRETest.PerformClick()
        Dim Tester = MyProject.Forms.RegExTestFrm
        ' With dynamic update on, each text change below refreshes the results at once, with no
        ' button press.
        Tester.DynUpdChk.Checked = True
        Tester.InText.Text = "cat 12 dog 345"
        Tester.RText.Text = "<$1>"
        Tester.fText.Text = "(\d+)"
        Tester.TabControl1.SelectedIndex = 3
        ' "(\d+)" matches 12 and 345 in the input, giving two matches. Each match is replaced by
        ' its first group in angle brackets.
        Assert.Equal("2 found.", Tester.foundlbl.Text)
        Assert.Equal("cat <12> dog <345>", Tester.RepTxtFullRTB.Text)

        ' The unbalanced parenthesis fails to parse, and the label reports the error.
        Tester.fText.Text = "(\d+"
        Assert.StartsWith("Error: ", Tester.foundlbl.Text)

        Tester.fText.Text = "[a-z]+"
        ' The tester copies its pattern and replacement to the main window's combo boxes, switches
        ' that window to page 1 and hides itself.
        Tester.UseThisBtn.PerformClick()
        Assert.Equal("[a-z]+", Form.RE_FindCombo.Text)
        Assert.Equal("<$1>", Form.RE_ReplaceCombo.Text)
        Assert.Equal(1, Form.TabControl2.SelectedIndex)
        Assert.False(Tester.Visible)
    End Sub

    <Fact>
    Public Sub ZoomEditsLandInTheirComboBoxes()
        Dim Form = Fixture.Main()
        ' Page 0 is selected so that the zoom button edits the plain find box.
        Form.TabControl2.SelectedIndex = 0
        Form.FindZoomBtn.PerformClick()
        Dim Zoom = Application.OpenForms.OfType(Of ZoomText)().Single(Function(z) z.Visible)
        Zoom.EditText.Text = "typed in zoom"
        ' Edits flow both ways between the zoom window and the box it was opened for.
        Assert.Equal("typed in zoom", Form.FindText.Text)
        Form.FindText.Text = "typed in box"
        Assert.Equal("typed in box", Zoom.EditText.Text)
        Zoom.Location = New Drawing.Point(33, 44)
        Zoom.Close()
        Form.FindZoomBtn.PerformClick()
        ' The zoom window reopens at the location it had when it was closed.
        Assert.Equal(New Drawing.Point(33, 44), Application.OpenForms.OfType(Of ZoomText)().Single(Function(z) z.Visible).Location)
        Application.OpenForms.OfType(Of ZoomText)().Single().Close()

        Form.mRETest.PerformClick()
        Dim Tester = MyProject.Forms.RegExTestFrm
        Tester.DynUpdChk.Checked = True
        Tester.InText.Text = "ab ab"
        ' This zoom window is bound to the tester's pattern box, so typing in the zoom window
        ' re-runs the search. For example, "ab" in "ab ab" gives two matches.
        Tester.RE_FindZoomBtn.PerformClick()
        Zoom = Application.OpenForms.OfType(Of ZoomText)().Single()
        Zoom.EditText.Text = "ab"
        Assert.Equal("ab", Tester.fText.Text)
        Assert.Equal("2 found.", Tester.foundlbl.Text)
        Zoom.Close()
        Tester.ClsBtn.PerformClick()
    End Sub

    <Fact>
    Public Sub LibraryKeepsAnExpressionAcrossARestartAndGivesItBack()
        Dim Library As String = Path.Combine(MyProject.Application.Info.DirectoryPath, MainMod.RegLibFile)
        ' The library file is deleted so the list starts empty. Showing the form must create the
        ' file again.
        File.Delete(Library)
        Dim Lib1 = MyProject.Forms.RegExLibFrm
        Lib1.Show()
        Assert.True(File.Exists(Library))
        Assert.Equal(0, Lib1.RegExList.Items.Count)
        Lib1.REName_Renamed.Text = "Digits"
        Lib1.REtxt.Text = ""
        ' Answering dismisses the message box with OK and returns the texts it showed. An empty
        ' expression is refused with a prompt.
        Assert.Contains(Fixture.Answering(DialogResult.OK, Sub() Lib1.lvButtons_H2.PerformClick()), Function(s) s.Contains("Please enter a Regular Expression to save"))
        Lib1.REtxt.Text = "\d+"
        Lib1.RepTxt.Text = "#"
        Lib1.RegExModeChk.Checked = True
        Lib1.RE_CS_Chk.Checked = True
        Assert.Contains(Fixture.Answering(DialogResult.OK, Sub() Lib1.lvButtons_H2.PerformClick()), Function(s) s.Contains("Digits saved."))
        Lib1.CloseBtn.PerformClick()

        Dim Form = Fixture.Main()
        Form.TabControl2.SelectedIndex = 1
        Form.RE_FindCombo.Text = ""
        ' Both fields are cleared first, so the asserts below can only pass if the library sets
        ' them.
        Form.RE_CS_Chk.Checked = False
        ' Driving runs the first action against the library window while the second action holds
        ' it open from the main window.
        Driving(Of RegExLibFrm)(
            Sub(Lib2)
                Lib2.RegExList.Items(0).Selected = True
                Lib2.lvButtons_H1.PerformClick()
            End Sub, Sub() Form.ShowLibBtn.PerformClick())
        Assert.Equal("\d+", Form.RE_FindCombo.Text)
        Assert.Equal("#", Form.RE_ReplaceCombo.Text)
        Assert.True(Form.RE_CS_Chk.Checked)

        Dim Lib3 = MyProject.Forms.RegExLibFrm
        Lib3.Show()
        Lib3.RegExList.Items(0).Selected = True
        ' Yes confirms the deletion, which removes the entry from both the list and the file.
        Fixture.Answering(DialogResult.Yes, Sub() Lib3.DelBtn.PerformClick())
        Assert.Equal(0, Lib3.RegExList.Items.Count)
        Assert.DoesNotContain("Digits", File.ReadAllText(Library))
        Lib3.CloseBtn.PerformClick()
    End Sub

    <Fact>
    Public Sub CharacterMapIsAModelessToggle()
        Dim Form = Fixture.Main()
        Form.CharMapBtn.PerformClick()
        Assert.True(MyProject.Forms.ViewCharMap.Visible)
        ' The same button shows the map and then hides it again.
        Form.CharMapBtn.PerformClick()
        Assert.False(MyProject.Forms.ViewCharMap.Visible)
        Form.CharacterMapToolStripMenuItem.PerformClick()
        Assert.True(MyProject.Forms.ViewCharMap.Visible)
        Assert.False(MyProject.Forms.ViewCharMap.Modal)
        MyProject.Forms.ViewCharMap.Close()
        ' Closing only hides the map, so its default instance stays usable.
        Assert.False(MyProject.Forms.ViewCharMap.IsDisposed)
        Assert.False(MyProject.Forms.ViewCharMap.Visible)
    End Sub

    <Fact>
    Public Sub TwoFoldersChosenAreJoinedIntoTheStartFolder()
        Dim Form = Fixture.Main()
        Dim Root = Fixture.MakeFolder("one/a.txt", "a", "two/b.txt", "b")
        ' Earlier marked-files runs can leave the folder tab locked.
        Form.MarkedChk.Checked = False
        Form.TabControl1.Enabled = True
        Form.StartDir.Text = Root
        Form.TabControl1.SelectedIndex = 0
        Driving(Of FolderViewer)(
            Sub(Viewer)
                        ' The tree is loaded with Root so that its subfolders one and two become
                        ' checkable nodes.
                        Viewer.LoadFolderTree(Root)
                ' The last top-level node is taken as Root's node, and each of its children is
                ' checked.
                Dim Top = Viewer.MyTreeView.Nodes.Cast(Of TreeNode)().Last()
                For Each Child As TreeNode In Top.Nodes
                    Child.Checked = True
                Next
                Viewer.Button1.PerformClick()
            End Sub, Sub() Form.MultiFolderBtn.PerformClick())
        ' OK ends the dialog, so the main window takes input again.
        Assert.True(Form.Enabled)
        ' The separator is the hidden resource id_1264847416, whose stand-in is its number.
        Dim Chosen = Form.StartDir.Text.Split({TextCrawler.My.Resources.id_1264847416}, StringSplitOptions.None)
        ' The joined order is not asserted, so the parts are sorted before they are compared.
        Assert.Equal({Path.Combine(Root, "one"), Path.Combine(Root, "two")}, Chosen.OrderBy(Function(s) s))
    End Sub

    <Fact>
    Public Sub AboutAndWebPagesEndInTheProgramsOwnMessages()
        Dim Form = Fixture.Main()
        ' The About text must contain the major version number followed by a dot.
        Assert.Contains(Fixture.Answering(DialogResult.OK, Sub() Form.mAbout.PerformClick()), Function(s) s.Contains("TagCrawler " & MyProject.Application.Info.Version.Major & "."))
        For Each Item In {Form.mInstructions, Form.mDonate, Form.mweb2}
            ' Each of these items ends in a message box that reports a failure to open its page.
            Assert.Contains(Fixture.Answering(DialogResult.OK, Sub() Item.PerformClick()), Function(s) s.Contains("Error viewing http"))
        Next
    End Sub

End Class
