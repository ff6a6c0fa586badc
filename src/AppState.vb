' Holds application-wide settings and run state as shared module fields, and supplies small
' helpers for formatting sizes and durations, capping combo-box histories, tidying context-menu
' separators, removing array items, sizing tab controls and appending to a log file. When
' FINDF_FORM is defined, ProcessCommandLine maps command-line switches onto FindF controls and may
' open a single file in SingleFileF. LoadSettings copies SettingsModule.Settings into these fields
' and FindF's controls, and SaveSettings copies them back with the same pairings. LoadSettings has
' to run before anything reads the fields it fills, such as ComboMaxItems for AddToHistory or
' LogFileName for LogMessage. FormatFileSize and FormatDuration work from their arguments and
' String_ constants.
Imports System.IO
Imports System.Collections.Specialized

Friend Module AppState

    Public ResourceKeyA As String = "\"
    Public ResourceKeyB As String = "/"

    Public ScanSubs As Boolean
    Public KeepBackups As Boolean
    Public ClearTextExtract As Boolean
    Public ExtractFileNames As Boolean
    Public UseFileCache As Boolean
    ''' <summary>
    ''' Upper limit on entries per history combo. AddToHistory trims a full list to this count
    ''' whenever it adds a new entry.
    ''' </summary>
    Public ComboMaxItems As Int32
    Public ConfirmReplaceCount As Boolean
    Public LinePreview As Integer
    Public EndPreview As Integer
    Public MidPreview As Integer

    Public PreviewAll As Boolean
    Public ShowAll As Integer
    Public ShowLineNumbers As Boolean
    Public PreviewWrap As Boolean
    Public KeepTimeStamps As Boolean

    Public LinesToPreview As Integer = 0

    Public DefaultEncoding As Integer
    Public WriteUtf8IfAnsi As Boolean
    Public HideEmptyBatchPreview As Boolean
    Public ReplaceSpecialChars As Boolean
    Public RegExIndented As Boolean
    Public RegExCultureInvariant As Boolean
    Public RegExEcmaScript As Boolean
    Public LineEndType As Integer
    ''' <summary>
    ''' When no editor font is stored, LoadSettings falls back to cboFind's font. This is the only
    ''' font that gets a fallback.
    ''' </summary>
    Public EditorFont As Font
    Public PreviewFont As Font
    Public PreviewHighlightFont As Font
    Public HighlightForeColour As Color
    Public HighlightBackColour As Color
    Public HighlightAltBackColour As Color
    Public PreviewColour As Color
    Public PreviewDimColour As Color
    Public DoubleClickDefault As Boolean
    Public DoubleClickApp As String
    Public DoubleClickParams As String
    Public LastOpenedFile As String
    Public DiffApp As String
    ''' <summary>
    ''' FileTypeNames and FileTypeFilters are parallel: the filter at index j belongs to the name at
    ''' index j. LoadSettings, FileTypesDefault and SaveSettings all size and fill the two arrays
    ''' together.
    ''' </summary>
    Public FileTypeNames() As String
    Public FileTypeFilters() As String

    ' Filters
    Public FileFilter As ReplaceDefaults.TimeRange = New ReplaceDefaults.TimeRange
    ''' <summary>
    ''' FileFilter above and FolderFilter are created at module start, so LoadSettings can assign
    ''' their properties without a Nothing check. Only FileFilter carries the IsRelative and Span
    ''' values.
    ''' </summary>
    Public FolderFilter As ReplaceDefaults.TimeRange = New ReplaceDefaults.TimeRange
    Public FilterNoHiddenFolders As Boolean
    Public FilterNoHiddenFiles As Boolean
    ''' <summary>
    ''' Stored and restored with the other settings. LogMessage writes whenever LogFileName is
    ''' non-empty and does not read this flag.
    ''' </summary>
    Public LogToFile As Boolean
    ''' <summary>
    ''' Path that LogMessage appends to. LoadSettings fills it with a file under My Documents when
    ''' the stored name is empty.
    ''' </summary>
    Public LogFileName As String
    Public CopyDestination As String
    Public CopyOverwrite As Boolean
    Public ReservedFlag As Boolean
    Public ReservedCount As Integer
    Public ReservedFlagE As Boolean = False
    Public LastSearch As ReplaceDefaults.OperationState = New ReplaceDefaults.OperationState
    Public ReservedIndex As Integer
    Public ReservedTextA As String
    Public LibraryPattern As String
    Public LibraryReplacement As String
    Public ReservedTextD As String

    ''' <summary>
    ''' Set True by CloseOpenForms before it starts closing windows. Nothing in this module resets
    ''' it.
    ''' </summary>
    Public ClosingForms As Boolean
    Public StopRequested As Boolean
    Public ReservedFlagC As Boolean
    Public FileCacheUpToDate As Boolean = False
    Public FormLocation As Point
    Public FormSize As Size
    Public ReservedNumber As Integer
    Public VariationTypes As SessionState = New SessionState
    Public TaskRules() As ReplaceDefaults.RegexRule
    ''' <summary>
    ''' Set by ProcessCommandLine when a file named on the command line does not exist or fails to
    ''' load in SingleFileF.
    ''' </summary>
    Public OpenFailed As Boolean
    Public FindReplaceTarget As Integer
    Public MovePause As Boolean

    ''' <summary>
    ''' These flags record what ProcessCommandLine found. ArgsHandled is set when a switch or file
    ''' was acted on. ArgFindRequested and ArgReplaceRequested are set when their matching switches
    ''' appear, ArgUnattended by -shoutadmin, and ArgEditorTextSet once -tab1 has reset the folder
    ''' box.
    ''' </summary>
    Public ArgsHandled As Boolean = False
    Public ArgFindRequested As Boolean = False
    Public ArgReplaceRequested As Boolean = False
    Public ArgUnattended As Boolean = False
    Public ArgEditorTextSet As Boolean = False
    Public PendingArgA As String = String.Empty
    Public PendingArgB As String = String.Empty

