Imports TextCrawler

''' <summary>
''' Shared set-up for the tests: the program's main window as the program opens it, a scratch folder
''' of files, and answers to the modal message boxes the program shows.
''' </summary>
Friend Module Fixture

    ''' <summary>RepForm's default instance, shown (its Load has run) and in front.</summary>
    Friend Function Main() As RepForm
        Dim Form As RepForm = TextCrawler.My.MyProject.Forms.RepForm
        If Not Form.Visible Then Form.Show()
        Application.DoEvents()
        Return Form
    End Function

    ''' <summary>A new folder holding the given files: pairs of relative path and text.</summary>
    Friend Function MakeFolder(ParamArray NamesAndTexts As String()) As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "tc_" & Guid.NewGuid().ToString("N"))
        For i As Integer = 0 To NamesAndTexts.Length - 1 Step 2
            Dim FilePath As String = Path.Combine(Folder, NamesAndTexts(i))
            Directory.CreateDirectory(Path.GetDirectoryName(FilePath))
            File.WriteAllText(FilePath, NamesAndTexts(i + 1))
        Next
        Return Folder
    End Function

    ''' <summary>
    ''' Runs Action; every modal window it opens meanwhile is closed with Answer. Returns the texts
    ''' each such window showed (its title and the text of its controls).
    ''' </summary>
    Friend Function Answering(ByVal Answer As DialogResult, ByVal Action As Action) As List(Of String)
        Dim Seen As New List(Of String)
        Dim Closer As New Timer With {.Interval = 50}
        AddHandler Closer.Tick,
            Sub()
                For Each Open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If Open.Modal Then
                        ' Mono's message box draws its text itself and keeps it in a private field.
                        Dim Message = Open.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                        Seen.Add(Open.Text & ": " & If(Message Is Nothing, "", Message.GetValue(Open) & " ") & String.Join(" ", AllTexts(Open)))
                        Open.DialogResult = Answer
                    End If
                Next
            End Sub
        Closer.Start()
        Try
            Action()
        Finally
            Closer.Stop()
            Closer.Dispose()
        End Try
        Return Seen
    End Function

    Private Function AllTexts(ByVal Parent As Control) As IEnumerable(Of String)
        Return AllControls(Parent).Select(Function(c) c.Text)
    End Function

    Friend Function AllControls(ByVal Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>Runs Trigger; the first modal T it opens is handed to Act, which must close it.</summary>
    Friend Sub Driving(Of T As Form)(ByVal Act As Action(Of T), ByVal Trigger As Action)
        Dim Tick As New Timer With {.Interval = 50}
        AddHandler Tick.Tick,
            Sub()
                Dim Open = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Modal)
                If Open IsNot Nothing Then
                    Tick.Stop()
                    Act(Open)
                End If
            End Sub
        Tick.Start()
        Try
            Trigger()
        Finally
            Tick.Dispose()
        End Try
    End Sub

    ''' <summary>Runs Action; a file dialog it opens gets FilePath as its file name and is accepted, a message box is closed
    ''' (the batch editor, itself a modal window, is left alone).</summary>
    Friend Sub Typing(ByVal FilePath As String, ByVal Action As Action)
        Dim Typer As New Timer With {.Interval = 50}
        AddHandler Typer.Tick,
            Sub()
                For Each Open As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso Not TypeOf f Is MainForm).ToList()
                    Dim Name = AllControls(Open).OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                    If Name Is Nothing Then
                        Open.DialogResult = DialogResult.OK
                    Else
                        Name.Text = FilePath
                        Open.AcceptButton.PerformClick()
                    End If
                Next
            End Sub
        Typer.Start()
        Try
            Action()
        Finally
            Typer.Dispose()
        End Try
    End Sub

End Module
