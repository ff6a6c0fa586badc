' Declares a designer-generated Windows Forms window whose menu items, separators, buttons, combo
' boxes, tab page, labels and status labels are held as WithEvents fields, so Handles clauses can
' bind to their events. The constructor calls InitializeComponent. Dispose releases the designer's
' components container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class RepForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Public WithEvents means any method with a Handles clause on one of these items gets its
    ''' events, and assigning a different object to the field moves that binding to the new object.
    ''' </summary>
    Public WithEvents mExportMatch As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mExportDetail As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mdiv0 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mOpts As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mDiv2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mViewExtrWin As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mDiv3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mShowAll As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mAllFound As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mView As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mRETest As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mBatch As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mTools As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mInstructions As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mweb As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mweb2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mDiv1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mAbout As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These controls are Friend rather than Public, so they can be reached only from code in the
    ''' same assembly.
    ''' </summary>
    Friend WithEvents RE_FindZoomBtn As System.Windows.Forms.Button
    Friend WithEvents RepZoomBtn As System.Windows.Forms.Button
    Friend WithEvents RE_RepZoomBtn As System.Windows.Forms.Button
    Friend WithEvents CharMapBtn As System.Windows.Forms.Button
    Friend WithEvents MultiFolderBtn As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PropertiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemCopyFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CharacterMapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarkStatusLbl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mShowNoMatch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReplaceTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents FuzzyTab As System.Windows.Forms.TabPage
    Friend WithEvents FuzzyFindCombo As TextCrawler.MyComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents FuzzyTolCombo As TextCrawler.MyComboBox
    Friend WithEvents FuzzyTolerance As System.Windows.Forms.Label
    Friend WithEvents FuzzyMatchChk As System.Windows.Forms.CheckBox
    Friend WithEvents FuzzyType As TextCrawler.MyComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mDonate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PreviewRepToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrevReplaceScratchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemCopyPath As System.Windows.Forms.ToolStripMenuItem

    Private SplitDrag As Boolean
    ''' <summary>
    ''' Holds a ZoomText reference that stays Nothing until some code assigns one.
    ''' </summary>
    Private RepZoomWin As ZoomText

    ''' <summary>
    ''' Public and starting at False, so code outside this form can read or change the flag.
    ''' </summary>
    Public MSelecting As Boolean = False

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this constructor under Just My Code. Every
    ''' control field starts as Nothing, so any code that uses the controls must run after
    ''' InitializeComponent.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True on an explicit Dispose call and False from the finalizer, so the
        ' components container is released only on the explicit path. The Nothing check covers a
        ' form whose container was never created.
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base cleanup runs whether Disposing is True or False, and only after the components
        ' container has been released.
        MyBase.Dispose(Disposing)
    End Sub

End Class