#If FINDF_FORM Then ' These drive the FindF form, which is not in this build (see README).
    ''' <summary>
    ''' Walks every argument, comparing a lower-cased copy against the known switches while using
    ''' the original text for values. -tab1, -tab2, -tab3 and -selectedfile consume the following
    ''' argument by advancing i, which VB allows inside a For loop. -search and -dir read the next
    ''' argument without advancing, so that value is visited again and falls to Case Else, which
    ''' only acts at index 1. Any exception ends processing with one generic message.
    ''' </summary>
    Sub ProcessCommandLine()
        Try
            ' GetCommandLineArgs puts the executable path at element 0, so a launch with no
            ' arguments has Length 1. In that case the loop is skipped and initFile stays empty.
            Dim args() As String = System.Environment.GetCommandLineArgs()
            Dim i As Integer
            Dim filepath As String = String.Empty
            Dim li As String
            Dim initFile As String = String.Empty

            If args.Length > 1 Then
                For i = 0 To args.Length - 1
                    li = args(i).ToLower

                    Select Case li
                        Case "-runstarttab"
                            ArgFindRequested = True

                        Case "-runseachesalltab"
                            ArgReplaceRequested = True

                        Case "-search"
                            If args.Length > i + 1 Then
                                filepath = args(i + 1)
                                FindF.tcFind.SelectedIndex = 0
                                FindF.cboFind.Text = filepath
                                ArgFindRequested = True
                            End If

                        Case "-dir"
                            If args.Length > i + 1 Then
                                filepath = args(i + 1)
                                FindF.tcFind.SelectedIndex = 1
                                FindF.cboRegEx.Text = filepath
                                ArgFindRequested = True
                            End If

                        Case "-shoutadmin"
                            ArgUnattended = True
                            ArgsHandled = True

                        Case "-tab1"
                            If args.Length > i + 1 Then
                                filepath = args(i + 1)
                                i = i + 1

                                ' Only the first -tab1 clears the folder box and selects the
                                ' RunSearches tab. A later -tab1 just overwrites the text, so the
                                ' last value wins.
                                If Not ArgEditorTextSet Then
                                    FindF.cboDir.Text = String.Empty
                                    ArgEditorTextSet = True
                                    FindF.TabControl1.SelectedTab = FindF.RunSearches
                                End If
                                FindF.cboDir.Text = filepath
                            End If
                            ArgsHandled = True

                        Case "-tab2"
                            If args.Length > i + 1 Then
                                filepath = args(i + 1)
                                i = i + 1
                                FindF.cboFName.Text = filepath
                                FindF.TabControl1.SelectedTab = FindF.UsageLists
                            End If
                            ArgsHandled = True

                        Case "-tab3"
                            If args.Length > i + 1 Then
                                filepath = args(i + 1)
                                i = i + 1
                                FindF.cboNewFolder.Text = filepath
                                FindF.phOutput.SelectedTab = FindF.FileRenameTools
                                FindF.chkNewFolder.Checked = True
                            End If
                            ArgsHandled = True

                        ' The named file is only recorded here and is opened after the loop, so a
                        ' later -selectedfile replaces an earlier one.
                        Case "-selectedfile"
                            If args.Length > i + 1 Then
                                filepath = args(i + 1)
                                i = i + 1
                                initFile = filepath
                            End If

                        Case Else

                            ' A bare first argument is treated as either a file to open or a
                            ' folder to search. Every occurrence of jl_EndQuote is removed first.
                            ' If the result is longer than four characters and its last four equal
                            ' String_vbExt, it becomes initFile. Otherwise it goes into the folder
                            ' box and the first file-search tab is selected.
                            If i = 1 Then
                                If args.Length > 1 Then
                                    Dim sTmp As String = Replace(args(1), jl_EndQuote, String.Empty)
                                    If sTmp.Length > 4 Then
                                        If sTmp.Substring(sTmp.Length - 4, 4) = String_vbExt Then
                                            initFile = sTmp
                                        End If
                                    End If
                                    If initFile = String.Empty Then
                                        FindF.cboDir.Text = sTmp
                                        FindF.TabControl1.SelectedIndex = 0
                                    End If
                                End If
                            End If
                    End Select
                Next
            End If

            ' SingleFileF is shown before loading and hidden again if GetIni or LoadData reports
            ' failure. LoadData runs only when GetIni succeeded. A path that does not exist skips
            ' the form entirely and just sets OpenFailed.
            If initFile <> String.Empty Then
                If File.Exists(initFile) Then
                    SingleFileF.Show()
                    OpenFailed = Not SingleFileF.GetIni(initFile)
                    If Not OpenFailed Then
                        OpenFailed = Not SingleFileF.LoadData()
                    End If
                    If OpenFailed Then
                        SingleFileF.Hide()
                    End If
                Else
                    OpenFailed = True
                End If
                ' Set whenever a file was named, whether or not it opened.
                ArgsHandled = True
            End If

        Catch ex As Exception
            MsgBox("Error getting command line args")
        End Try
    End Sub

    ''' <summary>
    ''' Copies each stored setting into the module fields and FindF controls, applying defaults
    ''' where a stored value is empty or below range. Everything runs in one Try block, so the first
    ''' failure stops all later assignments and shows String_SettingsLoadErr with the exception
    ''' text. Examples of such failures are a stored tab index past the end or a NumericUpDown value
    ''' outside its limits. History combos are appended to, not cleared, so calling this twice
    ''' duplicates their entries.
    ''' </summary>
    Sub LoadSettings()
        Try

            LogToFile = SettingsModule.Settings.LogToFile
            LogFileName = SettingsModule.Settings.LogFileName

            If LogFileName = String.Empty Then
                ' An empty stored name becomes My Documents combined with String_Log through
                ' Path.Combine, so LogMessage has a target from here on.
                LogFileName = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), String_Log)
            End If

            ' CONTEXT MENU PREVIEW

            LinePreview = SettingsModule.Settings.LinePrev
            ' A stored LinePrev of 0 or below is replaced by 100. EndPrev and MidPrev are taken as
            ' stored, with no such floor.
            If LinePreview < 1 Then LinePreview = 100
            EndPreview = SettingsModule.Settings.EndPrev
            MidPreview = SettingsModule.Settings.MidPrev

            LinesToPreview = SettingsModule.Settings.LinesToPreview

            ScanSubs = SettingsModule.Settings.ScanSubs
            ' The module field and the checkbox are set together. SaveSettings later reads
            ' ScanSubs rather than the checkbox, so checkbox changes reach the settings only
            ' through that field.
            If ScanSubs = True Then
                FindF.chkScanSubdirs.CheckState = CheckState.Checked
            Else
                FindF.chkScanSubdirs.CheckState = CheckState.Unchecked
            End If

            UseFileCache = SettingsModule.Settings.FileCache
            ClearTextExtract = SettingsModule.Settings.ClrTxtExtr
            KeepBackups = SettingsModule.Settings.Baks
            ExtractFileNames = SettingsModule.Settings.ExtractFileNm

            ComboMaxItems = SettingsModule.Settings.ComboMax

            CopyOverwrite = SettingsModule.Settings.CopyOverwrite
            CopyDestination = SettingsModule.Settings.CopyDest

            'Search tab
            FindF.tcFind.SelectedIndex = SettingsModule.Settings.FindTabNo

            'File Search tab
            FindF.TabControl1.SelectedIndex = SettingsModule.Settings.FileSearchTabNo

            'Output tab
            FindF.phOutput.SelectedIndex = SettingsModule.Settings.OutputTabNo

            'Read mode tab
            FindF.cboReadMode.SelectedIndex = SettingsModule.Settings.ReadModeTabNo

            'clrtxt
            FindF.chkClrText.Checked = SettingsModule.Settings.ClrTxt
            FindF.chkClipClrTxt.Checked = SettingsModule.Settings.ClrTxtClip

            ' Each of these stored Booleans maps only to Checked or Unchecked, and the
            ' indeterminate state is never restored. SaveSettings treats anything but Checked as
            ' False.
            If Not SettingsModule.Settings.CaseSens Then
                FindF.chkCaseSens.CheckState = CheckState.Unchecked
            Else
                FindF.chkCaseSens.CheckState = CheckState.Checked
            End If

            If Not SettingsModule.Settings.WholeWord Then
                FindF.chkWholeWord.CheckState = CheckState.Unchecked
            Else
                FindF.chkWholeWord.CheckState = CheckState.Checked
            End If

            If Not SettingsModule.Settings.RE_CaseSens Then
                FindF.chkREcSens.CheckState = CheckState.Unchecked
            Else
                FindF.chkREcSens.CheckState = CheckState.Checked
            End If

            If Not SettingsModule.Settings.RE_Multiline Then
                FindF.AllowMultiLineRE.CheckState = CheckState.Unchecked
            Else
                FindF.AllowMultiLineRE.CheckState = CheckState.Checked
            End If

            If Not SettingsModule.Settings.RE_Singleline Then
                FindF.chkREsingleLine.CheckState = CheckState.Unchecked
            Else
                FindF.chkREsingleLine.CheckState = CheckState.Checked
            End If

            FindF.chkWhitespace.Checked = SettingsModule.Settings.Whitespace
            FindF.chkShowPrev.Checked = SettingsModule.Settings.ShowPreview

            ' MISC Show
            PreviewAll = SettingsModule.Settings.PreviewAll
            HideEmptyBatchPreview = SettingsModule.Settings.HideEmptyBatchCommandPreview
            ShowAll = SettingsModule.Settings.ShowAll
            ShowLineNumbers = SettingsModule.Settings.ShowLineNos
            PreviewWrap = SettingsModule.Settings.Prev_Wrap
            ' The wrap setting is applied to txtPreview at once, as well as being kept in
            ' PreviewWrap.
            FindF.txtPreview.WordWrap = PreviewWrap
            KeepTimeStamps = SettingsModule.Settings.TimeStampKeep

            'Replace specific
            ConfirmReplaceCount = SettingsModule.Settings.ReplaceCountConfirm

            RegExCultureInvariant = SettingsModule.Settings.RE_CultureInvariant
            RegExEcmaScript = SettingsModule.Settings.RE_ECMA
            RegExIndented = SettingsModule.Settings.RE_Indented
            ReplaceSpecialChars = SettingsModule.Settings.ReplaceSpecial
            LineEndType = SettingsModule.Settings.LineEndType

            'Binary mode

            FindF.chkBinaryMode.Checked = SettingsModule.Settings.BinaryFileMode
            DefaultEncoding = SettingsModule.Settings.DefaultEncoding
            WriteUtf8IfAnsi = SettingsModule.Settings.WriteUTF8ifANSI

            'Limit lines

            FindF.chkLineMode.Checked = SettingsModule.Settings.LineMode
            ' CDec is needed because NumericUpDown.Value is Decimal. A stored value outside the
            ' control's Minimum or Maximum throws and ends loading.
            FindF.nudLimitStart.Value = CDec(SettingsModule.Settings.LimitLineFrom)
            FindF.nudLimitEnd.Value = CDec(SettingsModule.Settings.LimitLineTo)
            FindF.chkLineEnable.Checked = SettingsModule.Settings.LimitLineToEn

            'fonts
            PreviewFont = SettingsModule.Settings.PreviewFont
            PreviewHighlightFont = SettingsModule.Settings.PrevHighFont
            ' PreviewFont and PreviewHighlightFont above are taken exactly as stored. Only the
            ' editor font is replaced when Nothing.
            If SettingsModule.Settings.EditorFont Is Nothing Then
                EditorFont = FindF.cboFind.Font
            Else
                EditorFont = SettingsModule.Settings.EditorFont
            End If

            'colours
            HighlightForeColour = SettingsModule.Settings.HiLiteForeColour
            HighlightBackColour = SettingsModule.Settings.HiLiteBackColour
            HighlightAltBackColour = SettingsModule.Settings.HiLiteAltBackColour
            PreviewColour = SettingsModule.Settings.PreviewColour
            PreviewDimColour = SettingsModule.Settings.PrevDimColour

            LastOpenedFile = SettingsModule.Settings.LastOWFile

            DoubleClickDefault = SettingsModule.Settings.DblClick_Default
            DoubleClickApp = SettingsModule.Settings.DblClick_App
            DoubleClickParams = SettingsModule.Settings.DblClick_Params
            DiffApp = SettingsModule.Settings.DiffApp

            ' FINDF -------------------------------------------

            FindF.cboFind.Text = SettingsModule.Settings.LastFind
            ' A history collection can be Nothing when it has never been saved, so each one is
            ' checked before it is enumerated.
            If SettingsModule.Settings.FindStrings IsNot Nothing Then
                For Each li_str As String In SettingsModule.Settings.FindStrings
                    FindF.cboFind.Items.Add(li_str)
                Next
            End If

            ' REPLACE ----------------------------------------

            FindF.cboReplace.Text = SettingsModule.Settings.LastRep
            If SettingsModule.Settings.ReplaceStrings IsNot Nothing Then
                For Each li_str As String In SettingsModule.Settings.ReplaceStrings
                    FindF.cboReplace.Items.Add(li_str)
                Next
            End If
            FindF.cboSpecialReplace.SelectedIndex = SettingsModule.Settings.SpecialReplaceMode

            With FindF
                If SettingsModule.Settings.RegExFindHist IsNot Nothing Then
                    For Each li_str As String In SettingsModule.Settings.RegExFindHist
                        .cboRegEx.Items.Add(li_str)
                    Next
                End If

                .cboRegEx.Text = SettingsModule.Settings.LastRE

                If SettingsModule.Settings.RegExRepHist IsNot Nothing Then
                    For Each li_str As String In SettingsModule.Settings.RegExRepHist
                        .cboRegExR.Items.Add(li_str)
                    Next
                End If

                .cboRegExR.Text = SettingsModule.Settings.LastRERep
                .cboRegExSpecial.SelectedIndex = SettingsModule.Settings.SpecialReplaceModeRE

                'Fuzzy
                .txtTol.Text = CStr(SettingsModule.Settings.FuzzyTol)
                If SettingsModule.Settings.FuzzyFindHist IsNot Nothing Then
                    For Each li_str As String In SettingsModule.Settings.FuzzyFindHist
                        .cboFuzzyFind.Items.Add(li_str)
                    Next
                End If
                .cboFuzzyFind.Text = SettingsModule.Settings.LastFuzzy
                .chkFuzzyMatch.Checked = SettingsModule.Settings.FuzzyExactMatch

                ' Dir
                If SettingsModule.Settings.FolderHistory IsNot Nothing Then
                    For Each li_str As String In SettingsModule.Settings.FolderHistory
                        .cboDir.Items.Add(li_str)
                    Next
                End If

                .cboDir.Text = SettingsModule.Settings.LastDir

                ' AF - FILE FILTERS -------------------------------

                FileFilter.HasEnd = SettingsModule.Settings.FileFiltCr
                FileFilter.HasStart = SettingsModule.Settings.FileFiltMod
                FileFilter.Start = SettingsModule.Settings.FileFiltDtFrom
                FileFilter.[End] = SettingsModule.Settings.FileFiltDtTo
                FileFilter.IsRelative = SettingsModule.Settings.Filter_Recent
                FileFilter.Span = SettingsModule.Settings.Filter_RecentTol

                FolderFilter.HasEnd = SettingsModule.Settings.FolderFiltCr
                FolderFilter.HasStart = SettingsModule.Settings.FolderFiltMod
                FolderFilter.Start = SettingsModule.Settings.FolderFiltDtFrom
                FolderFilter.[End] = SettingsModule.Settings.FolderFiltDtTo

                FilterNoHiddenFiles = SettingsModule.Settings.Filter_NoHiddenFiles
                FilterNoHiddenFolders = SettingsModule.Settings.Filter_NoHiddenFolders

                If SettingsModule.Settings.FilterList IsNot Nothing Then
                    For Each li_str As String In SettingsModule.Settings.FilterList
                        .cboAF.Items.Add(li_str)
                    Next
                End If

                .cboAF.Text = SettingsModule.Settings.LastFilter

                If SettingsModule.Settings.Exclude_List IsNot Nothing Then
                    For Each li_str As String In SettingsModule.Settings.Exclude_List
                        .cboExclude.Items.Add(li_str)
                    Next
                End If
                .cboExclude.Text = SettingsModule.Settings.Exclude_Last

            End With

            ' FileTypes -------------------------------------------

            If SettingsModule.Settings.FileTypeNames IsNot Nothing Then
                ' Both arrays are sized from the name count, and filters are read at the same
                ' index. A stored filter list shorter than the name list therefore throws and
                ' aborts the rest of loading.
                ReDim FileTypeNames(SettingsModule.Settings.FileTypeNames.Count - 1)
                ReDim FileTypeFilters(SettingsModule.Settings.FileTypeNames.Count - 1)
                For j As Integer = 0 To SettingsModule.Settings.FileTypeNames.Count - 1
                    FileTypeNames(j) = SettingsModule.Settings.FileTypeNames.Item(j)
                    FileTypeFilters(j) = SettingsModule.Settings.FileTypeFilters.Item(j)
                Next
            End If

            ' Single file history

            If SettingsModule.Settings.SingleFileHist IsNot Nothing Then
                For Each li_str As String In SettingsModule.Settings.SingleFileHist
                    FindF.cboFName.Items.Add(li_str)
                Next
            End If
            FindF.cboFName.Text = SettingsModule.Settings.LastSingleFile

            ' Output ------------------------------------------

            FindF.chkNewFolder.Checked = SettingsModule.Settings.OutputNewFolder
            FindF.chkNewFolderS.Checked = SettingsModule.Settings.OutputNewFolderStruct

            If SettingsModule.Settings.OutputFolderHistory IsNot Nothing Then
                For Each li_str As String In SettingsModule.Settings.OutputFolderHistory
                    FindF.cboNewFolder.Items.Add(li_str)
                Next
            End If

            FindF.cboNewFolder.Text = SettingsModule.Settings.OutputNewFolderName

            FindF.chkNewFile.Checked = SettingsModule.Settings.OutputNewFile

            FindF.txtPrefix.Text = SettingsModule.Settings.PrefixOut
            FindF.txtSuffix.Text = SettingsModule.Settings.SuffixOut

            ' main form
            FindF.Location = SettingsModule.Settings.Form_Location
            FindF.Size = SettingsModule.Settings.Form_Size

            FindF.splDragline.Top = SettingsModule.Settings.Form_Dragline

            If SettingsModule.Settings.Form_Maximized = 1 Then
                FindF.WindowState = FormWindowState.Maximized
            End If

            ' Defaults are used only when no stored names were loaded at all. A stored list of any
            ' length, even an empty one, yields a non-Nothing array and is kept.
            If FileTypeNames Is Nothing Then
                FileTypesDefault()
            End If

            ' Layout changes are applied after size, splitter position and window state have been
            ' restored.
            If SettingsModule.Settings.Layout_Vertical Then
                FindF.VerticalLayout()
            End If

            If SettingsModule.Settings.Layout_Full Then
                FindF.FullFormLayoutToolStripMenuItem.Checked = True
                FindF.FullFormLayout()
            End If

            FindF.ShowItemsToolStripMenuItem.Checked = SettingsModule.Settings.Layout_ShowToolButtons
            If Not FindF.ShowItemsToolStripMenuItem.Checked Then
                FindF.ToolStrip1.Visible = False
            End If

            If SettingsModule.Settings.Layout_HideOutputSection Then
                FindF.HideOutputSection()
            End If

        Catch ex As Exception
            MsgBox(String_SettingsLoadErr & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the nine built-in file types, with index 0 as the "*" entry. Each filter string lists
    ''' patterns separated by semicolons.
    ''' </summary>
    Private Sub FileTypesDefault()
        ReDim FileTypeFilters(8)
        ReDim FileTypeNames(8)

        FileTypeFilters(0) = "*"
        FileTypeNames(0) = "All files"

        FileTypeFilters(1) = "*.txt"
        FileTypeNames(1) = "Text"

        FileTypeFilters(2) = "*.exe;*.htm;*.html;*.phtml;*.shtml;*.php;*.php2;*.php3;*.php4;*.php5;*.txt;*.doc;*.js;*.css;*.sql"
        FileTypeNames(2) = "Programming"

        FileTypeFilters(3) = "*.htm;*.html;*.phtml;*.shtml;jtm"
        FileTypeNames(3) = "Web Docs"

        FileTypeFilters(4) = "*.bmp;*.dib;*.rle;*.gif;*.ico;*.jpg;*.jpeg;*.jpe;*.jfif;*.tif;*.tiff;*.exif;*.png"
        FileTypeNames(4) = "Graphics"

        FileTypeFilters(5) = "*.asf;*.asx;*.avi;*.mov;*.mp2;*.mpg;*.mpeg;*.mpv2;*.qt;*.swf"
        FileTypeNames(5) = "Multimedia"

        FileTypeFilters(6) = "*.mp3;*.ra;*.ram;*.ogg;*.wma;*.wav;*.mid"
        FileTypeNames(6) = "Sound"

        FileTypeFilters(7) = "*.doc;*.rtf;*.wri;*.wpd;*.wp"
        FileTypeNames(7) = "Word processing"

        FileTypeFilters(8) = "*.bat"
        FileTypeNames(8) = "Batch"
    End Sub

    ''' <summary>
    ''' Mirrors LoadSettings, copying module fields and FindF control state into
    ''' SettingsModule.Settings. It only assigns properties and calls no save method itself. One Try
    ''' block covers everything, so a failure part-way leaves the later settings at their previous
    ''' values and shows String_SettingsSaveErr. For example, non-numeric text in txtTol makes CInt
    ''' throw.
    ''' </summary>
    Sub SaveSettings()
        Dim prop As ColumnHeader
        Dim ls_col As StringCollection
        Dim col As StringCollection

        Try

            SettingsModule.Settings.LogToFile = LogToFile
            SettingsModule.Settings.LogFileName = LogFileName

            SettingsModule.Settings.LastDir = FindF.cboDir.Text
            SettingsModule.Settings.LastFilter = FindF.cboAF.Text
            SettingsModule.Settings.LastSingleFile = FindF.cboFName.Text
            SettingsModule.Settings.Exclude_Last = FindF.cboExclude.Text

            SettingsModule.Settings.LinePrev = LinePreview
            SettingsModule.Settings.EndPrev = EndPreview
            SettingsModule.Settings.MidPrev = MidPreview
            SettingsModule.Settings.LinesToPreview = LinesToPreview

            SettingsModule.Settings.ScanSubs = ScanSubs
            SettingsModule.Settings.Baks = KeepBackups
            SettingsModule.Settings.ClrTxtExtr = ClearTextExtract
            SettingsModule.Settings.ExtractFileNm = ExtractFileNames
            SettingsModule.Settings.CopyOverwrite = CopyOverwrite
            SettingsModule.Settings.CopyDest = CopyDestination

            SettingsModule.Settings.FileCache = UseFileCache
            SettingsModule.Settings.ComboMax = ComboMaxItems

            SettingsModule.Settings.FindTabNo = FindF.tcFind.SelectedIndex
            SettingsModule.Settings.FileSearchTabNo = FindF.TabControl1.SelectedIndex
            SettingsModule.Settings.OutputTabNo = FindF.phOutput.SelectedIndex
            SettingsModule.Settings.ReadModeTabNo = FindF.cboReadMode.SelectedIndex
            SettingsModule.Settings.ClrTxt = FindF.chkClrText.Checked
            SettingsModule.Settings.ClrTxtClip = FindF.chkClipClrTxt.Checked

            SettingsModule.Settings.LastOWFile = LastOpenedFile

            SettingsModule.Settings.DblClick_Default = DoubleClickDefault
            SettingsModule.Settings.DblClick_App = DoubleClickApp
            SettingsModule.Settings.DblClick_Params = DoubleClickParams
            SettingsModule.Settings.DiffApp = DiffApp

            If FindF.chkCaseSens.CheckState = CheckState.Checked Then
                SettingsModule.Settings.CaseSens = True
            Else
                SettingsModule.Settings.CaseSens = False
            End If

            If FindF.chkWholeWord.CheckState = CheckState.Checked Then
                SettingsModule.Settings.WholeWord = True
            Else
                SettingsModule.Settings.WholeWord = False
            End If

            If FindF.chkREcSens.CheckState = CheckState.Checked Then
                SettingsModule.Settings.RE_CaseSens = True
            Else
                SettingsModule.Settings.RE_CaseSens = False
            End If

            If FindF.AllowMultiLineRE.CheckState = CheckState.Checked Then
                SettingsModule.Settings.RE_Multiline = True
            Else
                SettingsModule.Settings.RE_Multiline = False
            End If

            If FindF.chkREsingleLine.CheckState = CheckState.Checked Then
                SettingsModule.Settings.RE_Singleline = True
            Else
                SettingsModule.Settings.RE_Singleline = False
            End If

            SettingsModule.Settings.Whitespace = FindF.chkWhitespace.Checked
            SettingsModule.Settings.ShowPreview = FindF.chkShowPrev.Checked
            ' Vertical layout is read from the splitter's orientation, not from a flag. The hidden
            ' output section is read from phOutput's visibility.
            SettingsModule.Settings.Layout_Vertical = (FindF.splOutputSearch.Orientation = Orientation.Vertical)
            SettingsModule.Settings.Layout_Full = FindF.FullFormLayoutToolStripMenuItem.Checked
            SettingsModule.Settings.Layout_SplitterDist = FindF.splOutputSearch.SplitterDistance
            SettingsModule.Settings.Layout_ShowToolButtons = FindF.ShowItemsToolStripMenuItem.Checked
            SettingsModule.Settings.Layout_HideOutputSection = Not FindF.phOutput.Visible

            SettingsModule.Settings.PreviewAll = PreviewAll
            SettingsModule.Settings.HideEmptyBatchCommandPreview = HideEmptyBatchPreview
            SettingsModule.Settings.ShowAll = ShowAll
            SettingsModule.Settings.ShowLineNos = ShowLineNumbers
            SettingsModule.Settings.Prev_Wrap = PreviewWrap

            SettingsModule.Settings.TimeStampKeep = KeepTimeStamps
            SettingsModule.Settings.ReplaceCountConfirm = ConfirmReplaceCount

            SettingsModule.Settings.RE_Indented = RegExIndented
            SettingsModule.Settings.ReplaceSpecial = ReplaceSpecialChars
            SettingsModule.Settings.RE_ECMA = RegExEcmaScript
            SettingsModule.Settings.RE_CultureInvariant = RegExCultureInvariant

            SettingsModule.Settings.LineEndType = LineEndType

            SettingsModule.Settings.BinaryFileMode = FindF.chkBinaryMode.Checked
            SettingsModule.Settings.DefaultEncoding = DefaultEncoding
            SettingsModule.Settings.WriteUTF8ifANSI = WriteUtf8IfAnsi

            SettingsModule.Settings.LineMode = FindF.chkLineMode.Checked
            ' Convert.ToInt32 rounds the Decimal values, which LoadSettings turns back into
            ' Decimal with CDec.
            SettingsModule.Settings.LimitLineFrom = Convert.ToInt32(FindF.nudLimitStart.Value)
            SettingsModule.Settings.LimitLineTo = Convert.ToInt32(FindF.nudLimitEnd.Value)
            SettingsModule.Settings.LimitLineToEn = FindF.chkLineEnable.Checked

            SettingsModule.Settings.EditorFont = EditorFont
            SettingsModule.Settings.PreviewFont = PreviewFont
            SettingsModule.Settings.PrevHighFont = PreviewHighlightFont

            SettingsModule.Settings.HiLiteForeColour = HighlightForeColour
            SettingsModule.Settings.HiLiteBackColour = HighlightBackColour

            SettingsModule.Settings.HiLiteAltBackColour = HighlightAltBackColour
            SettingsModule.Settings.PreviewColour = PreviewColour
            SettingsModule.Settings.PrevDimColour = PreviewDimColour

            ' Each history list is rebuilt as a new StringCollection from the combo's current
            ' items, in display order. Entries that AddToHistory trimmed are therefore dropped
            ' from the stored history too.
            ls_col = New StringCollection
            For Each li_str As Object In FindF.cboFind.Items
                ls_col.Add(li_str.ToString)
            Next
            SettingsModule.Settings.FindStrings = ls_col
            SettingsModule.Settings.LastFind = FindF.cboFind.Text

            ls_col = New StringCollection
            For Each li_str As Object In FindF.cboReplace.Items
                ls_col.Add(li_str.ToString)
            Next
            SettingsModule.Settings.ReplaceStrings = ls_col
            SettingsModule.Settings.LastRep = FindF.cboReplace.Text
            SettingsModule.Settings.SpecialReplaceMode = FindF.cboSpecialReplace.SelectedIndex
            ls_col = New StringCollection
            For Each li_str As Object In FindF.cboRegEx.Items
                ls_col.Add(li_str.ToString)
            Next
            SettingsModule.Settings.RegExFindHist = ls_col
            SettingsModule.Settings.LastRE = FindF.cboRegEx.Text
            SettingsModule.Settings.SpecialReplaceModeRE = FindF.cboRegExSpecial.SelectedIndex
            ls_col = New StringCollection
            For Each li_str As Object In FindF.cboRegExR.Items
                ls_col.Add(li_str.ToString)
            Next
            SettingsModule.Settings.RegExRepHist = ls_col
            SettingsModule.Settings.LastRERep = FindF.cboRegExR.Text

            'fuzzy
            ls_col = New StringCollection
            For Each li_str As Object In FindF.cboFuzzyFind.Items
                ls_col.Add(li_str.ToString)
            Next
            SettingsModule.Settings.FuzzyFindHist = ls_col
            SettingsModule.Settings.LastFuzzy = FindF.cboFuzzyFind.Text
            SettingsModule.Settings.FuzzyTol = CInt(FindF.txtTol.Text)
            SettingsModule.Settings.FuzzyExactMatch = FindF.chkFuzzyMatch.Checked

            'dir

            ls_col = New StringCollection
            For Each li_str As Object In FindF.cboDir.Items
                ls_col.Add(li_str.ToString)
            Next
            SettingsModule.Settings.FolderHistory = ls_col

            SettingsModule.Settings.FileFiltCr = FileFilter.HasEnd
            SettingsModule.Settings.FileFiltMod = FileFilter.HasStart
            SettingsModule.Settings.FileFiltDtFrom = FileFilter.Start
            SettingsModule.Settings.FileFiltDtTo = FileFilter.[End]

            SettingsModule.Settings.Filter_Recent = FileFilter.IsRelative
            SettingsModule.Settings.Filter_RecentTol = FileFilter.Span

            SettingsModule.Settings.FolderFiltCr = FolderFilter.HasEnd
            SettingsModule.Settings.FolderFiltMod = FolderFilter.HasStart
            SettingsModule.Settings.FolderFiltDtFrom = FolderFilter.Start
            SettingsModule.Settings.FolderFiltDtTo = FolderFilter.[End]

            SettingsModule.Settings.Filter_NoHiddenFiles = FilterNoHiddenFiles
            SettingsModule.Settings.Filter_NoHiddenFolders = FilterNoHiddenFolders

            ls_col = New StringCollection
            For Each li_str As Object In FindF.cboAF.Items
                ls_col.Add(li_str.ToString)
            Next
            SettingsModule.Settings.FilterList = ls_col

            ls_col = New StringCollection
            For Each li_str As Object In FindF.cboExclude.Items
                ls_col.Add(li_str.ToString)
            Next
            SettingsModule.Settings.Exclude_List = ls_col

            ls_col = New StringCollection
            For Each li_str As Object In FindF.cboFName.Items
                ls_col.Add(li_str.ToString)
            Next
            SettingsModule.Settings.SingleFileHist = ls_col

            SettingsModule.Settings.OutputNewFolder = FindF.chkNewFolder.Checked
            SettingsModule.Settings.OutputNewFolderName = FindF.cboNewFolder.Text
            SettingsModule.Settings.OutputNewFolderStruct = FindF.chkNewFolderS.Checked

            SettingsModule.Settings.OutputNewFile = FindF.chkNewFile.Checked

            SettingsModule.Settings.PrefixOut = FindF.txtPrefix.Text
            SettingsModule.Settings.SuffixOut = FindF.txtSuffix.Text

            ls_col = New StringCollection
            For Each li_str As Object In FindF.cboNewFolder.Items
                ls_col.Add(li_str.ToString)
            Next
            SettingsModule.Settings.OutputFolderHistory = ls_col

            ' The parallel type arrays are stored as two separate collections whose indexes still
            ' match.
            col = New System.Collections.Specialized.StringCollection
            col.AddRange(FileTypeNames)
            SettingsModule.Settings.FileTypeNames = col
            col = New System.Collections.Specialized.StringCollection
            col.AddRange(FileTypeFilters)
            SettingsModule.Settings.FileTypeFilters = col

            ' Columns are visited in Index order. An index equal to the stored count appends a new
            ' entry, and any lower index overwrites one. Example: with three stored widths and
            ' five columns, indexes 0 to 2 are overwritten and 3 and 4 are appended, leaving both
            ' lists with five entries.
            For Each prop In FindF.lvFList.Columns
                If prop.Index = SettingsModule.Settings.FileListColWidths.Count Then
                    SettingsModule.Settings.FileListColWidths.Add(prop.Width.ToString)
                    SettingsModule.Settings.FileListColumnsDisplayIndex.Add(prop.DisplayIndex.ToString)
                Else
                    SettingsModule.Settings.FileListColWidths.Item(prop.Index) = prop.Width.ToString
                    SettingsModule.Settings.FileListColumnsDisplayIndex.Item(prop.Index) = prop.DisplayIndex.ToString
                End If
            Next

            ' Nothing about the window is saved while it is minimized, so the last normal bounds
            ' and the maximized flag are kept.
            If FindF.WindowState <> FormWindowState.Minimized Then

                ' Converting True to Short gives -1 in VB, so multiplying by -1 stores 1 for
                ' maximized and 0 otherwise. LoadSettings compares this value with 1.
                SettingsModule.Settings.Form_Maximized = CShort(FindF.WindowState = FormWindowState.Maximized) * -1

                ' Bounds and the splitter position are taken only from a normal window, so a
                ' maximized size never replaces the stored restore size.
                If FindF.WindowState <> FormWindowState.Maximized Then
                    SettingsModule.Settings.Form_Location = FindF.Location
                    SettingsModule.Settings.Form_Size = FindF.Size
                    SettingsModule.Settings.Form_Dragline = FindF.splDragline.Top
                End If
            End If

        Catch ex As Exception
            MsgBox(String_SettingsSaveErr & ex.Message)
        End Try
    End Sub
