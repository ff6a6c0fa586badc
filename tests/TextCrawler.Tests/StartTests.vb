Imports Microsoft.VisualBasic
Imports TextCrawler

''' <summary>The start: the application's main form is RepForm, and it opens with its settings.</summary>
Public Class StartTests

    <Fact>
    Public Sub MainFormIsRepFormAndOpens()
        Dim App As New TextCrawler.My.MyApplication()
        Dim Flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        ' OnCreateMainForm and the MainForm property are protected, so reflection sets and reads
        ' the main form without starting the application.
        GetType(TextCrawler.My.MyApplication).GetMethod("OnCreateMainForm", Flags).Invoke(App, Nothing)
        Dim Main As RepForm = GetType(ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", Flags).GetValue(App)
        Assert.Same(TextCrawler.My.MyProject.Forms.RepForm, Main)
        Main.Show()
        ' DoEvents lets the messages queued by Show run before the checks; 7 columns and replace
        ' type 0 are the values the form opens with.
        Application.DoEvents()
        Assert.True(Main.Visible)
        Assert.Equal("TextCrawler", Main.Text)
        Assert.Equal(7, Main.ListView1.Columns.Count)
        Assert.Equal(0, Main.ReplaceTypeCombo.SelectedIndex)
    End Sub

End Class
