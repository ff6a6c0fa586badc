Partial Class RepForm
    Inherits System.Windows.Forms.Form

    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents StatusBar01 As System.Windows.Forms.StatusStrip
    Public WithEvents SplashTimer As System.Windows.Forms.Timer
    Public WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents MarkedChk As System.Windows.Forms.CheckBox
    Public WithEvents RETestBtn As System.Windows.Forms.Button
    Public WithEvents StopBtn As System.Windows.Forms.Button
    Public WithEvents ExtrBtn As System.Windows.Forms.Button
    Public WithEvents OptBtn As System.Windows.Forms.Button
    Public WithEvents FindBtn As System.Windows.Forms.Button
    Public WithEvents RepBtn As System.Windows.Forms.Button
    Public WithEvents RTB1 As System.Windows.Forms.RichTextBox
    Public WithEvents PreviewLbl As System.Windows.Forms.Label
    Public WithEvents PrevFrame As System.Windows.Forms.Panel
    Public WithEvents ListView1 As System.Windows.Forms.ListView
    Public WithEvents LowerFrame As System.Windows.Forms.GroupBox
    Public WithEvents VLabel As System.Windows.Forms.Label
    Public WithEvents LogoPic As System.Windows.Forms.Panel
End Class
