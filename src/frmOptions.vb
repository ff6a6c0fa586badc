' Options dialog that edits the program's shared preference values. On load it copies those values
' into its controls and seeds two private fields with the current fonts. Changes stay in the
' controls, the button colours and the font fields until Apply or OK calls SetOpts, which copies
' them back. Cancel closes without calling SetOpts. Almost every edit event turns on the Apply
' button, and Load turns it off last. Separate buttons clear the drop-down histories on RepForm
' straight away, after a Yes/No prompt, without waiting for Apply.
Partial Friend Class frmOptions

	''' <summary>
	''' Holds the fonts picked in the dialog until SetOpts commits them. Load seeds both fields from
	''' FontNm and FontPrevHigh, so closing with Cancel leaves those values as they were.
	''' </summary>
	Private SelPrevFont As System.Drawing.Font
	Private SelHighFont As System.Drawing.Font
	''' <summary>
	''' Initialise user preferances
	''' </summary>
	Private Sub frmOptions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		' Setting these texts raises their TextChanged handlers, which pass the value through Val
		' and enable Apply.
		HppTxt.Text = LinePrevAmt
		EndPrevTxt.Text = MainMod.EndPreview
		BetPrevTxt.Text = MainMod.MidPreview

		hiliteBackBtn.BackColor = HiLiteBackColour
		HilitecolorBtn.BackColor = HiLiteForeColour
		altHiliteBackBtn.BackColor = HiLiteAltBackColour
		PrevColorBtn.BackColor = PrevColour
		MaxComboTxt.Text = ComboMax
		createBakChk.Checked = CreateBaks
		ClearTxtChk.Checked = ClearTxt
		FNExtractChk.Checked = ExtractFileNm
		LineNosChk.Checked = ShowLineNos
		TimeStampChk.Checked = TimeStampKeep
		WordWrapChk.Checked = PreviewWordWrap
		BinFileRead.Checked = BinaryFileRead
		PromptConfChk.Checked = ReplaceCountConfirm
		IndentChk.Checked = IndentedRegEx
		ReplaceSpecialChk.Checked = ReplaceSpecial
		CultureInvChk.Checked = CultureInvariant
		ECMAChk.Checked = ECMACompatible
		splashChk.Checked = My.Settings.ShowSplash

		PrevFontLbl.Text = GetFontString(FontNm)
		HighFontLbl.Text = GetFontString(FontPrevHigh)

		SelPrevFont = FontNm
		SelHighFont = FontPrevHigh

		' SelectedIndex must fall inside the combo's item range, or the ComboBox throws.
		LineEndTypeCombo.SelectedIndex = MainMod.LineEndType

		OWAppTxt.Text = LastOWFile
		' Checking either radio button raises its CheckedChanged handler, and DblClickOptsChange
		' then enables or disables the application path controls to match.
		If DblClick_Default = True Then
			RadioButtonOpenDefault.Checked = True
		Else
			RadioButtonOpenProg.Checked = True
		End If
		DblClick_AppTxt.Text = DblClick_App
		DblClick_AppParamsTxt.Text = DblClick_Params

		' ListEncodings sets EncOpts.SelectedIndex, which raises EncOpts_SelectedIndexChanged.
		ListEncodings()

		' Must stay last: the control assignments above raise change events that enable Apply, so
		' it is reset here to show no pending changes.
		CmdApply.Enabled = False

	End Sub
	''' <summary>
	''' Item positions are the values stored in MainMod.DefaultEncoding, so reordering or inserting
	''' entries changes what a saved index means. Entries 4 and 5 use the framework's own encoding
	''' display names. A stored index outside 0 to 5 makes SelectedIndex throw, and the Catch
	''' reports it with a message box.
	''' </summary>
	Private Sub ListEncodings()

		Try

			With EncOpts.Items
				.Clear()
				.Insert(0, "Same as input")
				.Insert(1, "ANSI")
				.Insert(2, "UTF8")
				.Insert(3, "UTF8 (No BOM)")
				.Insert(4, System.Text.Encoding.Unicode.EncodingName)
				.Insert(5, System.Text.Encoding.BigEndianUnicode.EncodingName)
			End With

			EncOpts.SelectedIndex = MainMod.DefaultEncoding

		Catch ex As Exception
			MsgBox("Error populating Encodings list.")
		End Try

	End Sub
	''' <summary>
	''' Builds a readable font description. For example, a 10 point bold italic Arial gives "Arial
	''' (10 Point Bold Italic)". Size is converted with the current culture, and Unit gives the
	''' GraphicsUnit enum name. FontStr begins with a space, so it can be appended directly.
	''' </summary>
	Friend Shared Function GetFontString(ByVal f As System.Drawing.Font) As String

		Dim FontStr As String = ""

		If f.Bold = True Then
			FontStr &= " Bold"
		End If

		If f.Italic = True Then
			FontStr &= " Italic"
		End If

		GetFontString = f.Name & " (" & f.Size & " " & f.Unit.ToString & FontStr & ")"

	End Function
	''' <summary>
	''' Apply new preferences
	''' </summary>
	Private Sub SetOpts()

		' Commits the fonts chosen through the font dialog buttons, or the load-time fonts if
		' neither was used.
		FontNm = SelPrevFont
		FontPrevHigh = SelHighFont

		' These texts convert implicitly to the numeric globals, and the TextChanged handlers have
		' already passed them through Val.
		LinePrevAmt = HppTxt.Text
		MainMod.EndPreview = EndPrevTxt.Text
		MainMod.MidPreview = BetPrevTxt.Text
		ComboMax = MaxComboTxt.Text

		'Hilite colors
		HiLiteForeColour = HilitecolorBtn.BackColor
		HiLiteBackColour = hiliteBackBtn.BackColor
		HiLiteAltBackColour = altHiliteBackBtn.BackColor

		PrevColour = PrevColorBtn.BackColor

		PreviewWordWrap = WordWrapChk.Checked

		BinaryFileRead = BinFileRead.Checked
		ReplaceCountConfirm = PromptConfChk.Checked
		ECMACompatible = ECMAChk.Checked
		CultureInvariant = CultureInvChk.Checked
		IndentedRegEx = IndentChk.Checked
		ReplaceSpecial = ReplaceSpecialChk.Checked

		MainMod.LineEndType = LineEndTypeCombo.SelectedIndex

		' Double click behaviour
		DblClick_Default = RadioButtonOpenDefault.Checked
		DblClick_App = DblClick_AppTxt.Text
		DblClick_Params = DblClick_AppParamsTxt.Text

		' Stores the list position of the chosen encoding, following the order built in
		' ListEncodings.
		MainMod.DefaultEncoding = EncOpts.SelectedIndex

		If createBakChk.Checked = True Then
			CreateBaks = True
		Else
			CreateBaks = False
		End If

		If ClearTxtChk.Checked = True Then
			ClearTxt = True
		Else
			ClearTxt = False
		End If

		If FNExtractChk.Checked = True Then
			ExtractFileNm = True
		Else
			ExtractFileNm = False
		End If

		If LineNosChk.Checked = True Then
			ShowLineNos = True
		Else
			ShowLineNos = False
		End If

		If TimeStampChk.Checked = True Then
			TimeStampKeep = True
		Else
			TimeStampKeep = False
		End If

		My.Settings.ShowSplash = splashChk.Checked

		' Preview_Text.ShowPreview is called, with empty text arguments and no regex options, only
		' when MainMod.PreviewAll is False.
		If MainMod.PreviewAll = False Then
			Preview_Text.ShowPreview("", "", System.Text.RegularExpressions.RegexOptions.None)
		End If

	End Sub

	Private Sub ClearTxtChk_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ClearTxtChk.CheckedChanged
		CmdApply.Enabled = True
	End Sub
	''' <summary>
	''' Applies new options
	''' </summary>
	Private Sub cmdApply_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CmdApply.Click
		' Apply is disabled again once the values are committed, until the next edit.
		SetOpts()
		CmdApply.Enabled = False
	End Sub
	''' <summary>
	''' Quits without applying new options
	''' </summary>
	Private Sub cmdCancel_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancel.Click
		' Nothing is copied back, so pending edits are discarded; history clearing done through
		' this dialog has already taken effect and is not undone.
		Me.Close()
	End Sub
	''' <summary>
	''' Applies new options and closes
	''' </summary>
	Private Sub cmdOK_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CmdOK.Click
		SetOpts()
		Me.Close()
	End Sub

	Private Sub createBakChk_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles createBakChk.CheckStateChanged
		CmdApply.Enabled = True
	End Sub

	Private Sub BetPrevTxt_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BetPrevTxt.TextChanged
		CmdApply.Enabled = True
		' Val keeps only the leading number, so "12abc" becomes "12" and "abc" becomes "0".
		' Setting Text raises this handler again, but the second pass yields the same string, so
		' it settles.
		BetPrevTxt.Text = Val(BetPrevTxt.Text)
	End Sub
	Private Sub EndPrevTxt_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EndPrevTxt.TextChanged
		CmdApply.Enabled = True
		EndPrevTxt.Text = Val(EndPrevTxt.Text)
	End Sub

	Private Sub HppTxt_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles HppTxt.TextChanged
		CmdApply.Enabled = True
		' Same Val normalisation, with a floor of 1: "0" or "xyz" ends up as "1". The comparison
		' converts the text to a number.
		HppTxt.Text = Val(HppTxt.Text)
		If HppTxt.Text < 1 Then
			HppTxt.Text = 1
		End If
	End Sub

	Private Sub LineNosChk_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LineNosChk.CheckStateChanged
		CmdApply.Enabled = True
	End Sub

	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
		Dim response As Integer
		' The MsgBox result is compared as an Integer with MsgBoxResult.Yes. The RepForm combo is
		' emptied at once and does not depend on Apply or OK.
		response = MsgBox("Clear Reg Ex History - Sure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
		If response = MsgBoxResult.Yes Then
			RepForm.RE_FindCombo.Items.Clear()
		End If
	End Sub
	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
		Dim response As Integer
		response = MsgBox("Clear Reg Ex Replace History - Sure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
		If response = MsgBoxResult.Yes Then
			RepForm.RE_ReplaceCombo.Items.Clear()
		End If
	End Sub
	Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
		Dim response As Integer
		response = MsgBox("Clear Single File History - Sure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
		If response = MsgBoxResult.Yes Then
			RepForm.SingleFileNameCombo.Items.Clear()
		End If
	End Sub
	Private Sub cmdClearFindHist_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearFindHist.Click
		Dim response As Integer
		response = MsgBox("Clear Find History - Sure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
		If response = MsgBoxResult.Yes Then
			RepForm.FindText.Items.Clear()
		End If
	End Sub
	Private Sub cmdClearfolderHist_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearfolderHist.Click
		Dim response As Integer
		response = MsgBox("Clear Folder History - Sure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
		If response = MsgBoxResult.Yes Then
			RepForm.StartDir.Items.Clear()
		End If
	End Sub
	Private Sub cmdClearRepHist_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearRepHist.Click
		Dim response As Integer
		response = MsgBox("Clear Replace History - Sure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
		If response = MsgBoxResult.Yes Then
			RepForm.RepText.Items.Clear()
		End If
	End Sub
	Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
		Dim response As Integer
		response = MsgBox("Clear Fuzzy Find History - Sure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
		If response = MsgBoxResult.Yes Then
			RepForm.FuzzyFindCombo.Items.Clear()
		End If
	End Sub


	Private Sub ClearAllBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearAllBtn.Click
		Dim response As Integer
		' Clears the same seven RepForm combos that the individual clear buttons handle.
		response = MsgBox("Clear all drop down histories?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
		If response = MsgBoxResult.Yes Then
			RepForm.FuzzyFindCombo.Items.Clear()
			RepForm.RE_FindCombo.Items.Clear()
			RepForm.RepText.Items.Clear()
			RepForm.StartDir.Items.Clear()
			RepForm.FindText.Items.Clear()
			RepForm.SingleFileNameCombo.Items.Clear()
			RepForm.RE_ReplaceCombo.Items.Clear()
		End If
	End Sub

	Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilitecolorBtn.Click
		' The dialog opens on the button's current colour. Cancelling leaves both the colour and
		' the Apply state unchanged.
		ColorDialog1.Color = HilitecolorBtn.BackColor
		If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			HilitecolorBtn.BackColor = ColorDialog1.Color
			CmdApply.Enabled = True
		End If
	End Sub

	Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrevColorBtn.Click
		ColorDialog1.Color = PrevColorBtn.BackColor
		If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			PrevColorBtn.BackColor = ColorDialog1.Color
			CmdApply.Enabled = True
		End If
	End Sub

	Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hiliteBackBtn.Click
		ColorDialog1.Color = hiliteBackBtn.BackColor
		If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			hiliteBackBtn.BackColor = ColorDialog1.Color
			CmdApply.Enabled = True
		End If
	End Sub

	Private Sub altHiliteBackBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles altHiliteBackBtn.Click
		ColorDialog1.Color = altHiliteBackBtn.BackColor
		If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			altHiliteBackBtn.BackColor = ColorDialog1.Color
			CmdApply.Enabled = True
		End If
	End Sub

	Private Sub WordWrapChk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WordWrapChk.CheckedChanged
		CmdApply.Enabled = True
	End Sub

	''' <summary>
	''' Like the other check and selection handlers below, this only marks that there are changes to
	''' apply; the values are read in SetOpts.
	''' </summary>
	Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BinFileRead.CheckedChanged
		CmdApply.Enabled = True
	End Sub

	Private Sub TimeStampChk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimeStampChk.CheckedChanged
		CmdApply.Enabled = True
	End Sub

	Private Sub PromptConfChk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PromptConfChk.CheckedChanged
		CmdApply.Enabled = True
	End Sub

	Private Sub splashChk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles splashChk.CheckedChanged
		CmdApply.Enabled = True
	End Sub

	Private Sub ECMAChk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ECMAChk.CheckedChanged
		CmdApply.Enabled = True
	End Sub

	Private Sub CultureInvChk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CultureInvChk.CheckedChanged
		CmdApply.Enabled = True
	End Sub

	Private Sub IndentChk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndentChk.CheckedChanged
		CmdApply.Enabled = True
	End Sub

	Private Sub LineEndTypeCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LineEndTypeCombo.SelectedIndexChanged
		CmdApply.Enabled = True
	End Sub

	Private Sub ReplaceSpecialChk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReplaceSpecialChk.CheckedChanged
		CmdApply.Enabled = True
	End Sub

	''' <summary>
	''' Also raised during Load by ListEncodings, before Load disables Apply.
	''' </summary>
	Private Sub EncOpts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EncOpts.SelectedIndexChanged
		CmdApply.Enabled = True
	End Sub

	Private Sub SelFontBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelFontBtn.Click

		' FontDialog1 is shared with SelHighFontBtn_Click, so its Font is reseeded each time. The
		' ShowDialog result is ignored: on Cancel, .Font still holds the value set just above, so
		' SelPrevFont keeps its value, yet Apply is still enabled.
		With FontDialog1
			.Font = SelPrevFont
			.FontMustExist = True
			.ShowDialog()
			SelPrevFont = .Font
		End With
		CmdApply.Enabled = True

		PrevFontLbl.Text = GetFontString(SelPrevFont)

	End Sub

	Private Sub SelHighFontBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelHighFontBtn.Click

		' Same pattern as SelFontBtn_Click, but for the font held in SelHighFont.
		With FontDialog1
			.Font = SelHighFont
			.FontMustExist = True
			.ShowDialog()
			SelHighFont = .Font
		End With
		CmdApply.Enabled = True

		HighFontLbl.Text = GetFontString(SelHighFont)

	End Sub

	''' <summary>
	''' The path, parameters and browse controls are enabled only while RadioButtonOpenProg is
	''' checked. Switching radios raises CheckedChanged on both buttons, so this runs twice, with
	''' the same result.
	''' </summary>
	Private Sub DblClickOptsChange()

		DblClick_AppTxt.Enabled = RadioButtonOpenProg.Checked
		DblClick_AppParamsTxt.Enabled = RadioButtonOpenProg.Checked
		DblClick_AppBtn.Enabled = RadioButtonOpenProg.Checked
		CmdApply.Enabled = True

	End Sub

	Private Sub RadioButtonOpenDefault_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonOpenDefault.CheckedChanged

		DblClickOptsChange()

	End Sub

	Private Sub RadioButtonOpenProg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonOpenProg.CheckedChanged

		DblClickOptsChange()

	End Sub

	Private Sub DblClick_AppBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DblClick_AppBtn.Click
		' Only existing .exe files can be chosen. The path goes into the text box, and
		' DblClick_App is updated only when SetOpts runs.
		With OpenFileDialog1
			.FileName = ""
			.Filter = "Applications (*.exe)|*.exe"
			.Title = "Select Application to open file"
			.InitialDirectory = DblClick_App
			.CheckFileExists = True
		End With
		If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			If OpenFileDialog1.FileName <> vbNullString Then
				DblClick_AppTxt.Text = OpenFileDialog1.FileName
				CmdApply.Enabled = True
			End If
		End If
	End Sub

	Private Sub MaxComboTxt_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaxComboTxt.LostFocus
		' Normalised only when the box loses focus. The value is clamped to 1..200, so "350"
		' becomes 200 and "abc" becomes 0 and then 1. Apply is enabled even when the value has not
		' changed.
		MaxComboTxt.Text = Val(MaxComboTxt.Text)
		If MaxComboTxt.Text < 1 Then
			MaxComboTxt.Text = 1
		End If
		If MaxComboTxt.Text > 200 Then
			MaxComboTxt.Text = 200
		End If
		CmdApply.Enabled = True
	End Sub


End Class
