Imports System.Text.RegularExpressions

Friend Class FindReplaceForm

    'fenêtre d'édition liée à une des combos
    Private editorWindow As PreviewForm

    'initialise la fenêtre au chargement
    Private Sub FindReplaceForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        'on affiche la deuxième page
        ModeTabs.SelectedIndex = 1

        HelpTips.SetToolTip(OptionsButton, StringResolver.ResolveString(918942785))

        HelpTips.SetToolTip(PatternEditButton, StringResolver.ResolveString(918942816))

        HelpTips.SetToolTip(TextEditButton, StringResolver.ResolveString(918943109))

        HelpTips.SetToolTip(PasteButton, StringResolver.ResolveString(918943143))
        'ajout des éléments à partir de la fenêtre principale

        'pour le combo des expressions régulières
        PatternBox.Items.Clear()

        ' The lists are cleared first so a repeated load copies the main form's items without
        ' duplicating them.
        For Each item As String In FormHost.AppForms.MainForm.PatternCombo.Items

            PatternBox.Items.Add(item)

        Next

        'pour le combo de remplacement
        ReplacementBox.Items.Clear()

        For Each itemx As String In FormHost.AppForms.MainForm.ReplacementCombo.Items

            ReplacementBox.Items.Add(itemx)

        Next

        'on reprend l'image du bouton d'édition
        TextEditButton.Image = PatternEditButton.Image

        ' This clears the count label's initial designer text until the first test runs.
        ResultLabel.Text = String.Empty

        'on applique une police 
        RefreshFonts()
    End Sub

    'applique la police
    Public Sub RefreshFonts()

        PatternBox.Font = AppState.EditorFont

        ReplacementBox.Font = AppState.EditorFont

        InputTextBox.Font = AppState.EditorFont

        PreviewTextBox.Font = AppState.EditorFont

        ResultTextBox.Font = AppState.EditorFont

    End Sub

    'outrepasse les combinaisons de collage pour ne pas coller de texte mis en forme
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean

        ' This flag only decides whether the clipboard is rewritten. It is never returned, so the
        ' key still goes on to normal handling below.
        Dim result As Boolean = False

        Select Case keyData
            Case Keys.Shift Or Keys.Insert
                result = True
            Case Keys.Control Or Keys.V
                result = True
        End Select

        If result Then
            ' Shift+Insert and Ctrl+V replace the clipboard content with its Unicode plain-text
            ' form before the normal paste runs, so formatting never reaches the boxes. The
            ' clipboard keeps only that plain text afterwards.
            If Clipboard.GetDataObject IsNot Nothing Then
                If Clipboard.GetDataObject().GetDataPresent(DataFormats.Text, True) Then
                    Clipboard.SetDataObject(Clipboard.GetDataObject().GetData(DataFormats.UnicodeText, True))
                End If
            End If
        End If

        Return MyBase.ProcessCmdKey(msg, keyData)

    End Function

    'verifie si une capture est trouvée par le regex donnée par rapport au texte en cours
    Private Sub ExecuterTestRegex()

        ' This starts at RegexOptions.None (0) on every run.
        Dim options As RegexOptions

        Try

            PreviewTextBox.Clear()
            ReplaceOutputBox.Clear()
            FileTextBox.Clear()

            ' An empty pattern runs no match and only blanks the count.
            If PatternBox.Text = String.Empty Then

                ResultLabel.Text = String.Empty

            Else

                Dim contentText As String = InputTextBox.Text

                Dim collection As MatchCollection

                'verifie s'il y a une capture il faut affecter le nombre trouvé au libelle.
                Dim regexPattern1 As String = PatternBox.Text
                Dim replacement1 As String = ReplacementBox.Text

                SearchController.BuildRegexOptions(regexPattern1, replacement1, options, MatchCaseCheck.Checked, WholeWordCheck.Checked, RegexCheck.Checked, True)

                ' The converted text is what gets counted and what goes to the display helpers, so
                ' the count and the shown hits come from the same string.
                contentText = RegexTextHelper.ConvertLineEndings(contentText)

                ' An invalid pattern throws here. The Catch then shows the message in red, leaving
                ' the three output boxes already cleared.
                Dim regex As New Regex(regexPattern1, options)

                collection = regex.Matches(contentText)

                If collection.Count > 0 Then

                    ResultLabel.ForeColor = Color.Green

                Else

                    ResultLabel.ForeColor = Color.Black

                End If

                ResultLabel.Text = collection.Count & StringResolver.ResolveString(918943175)

                collection = Nothing

                Dim state As ReplaceDefaults.OperationState

                state = Nothing

                ' A VB upper bound of 0 makes a one-element array, so this state holds exactly one
                ' rule.
                state.Rules = New ReplaceDefaults.RegexRule(0) {}
                state.Rules(0).Prefix = regexPattern1
                state.Rules(0).Label = replacement1
                state.Rules(0).Options = options
                state.ConfirmEach = False

                'on affiche le résultat selon l'onglet en cours
                Select Case ModeTabs.SelectedIndex
                    ' These cases follow the tab indexes, which come from the order the designer
                    ' adds the tabs: 0 Find, 1 File, 2 Replace, 3 Result. Reordering the tabs
                    ' changes which view each case fills.
                    Case 0
                        TextSearchHelper.ShowMatchList(contentText, regexPattern1, options, PreviewTextBox)
                    Case 1
                        TextSearchHelper.SearchAndHighlight(contentText, String.Empty, state, True, FileTextBox, 0)
                    Case 2
                        ' Only the Replace tab sets Recursive. The state is local, so each run
                        ' starts again from its default.
                        state.Recursive = True
                        TextSearchHelper.SearchAndHighlight(contentText, String.Empty, state, True, ReplaceOutputBox, 0)
                    Case 3
                        TextSearchHelper.ShowReplacePreview(contentText, regexPattern1, replacement1, options, ResultTextBox)
                End Select

            End If

        Catch ex As Exception

            ResultLabel.ForeColor = Color.Red

            ResultLabel.Text = StringResolver.ResolveString(918943193) & ex.Message

        End Try

    End Sub

    'coche case casse 
    Private Sub MatchCaseCheck_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MatchCaseCheck.CheckStateChanged

        If AutoSearchCheck.CheckState = CheckState.Checked Then

            'fonction permettant de faire un test chaque fois
            ExecuterTestRegex()

        End If

    End Sub

    'coche de recherche automatique
    Private Sub AutoSearchCheck_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles AutoSearchCheck.CheckStateChanged

        ' Turning auto search on runs a test at once. Turning it off leaves the current results as
        ' they are.
        If AutoSearchCheck.CheckState = CheckState.Checked Then

            'fonction permettant de faire un test chaque fois
            ExecuterTestRegex()

        End If

    End Sub

    'changement du texte à tester
    Private Sub InputTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles InputTextBox.TextChanged

        If AutoSearchCheck.CheckState = CheckState.Checked Then

            'fonction permettant de faire un test chaque fois
            ExecuterTestRegex()

        End If

    End Sub

    ' traitement du changement de la valeur de l'expression reguliere.
    Private Sub PatternBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PatternBox.TextChanged

        If AutoSearchCheck.CheckState = CheckState.Checked Then

            'fonction permettant de faire un test chaque fois
            ExecuterTestRegex()

        End If

        ' The open editor window is updated whether or not auto search is on.
        SynchroniserEditeur(PatternBox)

    End Sub

    'charge un fichier texte dans le texte à tester
    Private Sub BrowseButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseButton.Click

        Try

            With FileDialog
                .FileName = String.Empty
                .Filter = StringResolver.ResolveString(918943211)
                .Title = StringResolver.ResolveString(918943000)
                .Multiselect = False
                .CheckFileExists = True
            End With

            ' VB compares a string with Nothing as if it were empty, so an empty file name is also
            ' rejected.
            If FileDialog.ShowDialog() = DialogResult.OK AndAlso FileDialog.FileName <> Nothing Then
                ' Loading raises TextChanged, which re-runs the test when auto search is on. A
                ' read failure is reported by the Catch.
                InputTextBox.LoadFile(FileDialog.FileName, RichTextBoxStreamType.PlainText)
            End If

        Catch ex As Exception

            MsgBox(StringResolver.ResolveString(918943008) & ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Sub

    ' traitement du changement de la valeur de remplacement.
    Private Sub ReplacementBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ReplacementBox.TextChanged

        If AutoSearchCheck.Checked Then

            ExecuterTestRegex()

        End If

        SynchroniserEditeur(ReplacementBox)

    End Sub

    Private Sub SearchButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SearchButton.Click
        ExecuterTestRegex()
    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseButton.Click
        ' Hiding keeps this instance and its settings for the next time it is shown.
        Me.Hide()
    End Sub

    'ouvre l'interface de génération de l'expression
    Private Sub OptionsButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptionsButton.Click

        'on synchronise le pattern
        FormHost.AppForms.PatternBuilderForm.PatternBox.Text = PatternBox.Text

        'on synchronise le remplacement
        FormHost.AppForms.PatternBuilderForm.ReplacementBox.Text = ReplacementBox.Text

        'on synchronise les coches
        FormHost.AppForms.PatternBuilderForm.MatchCaseCheck.Checked = MatchCaseCheck.Checked

        ' The builder starts from this form's current check states.
        FormHost.AppForms.PatternBuilderForm.RegexCheck.Checked = RegexCheck.Checked

        FormHost.AppForms.PatternBuilderForm.WholeWordCheck.Checked = WholeWordCheck.Checked

        'Initialise les valeurs de retour.
        AppState.ReservedTextB = Nothing
        AppState.ReservedTextC = Nothing

        'on affiche l'interface en tant que form modal.
        FormHost.AppForms.PatternBuilderForm.ShowDialog(Me)

        'On synchronise les données de retour.
        If AppState.ReservedTextB <> Nothing Then

            ' VB also treats an empty ReservedTextB as Nothing, so values are copied back only
            ' when the builder returned a non-empty pattern.
            PatternBox.Text = AppState.ReservedTextB

            ReplacementBox.Text = AppState.ReservedTextC

            MatchCaseCheck.Checked = FormHost.AppForms.PatternBuilderForm.MatchCaseCheck.Checked

            RegexCheck.Checked = FormHost.AppForms.PatternBuilderForm.RegexCheck.Checked

            WholeWordCheck.Checked = FormHost.AppForms.PatternBuilderForm.WholeWordCheck.Checked

        End If

    End Sub

    'changement d'onglet
    Private Sub ModeTabs_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ModeTabs.SelectedIndexChanged

        ' A tab change always runs the test, even with auto search off, so the newly shown tab is
        ' filled.
        ExecuterTestRegex()

    End Sub

    Private Sub RegexCheck_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RegexCheck.CheckedChanged

        If AutoSearchCheck.CheckState = CheckState.Checked Then

            'fonction permettant de faire un test chaque fois
            ExecuterTestRegex()

        End If

    End Sub

    Private Sub WholeWordCheck_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles WholeWordCheck.CheckedChanged

        If AutoSearchCheck.CheckState = CheckState.Checked Then
            'fonction permettant de faire un test chaque fois
            ExecuterTestRegex()
        End If

    End Sub

    'recopie le texte de la combo dans la fenêtre d'édition ouverte
    Private Sub SynchroniserEditeur(ByRef pCbx As EnterSubmitComboBox)

        ' The text is copied only when the editor window is visible and bound to this same combo.
        If editorWindow IsNot Nothing AndAlso (editorWindow.Visible And editorWindow.TargetBox Is pCbx) Then

            editorWindow.EditorBox.Text = pCbx.Text

        End If

    End Sub

    'VERIFIER SI LA FENETRE D'EDITION EST OUVERTE POUR LA COMBO.
    Private Sub VerifierEtInsererCbx(ByRef pCbx As EnterSubmitComboBox)

        ' An open window for this combo is reused and activated. A window for another combo is
        ' closed, and a hidden one is replaced by a new instance rather than shown again.
        Dim creerFb As Boolean = False

        If editorWindow Is Nothing Then

            creerFb = True

        Else

            'si la combo n'est pas la meme on la ferme
            If editorWindow.TargetBox IsNot pCbx Then

                creerFb = True

                If editorWindow.Visible = True Then
                    editorWindow.Close()
                End If

            Else

                If editorWindow.Visible = False Then

                    creerFb = True

                Else

                    editorWindow.Activate()

                End If

            End If

        End If

        If creerFb Then

            editorWindow = New PreviewForm()
            editorWindow.TargetBox = pCbx
            editorWindow.Show(Me)

        End If

    End Sub

    Private Sub PatternEditButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PatternEditButton.Click

        ' After this call editorWindow is never Nothing, so the title can be set directly.
        VerifierEtInsererCbx(PatternBox)

        'on initialise le titre
        editorWindow.Text = StringResolver.ResolveString(918943045)

    End Sub

    Private Sub TextEditButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TextEditButton.Click

        VerifierEtInsererCbx(ReplacementBox)

        'on initialise le titre
        editorWindow.Text = StringResolver.ResolveString(918943079)

    End Sub

    'insère dans le textebox
    Private Sub PasteButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PasteButton.Click

        Try

            Dim objDonnees As IDataObject
            objDonnees = Clipboard.GetDataObject

            ' An empty clipboard or any other failure is ignored by the empty Catch. A successful
            ' paste replaces the whole input, not the selection.
            If objDonnees.GetDataPresent(DataFormats.Text) Then
                InputTextBox.Text = objDonnees.GetData(DataFormats.Text).ToString
            End If

            'on libere les ojet en mémoire
            objDonnees = Nothing

        Catch

        End Try

    End Sub

    'renvoie les réglages vers la fenêtre appelante
    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OkButton.Click

        ' ReservedNumberB picks the destination: 0 is the main form, 1 is the file replace form.
        ' Any other value copies nothing and only hides this form.
        If AppState.ReservedNumberB = 0 Then

            FormHost.AppForms.MainForm.PatternCombo.Text = PatternBox.Text
            FormHost.AppForms.MainForm.ReplacementCombo.Text = ReplacementBox.Text
            FormHost.AppForms.MainForm.MatchCaseCheck.Checked = MatchCaseCheck.Checked
            FormHost.AppForms.MainForm.RegexCheck.Checked = RegexCheck.Checked
            FormHost.AppForms.MainForm.WholeWordCheck.Checked = WholeWordCheck.Checked
            FormHost.AppForms.MainForm.ModeTabs.SelectedIndex = 1

        ElseIf AppState.ReservedNumberB = 1 Then

            FormHost.AppForms.FileReplaceForm.PatternBox.Text = PatternBox.Text
            FormHost.AppForms.FileReplaceForm.ReplacementBox.Text = ReplacementBox.Text
            FormHost.AppForms.FileReplaceForm.MatchCaseCheck.Checked = MatchCaseCheck.Checked
            FormHost.AppForms.FileReplaceForm.RegexCheck.Checked = RegexCheck.Checked
            FormHost.AppForms.FileReplaceForm.WholeWordCheck.Checked = WholeWordCheck.Checked
            ' This turns on the pattern option in the file replace form so the copied pattern is
            ' used.
            FormHost.AppForms.FileReplaceForm.UsePatternCheck.Checked = True

        End If

        Me.Hide()

    End Sub

End Class
