Imports TextCrawler
Imports TextCrawler.My

''' <summary>Settings changed in the main window and in the Options window are saved, read back at the next start and in force.</summary>
Public Class SettingsTests

    <Fact>
    Public Sub MainWindowAndOptionsSettingsAreSavedReadBackAndInForce()
        ' Before and Ecma keep the shared values that the Options window will change, so the
        ' Finally block can restore them for other tests.
        Dim Form = Fixture.Main()
        Dim Before = {MainMod.LinePrevAmt, MainMod.LineEndType, MainMod.DefaultEncoding}
        Dim Ecma = MainMod.ECMACompatible
        Try
            ' Driving fills the frmOptions that the mOpts click opens. After CmdOK, MainMod holds
            ' the new values, as the next check shows: HppTxt goes to LinePrevAmt, and the two
            ' combo indexes go to LineEndType and DefaultEncoding.
            Driving(Of frmOptions)(
                Sub(Options)
                    Options.HppTxt.Text = "2"
                    Options.LineEndTypeCombo.SelectedIndex = 1
                    Options.EncOpts.SelectedIndex = 2
                    Options.splashChk.Checked = True
                    Options.ECMAChk.Checked = True
                    Options.CmdOK.PerformClick()
                End Sub, Sub() Form.mOpts.PerformClick())
            Assert.Equal({2, 1, 2}, {MainMod.LinePrevAmt, MainMod.LineEndType, MainMod.DefaultEncoding})
            Form.FilterCombo.Text = "*.tst"
            Form.ScanSubsChk.Checked = False

            ' SaveSettings copies MainMod and the form's fields into My.Settings, and Save writes
            ' them, so a new MySettings reads the stored values as the next start would.
            ' FileColWidths holds one width per list column, 7 in all.
            MainMod.SaveSettings()
            TextCrawler.My.Settings.Save()
            Dim Fresh As New MySettings()
            Assert.Equal({2, 1, 2}, {Fresh.LinePrev, Fresh.LineEndType, Fresh.DefaultEncoding})
            Assert.True(Fresh.ShowSplash)
            Assert.Equal("*.tst", Fresh.LastFilter)
            Assert.False(Fresh.ScanSubs)
            Assert.Equal(7, Fresh.FileListColWidths.Count)

            ' Two hits per page in the preview and ECMAScript in the tester (the chosen encoding is
            ' checked with the others in SearchTests.EncodingsAreDetectedAndKept).
            Dim Folder = Fixture.MakeFolder("many.txt", "x foo" & vbLf & "y foo" & vbLf & "z foo")
            Form.StartDir.Text = Folder
            Form.FilterCombo.Text = "*.*"
            Form.TabControl1.SelectedIndex = 0
            Form.TabControl2.SelectedIndex = 0
            Form.FindText.Text = "foo"
            Fixture.Answering(DialogResult.OK, Sub() Form.FindBtn.PerformClick())
            ' Three hits at two per page give a first page of 1-2.
            Assert.Contains("Results 1-2", Form.PreviewLbl.Text)
            Dim Tester = MyProject.Forms.RegExTestFrm
            Form.RETestBtn.PerformClick()
            Tester.RE_Multi_Chk.Checked = True
            Tester.InText.Text = "a" & vbLf & "a"
            Tester.fText.Text = "a$"
            Tester.UpdateBtn.PerformClick()
            ' With Multiline on, "a$" matches at both line ends. Adding Singleline under
            ' ECMAScript then gives an error, which shows that ECMAChk reached the tester.
            Assert.Equal("2 found.", Tester.foundlbl.Text)
            Tester.RE_SL_Chk.Checked = True
            Tester.UpdateBtn.PerformClick()
            Assert.StartsWith("Error: ", Tester.foundlbl.Text)
            Tester.RE_SL_Chk.Checked = False
            Tester.ClsBtn.PerformClick()
        Finally
            ' The values are restored and written again even when an assertion fails, so the saved
            ' settings and the splash choice do not carry into later runs.
            MainMod.LinePrevAmt = Before(0)
            MainMod.LineEndType = Before(1)
            MainMod.DefaultEncoding = Before(2)
            MainMod.ECMACompatible = Ecma
            TextCrawler.My.Settings.ShowSplash = False
            MainMod.SaveSettings()
            TextCrawler.My.Settings.Save()
        End Try
    End Sub

End Class
