' Event handlers for an options form that let the user pick colours, fonts and file paths, and
' that enable GetPrimaryButton whenever a setting changes, so it signals pending edits. One
' ColorPicker, FontPicker and ImportFileDialog are shared by all handlers, and each handler sets
' up the dialog it uses before showing it. Chosen fonts are kept in the _headerFont, _bodyFont and
' _captionFont fields, and their descriptions come from frmOptions.GetFontString. The three
' application browse handlers go through BrowseFileInto, which fills the text box and returns
' True, and only then copy the path into AppState.
Option Strict Off
Option Explicit On 

Partial Friend NotInheritable Class OptionsForm
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents fields for the caption-font label and the output-file controls that the handlers
    ''' below read and write.
    ''' </summary>
    Friend WithEvents CaptionFontLabel As Label
    Friend WithEvents DiffAppTextBox As TextBox
    Friend WithEvents OutputFileTextBox As TextBox
    Friend WithEvents OutputEnabledCheck As CheckBox
    Friend WithEvents BrowseOutputButton As Button

	''' <summary>
	''' Seeds the shared picker with the button's current colour so the dialog opens on it; the
	''' colour and the enabled state change only when the user confirms with OK.
	''' </summary>
	Private Sub PickFirstControlColor(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ColorPicker.Color = ResetColorsButton.BackColor
        If ColorPicker.ShowDialog = Windows.Forms.DialogResult.OK Then
            ResetColorsButton.BackColor = ColorPicker.Color
            GetPrimaryButton.Enabled = True
        End If
	End Sub

	Private Sub PickSecondControlColor(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ColorPicker.Color = PreviewButton.BackColor
        If ColorPicker.ShowDialog = Windows.Forms.DialogResult.OK Then
            PreviewButton.BackColor = ColorPicker.Color
            GetPrimaryButton.Enabled = True
        End If
	End Sub

	Private Sub PickThirdControlColor(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ColorPicker.Color = ImportButton.BackColor
        If ColorPicker.ShowDialog = Windows.Forms.DialogResult.OK Then
            ImportButton.BackColor = ColorPicker.Color
            GetPrimaryButton.Enabled = True
        End If
	End Sub

	''' <summary>
	''' This and every other OnSettingChanged handler in this form does one thing: it enables
	''' GetPrimaryButton.
	''' </summary>
	Private Sub OnSettingChanged1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		GetPrimaryButton.Enabled = True
	End Sub

	Private Sub OnSettingChanged2(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		GetPrimaryButton.Enabled = True
	End Sub

	Private Sub OnSettingChanged3(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		GetPrimaryButton.Enabled = True
	End Sub

	Private Sub OnSettingChanged4(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		GetPrimaryButton.Enabled = True
	End Sub

	Private Sub OnSettingChanged5(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		GetPrimaryButton.Enabled = True
	End Sub

	Private Sub OnSettingChanged6(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		GetPrimaryButton.Enabled = True
	End Sub

	Private Sub OnSettingChanged7(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		GetPrimaryButton.Enabled = True
	End Sub

	Private Sub OnSettingChanged8(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		GetPrimaryButton.Enabled = True
	End Sub

	Private Sub OnSettingChanged9(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		GetPrimaryButton.Enabled = True
	End Sub

	Private Sub OnSettingChanged10(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		GetPrimaryButton.Enabled = True
	End Sub

    ''' <summary>
    ''' The dialog result is not checked, so the field is read back from the picker either way, and
    ''' the apply button and label are updated even after a cancel.
    ''' </summary>
    Private Sub ChooseHeaderFont(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' show Fond
        With FontPicker
            ' Starting from the stored font makes the dialog show the current choice rather than
            ' whatever the shared picker last held.
            .Font = _headerFont
            .FontMustExist = True
            .ShowDialog()
            _headerFont = .Font
        End With

        GetPrimaryButton.Enabled = True
        ' The header font's description is shown in ThemeNameLabel.
        ThemeNameLabel.Text = frmOptions.GetFontString(_headerFont)
    End Sub

    Private Sub ChooseBodyFont(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' show Fond
        With FontPicker
            .Font = _bodyFont
            .FontMustExist = True
            .ShowDialog()
            _bodyFont = .Font
        End With

        GetPrimaryButton.Enabled = True
        ' The body font's description is shown in ThemeStatusLabel.
        ThemeStatusLabel.Text = frmOptions.GetFontString(_bodyFont)
    End Sub

    Private Sub ChooseFooterFont(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' show Fond
        With FontPicker
            .Font = _captionFont
            .FontMustExist = True
            .ShowDialog()
            _captionFont = .Font
        End With

        GetPrimaryButton.Enabled = True
        CaptionFontLabel.Text = frmOptions.GetFontString(_captionFont)
    End Sub

    ''' <summary>
    ''' The shortcut text box, the search text box and the add button are usable only while
    ''' LightThemeRadio is checked; the primary button is enabled on every call.
    ''' </summary>
    Private Sub SyncDependentControlsEnabled()
        ShortcutTextBox.Enabled = LightThemeRadio.Checked
        SearchTextBox.Enabled = LightThemeRadio.Checked
        AddShortcutButton.Enabled = LightThemeRadio.Checked
        GetPrimaryButton.Enabled = True
    End Sub

    ''' <summary>
    ''' Both toggle handlers route here, so the dependent controls and the primary button stay in
    ''' step whichever toggle fires.
    ''' </summary>
    Private Sub OnToggleChanged1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        SyncDependentControlsEnabled()
    End Sub

    Private Sub OnToggleChanged2(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        SyncDependentControlsEnabled()
    End Sub

    ''' <summary>
    ''' AppState is written as soon as a file is picked, without waiting for the primary button; a
    ''' cancelled dialog leaves both the box and AppState unchanged.
    ''' </summary>
    Private Sub BrowseDoubleClickApp(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If BrowseFileInto(ShortcutTextBox) = True Then
            AppState.DoubleClickApp = ShortcutTextBox.Text
        End If
    End Sub

	Private Sub OnSettingChanged11(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		GetPrimaryButton.Enabled = True
	End Sub

	Private Sub BrowseLastOpenedFile(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If BrowseFileInto(ShortcutKeysTextBox) = True Then
			AppState.LastOpenedFile = ShortcutKeysTextBox.Text
		End If
	End Sub

	Private Sub BrowseDiffApp(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If BrowseFileInto(DiffAppTextBox) = True Then
			AppState.DiffApp = DiffAppTextBox.Text
		End If
	End Sub

    ''' <summary>
    ''' Returns True only when the dialog ends with OK and a non-empty file name, and only then
    ''' overwrites the text box.
    ''' </summary>
    Private Function BrowseFileInto(ByVal sender As TextBox) As Boolean
        ' Clearing FileName keeps the shared dialog from offering the previous handler's
        ' selection.
        ImportFileDialog.FileName = String.Empty
        ImportFileDialog.Filter = StringResolver.ResolveString(918888841)
        ImportFileDialog.Title = StringResolver.ResolveString(918883311)
        ' Opens in the folder of the path already in the box; an empty box leaves InitialDirectory
        ' as the shared dialog last had it.
        If sender.Text  <>  String.Empty Then ImportFileDialog.InitialDirectory = System.IO.Path.GetDirectoryName(sender.Text)
        ImportFileDialog.CheckFileExists = True
        If ImportFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' In VB, comparing a string with Nothing treats Nothing as an empty string, so this
            ' also rejects an empty file name.
            If ImportFileDialog.FileName  <>  Nothing Then
                sender.Text = ImportFileDialog.FileName
                BrowseFileInto = True
            Else
                BrowseFileInto = False
            End If
        Else
            BrowseFileInto = False
        End If
    End Function

    Private Sub OnSettingChanged12(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        GetPrimaryButton.Enabled = True
    End Sub

    ''' <summary>
    ''' Unlike BrowseFileInto, CheckFileExists is False here, so a name for a file that does not
    ''' exist yet can be chosen; the result goes only into the text box and not into AppState.
    ''' </summary>
    Private Sub BrowseOutputFile(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ImportFileDialog.FileName = String.Empty
        ImportFileDialog.Filter = StringResolver.ResolveString(918883098)
        ImportFileDialog.Title = StringResolver.ResolveString(918883104)
        If OutputFileTextBox.Text  <>  String.Empty Then ImportFileDialog.InitialDirectory = System.IO.Path.GetDirectoryName(OutputFileTextBox.Text)
        ImportFileDialog.CheckFileExists = False
        If ImportFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If ImportFileDialog.FileName  <>  Nothing Then
                OutputFileTextBox.Text = ImportFileDialog.FileName
            End If
        End If
    End Sub

    ''' <summary>
    ''' The output path box and its browse button follow the checkbox, so both are disabled while
    ''' output is off.
    ''' </summary>
    Private Sub OnOutputEnabledChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        OutputFileTextBox.Enabled = OutputEnabledCheck.Checked
        BrowseOutputButton.Enabled = OutputEnabledCheck.Checked
    End Sub

    Private Sub OnSettingChanged13(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        GetPrimaryButton.Enabled = True
    End Sub

    Private Sub OnSettingChanged14(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        GetPrimaryButton.Enabled = True
    End Sub

    Private Sub OnSettingChanged15(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        GetPrimaryButton.Enabled = True
    End Sub
End Class
