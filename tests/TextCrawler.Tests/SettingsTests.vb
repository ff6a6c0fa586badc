Imports TextCrawler

''' <summary>Settings changed in the main window are saved and read back at the next start.</summary>
Public Class SettingsTests

    <Fact>
    Public Sub SettingsKeptAcrossSaveAndReload()
        Dim Main As RepForm = TextCrawler.My.MyProject.Forms.RepForm
        Main.Show()
        Main.FilterCombo.Text = "*.tst"
        Main.ScanSubsChk.Checked = False
        MainMod.SaveSettings()
        TextCrawler.My.Settings.Save()

        Dim Fresh As New TextCrawler.My.MySettings()
        Assert.Equal("*.tst", Fresh.LastFilter)
        Assert.False(Fresh.ScanSubs)
        Assert.Equal(7, Fresh.FileListColWidths.Count)
    End Sub

End Class
