' A regex test bench: it reads a pattern, a replacement and sample text, builds RegexOptions from
' checkboxes and MainMod settings, counts matches and renders a preview into whichever of four
' tabs is selected. UpdateForm is the single recompute path. Edit and checkbox handlers call it
' only while DynUpdChk is checked, while tab changes, the Update button and the zoom buttons call
' it unconditionally. Pattern and options travel in from RepForm's combos on load and back to
' RepForm through UseThisBtn, and RegExLibFrm hands a selection back through RegExSel and
' RegExRep.
Imports System.Text.RegularExpressions
Friend Class RegExTestFrm

    Private Sub RegExTestFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Starts on the Matches (Text) tab; if this changes the index, SelectedIndexChanged runs
        ' UpdateForm.
        TabControl1.SelectedIndex = 1

        ToolTip1.SetToolTip(ShowLibBtn, "Regular Expression Library")
        ToolTip1.SetToolTip(RE_FindZoomBtn, "Edit Find Expression")
        ToolTip1.SetToolTip(RE_RepZoomBtn, "Edit Replace Expression")
        ToolTip1.SetToolTip(PasteClipBtn, "Paste Text from Clipboard")

        'Build combo drop downs
        fText.Items.Clear()
        Dim txt As String
        ' Both drop-downs are cleared first so they hold exactly RepForm's current find and
        ' replace entries.
        For Each txt In RepForm.RE_FindCombo.Items
            fText.Items.Add(txt)
        Next

        RText.Items.Clear()
        For Each txt In RepForm.RE_ReplaceCombo.Items
            RText.Items.Add(txt)
        Next

    End Sub

    ''' <summary>
    ''' On Ctrl+V or Shift+Insert the clipboard is replaced by its plain-text form before normal key
    ''' handling, so the rich text boxes receive unformatted text; other key combinations, e.g.
    ''' Ctrl+Shift+V, pass through untouched.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        Dim pasteKey As Boolean = False
        Select Case keyData
            Case Keys.Control + Keys.V 'Allow use of ctrl-V
                pasteKey = True
            Case Keys.Shift + Keys.Insert
                pasteKey = True
        End Select

        If pasteKey Then
            'Allow text only Pasting, no junk inside
            If Clipboard.GetDataObject() IsNot Nothing Then
                If System.Windows.Forms.Clipboard.GetDataObject().GetDataPresent(System.Windows.Forms.DataFormats.Text, True) Then
                    ' Replacing the data object drops every other format, such as RTF, and this
                    ' change persists on the system clipboard for other applications too.
                    System.Windows.Forms.Clipboard.SetDataObject(System.Windows.Forms.Clipboard.GetDataObject().GetData(System.Windows.Forms.DataFormats.Text, True))
                End If
            End If
        End If

        ' The base call still runs for every key, so the paste itself happens with the now
        ' text-only clipboard.
        ProcessCmdKey = MyBase.ProcessCmdKey(msg, keyData)

    End Function

    ''' <summary>
    ''' Clears all four result controls first so no tab shows a stale result, then fills only the
    ''' selected tab; an empty pattern stops here with a blank count label.
    ''' </summary>
    Private Sub UpdateForm()

        Try

            FRes.Clear()
            RRes.Clear()
            MatchTxtRTB.Clear()
            RepTxtFullRTB.Clear()

            If fText.Text = "" Then
                foundlbl.Text = ""
                Exit Sub
            End If

            Dim regexmatches As MatchCollection
            Dim regexMatcher As Regex

            Dim regexoptions As RegexOptions

            ' The checkbox means case sensitive, so IgnoreCase is added when it is unchecked:
            ' unchecked with Multiline checked gives IgnoreCase Or Multiline.
            If Not CaseChk.CheckState = System.Windows.Forms.CheckState.Checked Then
                regexoptions = regexoptions Or RegexOptions.IgnoreCase
            End If

            If RE_Multi_Chk.CheckState = System.Windows.Forms.CheckState.Checked Then
                regexoptions = regexoptions Or RegexOptions.Multiline
            End If

            If RE_SL_Chk.CheckState = System.Windows.Forms.CheckState.Checked Then
                regexoptions = regexoptions Or RegexOptions.Singleline
            End If

            If MainMod.CultureInvariant Then
                regexoptions = regexoptions Or RegexOptions.CultureInvariant
            End If

            ' .NET allows ECMAScript only with IgnoreCase, Multiline and Compiled, so combining it
            ' with Singleline or CultureInvariant makes the Regex constructor throw, and the Catch
            ' shows that message in the label.
            If MainMod.ECMACompatible Then
                regexoptions = regexoptions Or RegexOptions.ECMAScript
            End If

            'Get text to find
            Dim instring As String = InText.Text
            Dim findstring As String = fText.Text
            Dim replacestring As String = RText.Text

            ' Expand replacement string escape sequences -- e.g. \t \n
            replacestring = FindReplace.ReplaceSpecialChars(replacestring)

            'change CRLF in pattern to LFCR for finding
            findstring = FindReplace.NormalizeIndented(findstring)

            'insure text has correct line ends - LFCR
            instring = FindReplace.SetLineEndings(instring)

            ' Pattern and text have already been normalized by FindReplace; this Regex only counts
            ' matches, and the preview calls below receive the pattern string and options instead
            ' of this object. An invalid pattern throws here.
            regexMatcher = New Regex(findstring, regexoptions)
            regexmatches = regexMatcher.Matches(instring)


            ' Blue means at least one match and gray means none, so the colour agrees with the
            ' count text.
            If regexmatches.Count > 0 Then
                foundlbl.ForeColor = System.Drawing.Color.Blue
            Else
                foundlbl.ForeColor = System.Drawing.Color.Gray
            End If
            ' Three matches, for example, give "3 found."
            foundlbl.Text = CStr(regexmatches.Count) & " found."

            'dispose of funcvar
            regexmatches = Nothing


            ' Simulate replacements
            Select Case TabControl1.SelectedIndex

                ' Tab indexes 0 to 3 map to list, text, per-match replacement and full replaced
                ' text; only the visible tab is computed, which is why changing tabs recomputes.
                Case 0  'Matches (List & Groups)

                    Preview_Text.ShowListPreview(instring, findstring, regexoptions, FRes)

                Case 1  'Matches (Text)

                    ' The same call serves tab 2 below; there the extra True and the replacement
                    ' string produce per-match replacements in RRes.
                    Preview_Text.ShowPreview_File(instring, "", findstring, regexoptions, True, MatchTxtRTB, False, "", 0, 0, True)


                Case 2  'Replacements Per Match

                    'use dummy replace text so all matches show replacement preview
                    Preview_Text.ShowPreview_File(instring, "", findstring, regexoptions, True, RRes, True, replacestring, 0, 0, True)

                Case 3  'Full Text with Replacements

                    Preview_Text.ShowReplacePreviewAll(instring, findstring, replacestring, regexoptions, RepTxtFullRTB)


            End Select

        Catch excep As System.Exception

            ' Red marks any failure from pattern compilation or a preview call; the result boxes
            ' stay cleared.
            foundlbl.ForeColor = System.Drawing.Color.Red
            foundlbl.Text = "Error: " & excep.Message

        End Try

    End Sub

	Private Sub CaseChk_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CaseChk.CheckStateChanged

		' Every edit and option handler repeats this guard, so with DynUpdChk off nothing
		' recomputes until the Update button, a tab change or a zoom button.
		If DynUpdChk.CheckState = System.Windows.Forms.CheckState.Checked Then UpdateForm()
		
	End Sub
	
	Private Sub DynUpdChk_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DynUpdChk.CheckStateChanged
		
		' Turning dynamic updating back on refreshes immediately to catch up on edits made while
		' it was off.
		If DynUpdChk.CheckState = System.Windows.Forms.CheckState.Checked Then UpdateForm()
		
	End Sub
	
	Private Sub InText_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles InText.TextChanged
		
		If DynUpdChk.CheckState = System.Windows.Forms.CheckState.Checked Then UpdateForm()
		
	End Sub
	
	Private Sub FText_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fText.TextChanged
		
		If DynUpdChk.CheckState = System.Windows.Forms.CheckState.Checked Then UpdateForm()
		
	End Sub
	
	Private Sub LoadTxt_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles LoadTxt.Click
		
		Try
			
			With OpenFileDialog1
				.FileName = ""
				.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
				.Title = "Select input file"
				.Multiselect = False
				.CheckFileExists = True
			End With
			
			If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
				' CStr(Nothing) is the empty string, so a blank file name is skipped; loading
				' raises InText.TextChanged, which recomputes when dynamic updating is on.
				If Not OpenFileDialog1.FileName = CStr(Nothing) Then InText.LoadFile(OpenFileDialog1.FileName, RichTextBoxStreamType.PlainText)
			End If
			
		Catch excep As System.Exception
			MsgBox("Error Loading File: " & excep.Message, MsgBoxStyle.Exclamation)
		End Try
		
	End Sub
	
	Private Sub RText_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RText.TextChanged
		
		' Checked is the two-state form of the CheckState tests used by the other handlers.
		If DynUpdChk.Checked Then UpdateForm()
		
	End Sub
	
	Private Sub UpdateBtn_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles UpdateBtn.Click
		
		UpdateForm()
		
	End Sub
	
	Private Sub ClsBtn_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles ClsBtn.Click
		' Hiding instead of closing keeps this instance and its current field values for the next
		' time it is shown.
		Me.Hide()
	End Sub

    Private Sub ShowLibBtn_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowLibBtn.Click

        ' The library form is seeded with the current pattern and options; RegExSel and RegExRep
        ' are cleared before the modal call so a value afterwards shows the user chose an entry.
        RegExLibFrm.REtxt.Text = fText.Text
        RegExLibFrm.RepTxt.Text = RText.Text
        RegExLibFrm.RE_CS_Chk.Checked = CaseChk.Checked
        RegExLibFrm.RE_Multi_Chk.Checked = RE_Multi_Chk.Checked
        RegExLibFrm.RE_SL_Chk.Checked = RE_SL_Chk.Checked

        RegExSel = Nothing
        RegExRep = Nothing

        RegExLibFrm.ShowDialog()

        ' returns selection from Reg Expressions Library

        If Not RegExSel = Nothing Then

            ' Setting these fields and checkboxes raises their change handlers, which recompute
            ' when dynamic updating is on.
            fText.Text = RegExSel
            RText.Text = RegExRep
            CaseChk.Checked = RegExLibFrm.RE_CS_Chk.Checked
            RE_Multi_Chk.Checked = RegExLibFrm.RE_Multi_Chk.Checked
            RE_SL_Chk.Checked = RegExLibFrm.RE_SL_Chk.Checked

        End If


    End Sub


    ''' <summary>
    ''' Controls resize only above 475 pixels of height or 600 of width: a 600-pixel-high form gives
    ''' a 250-pixel tab control with the buttons at 530.
    ''' </summary>
    Private Sub RegExTestFrm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' resize form to fit desktop

        If Me.Height > 475 Then
            TabControl1.Height = Me.Height - 350
            ClsBtn.Top = Me.Height - 70
            UseThisBtn.Top = ClsBtn.Top
        End If

        If Me.Width > 600 Then
            TabControl1.Width = Me.Width - 50
            InText.Width = Me.Width - 50
            foundlbl.Width = Me.Width - 300
        End If


        ' The result boxes always track the tab control, 40 pixels narrower and 60 shorter, even
        ' when the thresholds above are not met.
        FRes.Width = TabControl1.Width - 40
        FRes.Height = TabControl1.Height - 60
        RRes.Width = TabControl1.Width - 40
        RRes.Height = TabControl1.Height - 60
        MatchTxtRTB.Width = TabControl1.Width - 40
        MatchTxtRTB.Height = TabControl1.Height - 60
        RepTxtFullRTB.Width = TabControl1.Width - 40
        RepTxtFullRTB.Height = TabControl1.Height - 60


    End Sub


    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        UpdateForm()
    End Sub


    Private Sub RE_Multi_Chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RE_Multi_Chk.CheckedChanged
        If DynUpdChk.CheckState = CheckState.Checked Then UpdateForm()
    End Sub

    Private Sub RE_SL_Chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RE_SL_Chk.CheckedChanged
        If DynUpdChk.CheckState = CheckState.Checked Then UpdateForm()
    End Sub

    Private Sub RE_FindZoomBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RE_FindZoomBtn.Click

        ' Show(Me) is modeless, so UpdateForm below runs as soon as the window opens, before any
        ' editing in it.
        Dim EditTextFrm As New ZoomText
        EditTextFrm.Text = "Edit Regular Expression"
        EditTextFrm.LinkedControl = fText
        EditTextFrm.Show(Me)

        UpdateForm()

    End Sub

    Private Sub RE_RepZoomBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RE_RepZoomBtn.Click

        Dim EditTextFrm As New ZoomText
        EditTextFrm.Text = "Edit Regular Expression Replace"
        EditTextFrm.LinkedControl = RText
        EditTextFrm.Show(Me)

        UpdateForm()

    End Sub

    Private Sub PasteClipBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteClipBtn.Click

        Try
            ' Any exception, including the one raised when the clipboard yields no data object, is
            ' swallowed and leaves InText unchanged.
            Dim data As IDataObject = System.Windows.Forms.Clipboard.GetDataObject()
            With data
                If .GetDataPresent(DataFormats.Text) Then
                    InText.Text = CStr(.GetData(DataFormats.Text))
                End If

            End With
        Catch excep As System.Exception
            ' no text in clipboard
        End Try

    End Sub

    Private Sub UseThisBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseThisBtn.Click
        ' Send current expression and options to the replace form

        RepForm.RE_FindCombo.Text = fText.Text
        ' Besides copying the pattern and options back, this switches RepForm to its second tab
        ' before this form hides.
        RepForm.RE_ReplaceCombo.Text = RText.Text
        RepForm.RE_CS_Chk.Checked = CaseChk.Checked
        RepForm.RE_Multi_Chk.Checked = RE_Multi_Chk.Checked
        RepForm.RE_SL_Chk.Checked = RE_SL_Chk.Checked
        RepForm.TabControl2.SelectedIndex = 1
        Me.Hide()

    End Sub

End Class
