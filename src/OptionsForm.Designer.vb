<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class OptionsForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso _componentsContainer IsNot Nothing Then
            _componentsContainer.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private _componentsContainer As System.ComponentModel.IContainer

    Public WithEvents _helpToolTip As System.Windows.Forms.ToolTip
    Public WithEvents _primaryButton As System.Windows.Forms.Button
    Public WithEvents _secondaryButton As System.Windows.Forms.Button
    Public WithEvents _tertiaryButton As System.Windows.Forms.Button
    Private WithEvents _appearanceTab As System.Windows.Forms.TabPage
    Private WithEvents _enableLoggingCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents _advancedNoteLabel As System.Windows.Forms.Label
    Private WithEvents _advancedOptionCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents _advancedLabelOne As System.Windows.Forms.Label
    Private WithEvents _advancedLabelTwo As System.Windows.Forms.Label
    Private WithEvents _advancedLabelThree As System.Windows.Forms.Label
    Private WithEvents _pluginsTab As System.Windows.Forms.TabPage
    Private WithEvents _pluginsAddButton As System.Windows.Forms.Button
    Private WithEvents _pluginsRemoveButton As System.Windows.Forms.Button
    Private WithEvents _pluginsEditButton As System.Windows.Forms.Button
    Private WithEvents _pluginsComboBox As System.Windows.Forms.ComboBox
    Private WithEvents _pluginsEnableCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents _pluginsLabel As System.Windows.Forms.Label
    Private WithEvents _pluginsBrowseButton As System.Windows.Forms.Button
    Private WithEvents _pluginsResetButton As System.Windows.Forms.Button
    Private WithEvents _pluginsStatusLabel As System.Windows.Forms.Label
    Private WithEvents _colorButton As System.Windows.Forms.Button
    Private WithEvents _colorLabel As System.Windows.Forms.Label
    Private WithEvents _fontButton As System.Windows.Forms.Button
    Private WithEvents _backgroundButton As System.Windows.Forms.Button
    Private WithEvents _backgroundLabel As System.Windows.Forms.Label
    Private WithEvents _borderButton As System.Windows.Forms.Button
    Private WithEvents _highlightButton As System.Windows.Forms.Button
    Private WithEvents _highlightLabel As System.Windows.Forms.Label
    Private WithEvents _fontPickerButton As System.Windows.Forms.Button
    Private WithEvents _previewLabel As System.Windows.Forms.Label
    Private WithEvents _sizeCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents _themeLabel As System.Windows.Forms.Label
    Private WithEvents _themeApplyButton As System.Windows.Forms.Button
    Private WithEvents _networkTab As System.Windows.Forms.TabPage
    Private WithEvents _proxyCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents _sslCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents _networkLabel As System.Windows.Forms.Label
    Private WithEvents _compressionCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents _filesTab As System.Windows.Forms.TabPage
    Private WithEvents _pathRadioButton As System.Windows.Forms.RadioButton
    Private WithEvents _defaultPathRadioButton As System.Windows.Forms.RadioButton
    Private WithEvents _pathTextBox As System.Windows.Forms.TextBox
    Private WithEvents _pathHintLabel As System.Windows.Forms.Label
    Private WithEvents _pathBrowseButton As System.Windows.Forms.Button
    Private WithEvents _secondPathTextBox As System.Windows.Forms.TextBox
    Private WithEvents _secondPathLabel As System.Windows.Forms.Label
    Private WithEvents _thirdPathTextBox As System.Windows.Forms.TextBox
    Private WithEvents _thirdPathLabel As System.Windows.Forms.Label
    Private WithEvents _fileOpenDialog As System.Windows.Forms.OpenFileDialog
    Private WithEvents _hiddenFilesCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents _limitLabel As Label
    Private WithEvents _limitCheckBox As CheckBox
    Private WithEvents _timeoutLabel As Label
    Private WithEvents _timeoutResetButton As Button
    Private WithEvents _retryCheckBox As CheckBox
    Private WithEvents _verboseCheckBox As CheckBox
    Private WithEvents _retryLabel As Label
    Private WithEvents _retryCountUpDown As NumericUpDown
    Private WithEvents _timeoutUpDown As NumericUpDown
    Private WithEvents _maxSizeUpDown As NumericUpDown
    Private WithEvents _threadsUpDown As NumericUpDown
    Private WithEvents _threadsResetButton As Button
    Private WithEvents _threadsTextBox As TextBox
    Private WithEvents _threadsLabel As Label
    Private WithEvents _portUpDown As NumericUpDown
    Private WithEvents _portResetButton As Button
    Private WithEvents _portLabel As Label
    Private WithEvents _mainLayout As TableLayoutPanel
    Private WithEvents _layoutCheckBox As CheckBox
    Private WithEvents _footerLayout As TableLayoutPanel
    Private WithEvents _footerLabel As Label
    Private WithEvents _footerButton As Button
    Private WithEvents _footerHintLabel As Label
    Private WithEvents _footerSaveButton As Button
    Private WithEvents _footerTextBox As TextBox
    Private WithEvents _footerTextLabel As Label
    Private WithEvents _footerCheckBox As CheckBox
    Private WithEvents _buttonsLayout As TableLayoutPanel
    Private WithEvents _buttonsFlow As FlowLayoutPanel
    Private WithEvents _panelLayout As TableLayoutPanel
    Private WithEvents _leftFlow As FlowLayoutPanel
    Private WithEvents _rightFlow As FlowLayoutPanel
    Private WithEvents _innerLayout As TableLayoutPanel
    Private WithEvents _innerFlow As FlowLayoutPanel
    Private WithEvents _bottomLayout As TableLayoutPanel
    Private WithEvents _bottomCheckBox As CheckBox
    Private WithEvents _bottomLabel As Label
    Private WithEvents _bottomHintLabel As Label
    Private WithEvents _bottomNoteLabel As Label
    Private WithEvents _bottomButton As Button

    Private _headerFont As Drawing.Font
    Private _bodyFont As Drawing.Font
    Private _captionFont As Drawing.Font

End Class
