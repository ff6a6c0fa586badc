Partial Class RepForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents CtMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ViewExecuteFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenWithToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenWithFooexeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenContainingFolderInExplorerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MarkAllSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnmarkAllSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarkFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvertMarkedFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents FolderSrchTab As System.Windows.Forms.TabPage
    Public WithEvents FileCacheChk As System.Windows.Forms.CheckBox
    Public WithEvents ScanSubsChk As System.Windows.Forms.CheckBox
    Public WithEvents FilterCombo As TextCrawler.MyComboBox
    Public WithEvents StartDir As TextCrawler.MyComboBox
    Public WithEvents FolderButton As System.Windows.Forms.Button
    Public WithEvents StLocLbl As System.Windows.Forms.Label
    Public WithEvents ffiltLbl As System.Windows.Forms.Label
    Friend WithEvents FileTab As System.Windows.Forms.TabPage
    Friend WithEvents SelFileBtn As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents SingleFileNameCombo As TextCrawler.MyComboBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents StandardTab As System.Windows.Forms.TabPage
    Public WithEvents WholeWordsChk As System.Windows.Forms.CheckBox
    Public WithEvents CaseSensChk As System.Windows.Forms.CheckBox
    Public WithEvents RepText As TextCrawler.MyComboBox
    Friend WithEvents BatchTab As System.Windows.Forms.TabPage
    Public WithEvents BatchLbl As System.Windows.Forms.Label
    Friend WithEvents RegExTab As System.Windows.Forms.TabPage
    Public WithEvents ShowLibBtn As System.Windows.Forms.Button
    Public WithEvents RE_CS_Chk As System.Windows.Forms.CheckBox
    Public WithEvents RE_ReplaceCombo As TextCrawler.MyComboBox
    Public WithEvents RE_Multi_Chk As System.Windows.Forms.CheckBox
    Public WithEvents RE_SL_Chk As System.Windows.Forms.CheckBox
    Public WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ReplaceLbl As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents FindText As TextCrawler.MyComboBox
    Friend WithEvents RE_FindCombo As TextCrawler.MyComboBox
    Friend WithEvents ScratchPadBtn As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LineFwdBtn As System.Windows.Forms.Button
    Friend WithEvents LineBackBtn As System.Windows.Forms.Button
    Friend WithEvents FindZoomBtn As System.Windows.Forms.Button

End Class