#End If


    ''' <summary>
    ''' Picks the largest unit whose power of 1024 fits in the size, searching from String_TB
    ''' (1024^4) down to bytes. Example: 1536 fails 1024^4 through 1024^2 and passes 1024^1, so 1.5
    ''' is formatted by ThreeNonZeroDigits and followed by String_LblBracketOpen and String_kB.
    ''' Exactly 0 and exactly 1 get their own strings. A value between 0 and 1, or below 0, matches
    ''' no unit and returns an empty string.
    ''' </summary>
    Public Function FormatFileSize(ByVal fileSize As Double) As String
        Dim ss As String
        ' fileSS(4) gives five slots, indexes 0 to 4, one per unit, so index i matches the power
        ' 1024^i used in the loop.
        Dim fileSS(4) As String
        Dim i As Integer
        Dim lb As String = String.Empty
        fileSS(0) = String_bytes
        fileSS(1) = String_kB
        fileSS(2) = String_MB
        fileSS(3) = String_GB
        fileSS(4) = String_TB

        If fileSize = 0 Then
            ss = String_Empty
        ElseIf fileSize = 1 Then
            ss = String_1byte
        Else
            For i = UBound(fileSS) To 0 Step -1
                If fileSize >= Math.Pow(1024, i) Then
                    lb = ThreeNonZeroDigits(fileSize / (Math.Pow(1024, i))) & String_LblBracketOpen & fileSS(i)
                    Exit For
                End If
            Next
            ss = lb
        End If

        Return ss
    End Function

    ''' <summary>
    ''' Formats a scaled size. If its string form parses as an Integer, the whole number is printed
    ''' without decimals: 2048 bytes scale to 2, which prints "2". Otherwise, values of 100 or more
    ''' are rounded by CInt, which takes halves to the even neighbour, so 150.5 prints 150. Values
    ''' from 10 up to 100 use String_FormatNumOne, and smaller values use String_FormatNumTwo.
    ''' </summary>
    Private Function ThreeNonZeroDigits(ByVal ls As Double) As String
        Dim size As String
        Dim li As Integer

        If Integer.TryParse(CType(ls, String), li) Then
            size = Int(ls).ToString
        ElseIf ls >= 100 Then
            size = Format(CInt(ls), String.Empty)
        ElseIf ls >= 10 Then
            size = Format(ls, String_FormatNumOne)
        Else
            size = Format(ls, String_FormatNumTwo)
        End If

        Return size
    End Function

    ''' <summary>
    ''' Puts a new, non-empty entry at the top of the combo list and keeps the list at ComboMaxItems
    ''' entries. Text already present, by exact case-sensitive match, stays where it is rather than
    ''' moving up. When the list is full, items from the end down to index ComboMaxItems-1 are
    ''' removed first. Example: with ComboMaxItems 10 and 12 items, indexes 11, 10 and 9 go, leaving
    ''' 9, and the insert brings the count back to 10.
    ''' </summary>
    Public Sub AddToHistory(ByRef ByText As String, ByRef CB As EnterSubmitComboBox)
        Try

            If ByText <> String.Empty Then
                If Not CB.Items.Contains(ByText) Then
                    If CB.Items.Count >= ComboMaxItems Then
                        For i As Integer = CB.Items.Count - 1 To ComboMaxItems - 1 Step -1
                            CB.Items.RemoveAt(i)
                        Next
                    End If

                    CB.Items.Insert(0, ByText)
                End If
            End If
        Catch ex As Exception
            MsgBox(String_AddToHistErr & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the string to Process.Start. Any failure is reported in a message box with the path
    ''' and exception text instead of propagating.
    ''' </summary>
    Public Sub OpenPath(ByRef LinkURL As String)
        Try
            System.Diagnostics.Process.Start(LinkURL)
        Catch ex As Exception
            MsgBox(String_OpenLinkErr & LinkURL & String_Error & ex.Message)
        End Try
    End Sub

#If FINDF_FORM Then ' Closes every form but Form1, the FindF generation's main window (see README).
    ''' <summary>
    ''' Closes forms from the end of Application.OpenForms backwards, because each successful Close
    ''' removes that form and would shift later indexes. Form1 is skipped. ClosingForms is raised
    ''' first, so handlers running during these closes can see it. When IncludePopups is False, the
    ''' loop stops once the collection still has more than i entries after a close. That happens
    ''' when the form just closed stayed open, or when a form above it, such as Form1, was left in
    ''' place.
    ''' </summary>
    Public Sub CloseOpenForms(ByVal IncludePopups As Boolean)
        Dim i As Integer
        Dim li_form As Form
        ClosingForms = True

        For i = Application.OpenForms.Count - 1 To 0 Step -1
            If Application.OpenForms.Item(i) IsNot Form1 Then
                li_form = Application.OpenForms.Item(i)
                li_form.Close()

                If IncludePopups = False Then
                    If Application.OpenForms.Count > i Then Exit For
                End If
            End If
        Next
    End Sub
#End If

    ''' <summary>
    ''' Rounds the seconds with CInt, which takes halves to the even neighbour and throws
    ''' OverflowException beyond the Integer range. The output starts at the largest unit the total
    ''' reaches, then lists every smaller unit, zeros included. Example: 3725 seconds is 1 hour 2
    ''' minutes 5 seconds, so TotalHours is at least 1 and the result is 1, String_Hours, 2,
    ''' String_Min, 5, String_Sec.
    ''' </summary>
    Public Function FormatDuration(ByVal t As Double) As String
        Dim ts As TimeSpan
        ts = New TimeSpan(0, 0, CInt(t))

        If ts.TotalDays >= 1 Then
            Return ts.Days & String_Days & ts.Hours & String_Hours & ts.Minutes & String_Min & ts.Seconds & String_Sec
        ElseIf ts.TotalHours >= 1 Then
            Return ts.Hours & String_Hours & ts.Minutes & String_Min & ts.Seconds & String_Sec
        ElseIf ts.TotalMinutes >= 1 Then
            Return ts.Minutes & String_Min & ts.Seconds & String_Sec
        Else
            Return ts.Seconds & String_Sec
        End If
    End Function

    ''' <summary>
    ''' Returns the executable's own folder unless that path contains the Program Files folder path.
    ''' In that case it returns LocalApplicationData with String_Log_File appended and creates the
    ''' folder if needed. The append is plain concatenation, so any separator has to come from that
    ''' constant. The Contains test is an ordinal, case-sensitive substring match.
    ''' </summary>
    Public Function GetAppDataFolder() As String
        Dim inf As FileInfo = New FileInfo(Application.ExecutablePath)
        Dim foldName As String = inf.DirectoryName
        If foldName.Contains(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)) Then
            foldName = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & String_Log_File
            If Not Directory.Exists(foldName) Then
                Directory.CreateDirectory(foldName)
            End If
        End If
        Return foldName
    End Function

    ''' <summary>
    ''' Hides separators that would appear at the start of the menu, twice in a row, or at the end,
    ''' deciding only from items whose Available is True. Call it after the other items' Available
    ''' flags are final. Example: for Sep, A, Sep, Sep, B, Sep, index 0 is hidden, 2 is shown, 3 is
    ''' hidden, and 5 is shown in the loop, then hidden afterwards as the trailing one.
    ''' </summary>
    Public Sub FixSeparators(ByRef ms As ContextMenuStrip)
        Dim li, lstSeps As Integer
        Dim sep, prevSep As Boolean
        sep = False
        prevSep = True
        lstSeps = -1
        For li = 0 To ms.Items.Count - 1
            If TypeOf ms.Items(li) Is ToolStripSeparator Then
                If sep Or prevSep Then      ' Two separators in a row = hide
                    ms.Items(li).Available = False
                Else
                    ms.Items(li).Available = True
                    sep = True
                    prevSep = False
                    lstSeps = li    ' Mark which one to hide in case of ms end
                End If
            Else
                If ms.Items(li).Available Then  ' If visible, reset stuff
                    sep = False
                    lstSeps = -1
                    prevSep = False
                End If
            End If
        Next

        ' If lstSeps is still set, no visible item followed the last shown separator, so that
        ' separator is hidden.
        If lstSeps > -1 Then
            ms.Items(lstSeps).Available = False
        End If
    End Sub

    ' This function removes an Array's item value
    Public Sub RemoveArrayItemAt(Of T)(ByRef arr() As T, ByVal Index As Integer)

        ' Builds a new array one element shorter and assigns it through ByRef, so the caller's
        ' variable ends up on the new array. Both copies count from source index 0, which fits
        ' zero-based arrays. An empty or Nothing array, or an out-of-range index, ends in the
        ' Catch, which shows msg_ArrayRemoveFail and leaves arr unchanged.
        Try

            ' UBnd is the element count minus one for a zero-based array.
            Dim UpperIdx As Integer = arr.GetUpperBound(0)

            Dim LowerIdx As Integer = arr.GetLowerBound(0)
            Dim UBnd As Integer = UpperIdx - LowerIdx

            If Index < LowerIdx OrElse Index > UpperIdx Then Throw New ArgumentOutOfRangeException(String.Format("index should be between {0} and {1}", LowerIdx, UpperIdx))

            ' NewArray(UBnd - 1) holds UBnd elements, one fewer than arr. Five items give UBnd 4
            ' and a four-slot array, and a one-item array becomes an empty one.
            Dim NewArray(UBnd - 1) As T

            ' Copies the Index items that come before the removed one. With Index 0, nothing is
            ' copied here.
            Array.Copy(arr, 0, NewArray, 0, Index)

            ' With five items and Index 2, the first copy takes items 0 and 1. This copy takes
            ' UpperIdx - Index = 2 items, starting at 3, into slots 2 and 3.
            Array.Copy(arr, Index + 1, NewArray, Index, UpperIdx - Index)

            arr = NewArray

        Catch
            MsgBox(msg_ArrayRemoveFail)
        End Try

    End Sub

    ' Sets tab height based on the largest tab in the control
    Public Sub FitTabHeight(ByVal tc As TabControl)

        Dim li_h As Integer

        Try

            li_h = 0

            For Each lvtp As TabPage In tc.TabPages
                If lvtp.PreferredSize.Height > li_h Then
                    li_h = lvtp.PreferredSize.Height
                End If
            Next

            ' Example: a tallest page with preferred height 120, ItemSize.Height 20 and Padding.Y
            ' 3 gives a height of 146. A control with no pages gets just ItemSize.Height plus
            ' twice Padding.Y. Any exception is ignored and the height left as it was.
            tc.Height = li_h + tc.ItemSize.Height + tc.Padding.Y + tc.Padding.Y

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Appends the current local time and the message as two lines, opening the file in append mode
    ''' on every call. An existing log is extended and a missing file is created. An empty
    ''' LogFileName disables writing, and any I/O error, such as a missing folder, is silently
    ''' ignored.
    ''' </summary>
    Public Sub LogMessage(message As String)
        Try
            If LogFileName <> String.Empty Then
                Using sw As StreamWriter = New StreamWriter(LogFileName, True)
                    sw.WriteLine(Now.ToString)
                    sw.WriteLine(message)
                    sw.Close()
                End Using
            End If
        Catch
        End Try
    End Sub


End Module
