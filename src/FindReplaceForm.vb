Imports System.Text.RegularExpressions

Friend Class FindReplaceForm

    'fenêtre d'édition liée à une des combos
    Private editorWindow As ZoomText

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
        For Each item As String In RepForm.RE_FindCombo.Items

            PatternBox.Items.Add(item)

        Next

        'pour le combo de remplacement
        ReplacementBox.Items.Clear()

        For Each itemx As String In RepForm.RE_ReplaceCombo.Items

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
            ResultTextBox.Clear()

            ' An empty pattern runs no match and only blanks the count.
            If PatternBox.Text = String.Empty Then

                ResultLabel.Text = String.Empty

            Else

                Dim contentText As String = InputTextBox.Text

                Dim collection As MatchCollection

                'verifie s'il y a une capture il faut affecter le nombre trouvé au libelle.
                Dim regexPattern1 As String = PatternBox.Text
                Dim replacement1 As String = ReplacementBox.Text

                MainForm.BuildRegexOptions(regexPattern1, replacement1, options, MatchCaseCheck.Checked, WholeWordCheck.Checked, RegexCheck.Checked, True)

                ' The converted text is what gets counted and what goes to the display helpers, so
                ' the count and the shown hits come from the same string.
                contentText = FindReplace.SetLineEndings(contentText)

                ' An invalid pattern throws here. The Catch then shows the message in red, leaving
                ' the four output boxes already cleared.
                Dim regex As New Regex(regexPattern1, options)

                collection = regex.Matches(contentText)

                If collection.Count > 0 Then

                    ResultLabel.ForeColor = Color.Green

                Else

                    ResultLabel.ForeColor = Color.Black

                End If

                ResultLabel.Text = collection.Count & StringResolver.ResolveString(918943175)

                collection = Nothing

                'on affiche le résultat selon l'onglet en cours
                Select Case ModeTabs.SelectedIndex
                    ' These cases follow the tab indexes, which come from the order the designer
                    ' adds the tabs: 0 Find, 1 File, 2 Replace, 3 Result. Reordering the tabs
                    ' changes which view each case fills.
                    Case 0
                        Preview_Text.ShowListPreview(contentText, regexPattern1, options, PreviewTextBox)
                    Case 1
                        Preview_Text.ShowPreview_File(contentText, String.Empty, regexPattern1, options, True, FileTextBox)
                    Case 2
                        Preview_Text.ShowPreview_File(contentText, String.Empty, regexPattern1, options, True, ReplaceOutputBox, True, replacement1)
                    Case 3
                        Preview_Text.ShowReplacePreviewAll(contentText, regexPattern1, replacement1, options, ResultTextBox)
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
        RegExLibFrm.REtxt.Text = PatternBox.Text

        'on synchronise le remplacement
        RegExLibFrm.RepTxt.Text = ReplacementBox.Text

        'on synchronise les coches
        RegExLibFrm.RE_CS_Chk.Checked = MatchCaseCheck.Checked

        ' The library starts from this form's current check states.
        RegExLibFrm.RE_Multi_Chk.Checked = RegexCheck.Checked

        RegExLibFrm.RE_SL_Chk.Checked = WholeWordCheck.Checked

        'Initialise les valeurs de retour.
        MainMod.RegExSel = Nothing
        MainMod.RegExRep = Nothing

        'on affiche l'interface en tant que form modal.
        RegExLibFrm.ShowDialog(Me)

        'On synchronise les données de retour.
        If MainMod.RegExSel <> Nothing Then

            ' VB also treats an empty RegExSel as Nothing, so values are copied back only
            ' when the library returned a non-empty pattern.
            PatternBox.Text = MainMod.RegExSel

            ReplacementBox.Text = MainMod.RegExRep

            MatchCaseCheck.Checked = RegExLibFrm.RE_CS_Chk.Checked

            RegexCheck.Checked = RegExLibFrm.RE_Multi_Chk.Checked

            WholeWordCheck.Checked = RegExLibFrm.RE_SL_Chk.Checked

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
        If editorWindow IsNot Nothing AndAlso (editorWindow.Visible And editorWindow.LinkedControl Is pCbx) Then

            editorWindow.EditText.Text = pCbx.Text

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
            If editorWindow.LinkedControl IsNot pCbx Then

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

            editorWindow = New ZoomText()
            editorWindow.LinkedControl = pCbx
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

        ' FindReplaceTarget picks the destination: 0 is the main form, 1 is the task list.
        ' Any other value copies nothing and only hides this form.
        If AppState.FindReplaceTarget = 0 Then

            RepForm.RE_FindCombo.Text = PatternBox.Text
            RepForm.RE_ReplaceCombo.Text = ReplacementBox.Text
            RepForm.RE_CS_Chk.Checked = MatchCaseCheck.Checked
            RepForm.RE_Multi_Chk.Checked = RegexCheck.Checked
            RepForm.RE_SL_Chk.Checked = WholeWordCheck.Checked
            RepForm.TabControl2.SelectedIndex = 1

        ElseIf AppState.FindReplaceTarget = 1 Then

            MainForm.txtFind.Text = PatternBox.Text
            MainForm.txtReplace.Text = ReplacementBox.Text
            MainForm.cbWordBegining.Checked = MatchCaseCheck.Checked
            MainForm.cbAllVariations.Checked = RegexCheck.Checked
            MainForm.cbWholeWord.Checked = WholeWordCheck.Checked
            ' This turns on the pattern option in the task list so the copied pattern is used.
            MainForm.cbMatchCase.Checked = True

        End If

        Me.Hide()

    End Sub

End Class
