Partial Friend NotInheritable Class OptionsForm
    Inherits Form

    ''' <summary>
    ''' Because the class is Friend, Public fields like this one are still reachable only from
    ''' within this assembly.
    ''' </summary>
    Public WithEvents EnableLoggingCheck As CheckBox
    ''' <summary>
    ''' Being WithEvents, any method elsewhere in the class with a Handles clause naming this field
    ''' is detached from the old control and attached to the new one whenever the field is
    ''' reassigned.
    ''' </summary>
    Public WithEvents EnableCacheCheckBox As CheckBox
    Public WithEvents StatusLabel As Label
    Public WithEvents ShowHiddenCheck As CheckBox
    Public WithEvents DescriptionLabel As Label
    Public WithEvents PathLabel As Label
    Public WithEvents SizeLabel As Label
    Public WithEvents ApplyButton As Button
    Public WithEvents OkButton As Button
    Public WithEvents DarkModeCheck As CheckBox
    Public WithEvents ChooseFontButton As Button
    Public WithEvents ChooseColorButton As Button
    Public WithEvents ColorPreviewLabel As Label
    Public WithEvents BackColorLabel As Label
    Public WithEvents ForeColorLabel As Label
    Public WithEvents BorderLabel As Label
    Public WithEvents ExportButton As Button
    Public WithEvents ZoomLabel As Label
    Public WithEvents WordWrapCheck As CheckBox
    Public WithEvents ClearHistoryButton As Button
    Public WithEvents ThemeResetButton As Button
    Public WithEvents ShowToolbarCheck As CheckBox
    ''' <summary>
    ''' The only field declared Friend rather than Public, yet reachable from exactly the same code,
    ''' since the enclosing class is itself Friend.
    ''' </summary>
    Friend WithEvents SizeHintLabel As Label
    ''' <summary>
    ''' Like every field here, it holds Nothing until a control is assigned, so Handles-bound
    ''' handlers cannot fire before that assignment.
    ''' </summary>
    Public WithEvents ShowStatusBarCheck As CheckBox

End Class
