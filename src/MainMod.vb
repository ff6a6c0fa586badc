' Holds the program's options as shared module fields and moves them, along with the main form's
' checkboxes, history lists, tabs and window bounds, between the form and My.Settings.
' ReadSettings fills the fields and controls, and SaveSettings writes them back from the same
' places. The module also has helpers: one takes a start folder from the command line, one formats
' byte counts, one keeps most-recent-first combo histories capped at ComboMax, one opens a URL,
' and one closes every open form. ReadSettings assigns StartDir.Text from LastDir, so a folder set
' by ReadCommandLine only survives if ReadCommandLine runs after ReadSettings.
Imports System.Xml

Module MainMod

    Public Const DV_Website = "http://www.vendor.example"
    Public Const TC_Updates = "http://www.vendor.example/content/textcrawler-2-2-version-check"
    Public Const TC_Donate = "http://www.vendor.example/content/textcrawler/donate"
    Public Const TC_Help = "http://www.vendor.example/content/textcrawler/manual"
    Public Const RegLibFile = "TextCrawler_Library.xml"

    Public ScanSubs As Boolean
    Public CreateBaks As Boolean
    Public ClearTxt As Boolean
    Public ExtractFileNm As Boolean
    Public UseFileCache As Boolean
    ''' <summary>
    ''' Upper limit on history entries that AddToCombo keeps in a combo box; it is loaded from
    ''' My.Settings by ReadSettings and written back by SaveSettings.
    ''' </summary>
    Public ComboMax As Integer
    Public ReplaceCountConfirm As Boolean
    ''' <summary>
    ''' Loaded from the LinePrev setting, and any stored value below 1 is replaced with 100.
    ''' </summary>
    Public LinePrevAmt As Integer
    Public EndPreview As Integer
    Public MidPreview As Integer
    Public PreviewAll As Boolean
    Public ShowAllFiles As Integer
    Public ShowLineNos As Boolean
    Public PreviewWordWrap As Boolean
    Public TimeStampKeep As Boolean
    Public DefaultEncoding As Integer
    Public ReplaceSpecial As Boolean
    Public IndentedRegEx As Boolean
    Public CultureInvariant As Boolean
    Public ECMACompatible As Boolean    ' For Regular Expressions
    Public LineEndType As Integer
    Public FontNm As Font
    Public FontPrevHigh As Font
    Public HiLiteForeColour As Color
    Public HiLiteBackColour As Color
    Public HiLiteAltBackColour As Color
    Public PrevColour As Color
    Public BinaryFileRead As Boolean
    Public DblClick_Default As Boolean
    Public DblClick_App As String
    Public DblClick_Params As String
    Public LastOWFile As String
    Public FileCacheValid As Boolean = False
    Public ReadOnlyFileCount As Integer
    Public LastMatched As String
    Public LastRXOpts As System.Text.RegularExpressions.RegexOptions
    Public LastSearchType As Integer
    Public MaxFileSize As Integer
    Public LastFolderSel As String
    Public RegExSel As String       ' For storing TreeView selected node
    Public RegExRep As String       ' For storing Replace String
    Public RegExName As String      ' For storing RegEx Name
    ''' <summary>
    ''' Shutdown sets this to True before closing any form, and nothing in this module sets it back
    ''' to False.
    ''' </summary>
    Public ShuttingDown As Boolean
    Public BatchFT() As String      ' Batch Find field
    Public BatchRT() As String      ' Batch Replace field  
    Public BatchRXOpts() As System.Text.RegularExpressions.RegexOptions
    Public StopOperation As Boolean
    Public RELibUpdated As Boolean

    Public ZoomTextPoint As Point
    Public ZoomTextSize As Size
    Public ZoomTextFontSize As Integer

    '   Read in any Command-line arguments
    Public Sub ReadCommandLine()
        Dim Args As String()
        Dim Fold As String

        Try
            ' Element 0 is the program's own path, so only element 1, the first real argument, is
            ' used and any later arguments are ignored.
            Args = Environment.GetCommandLineArgs
            If Args.Length > 1 Then
                ' Strips every double-quote character, so an argument such as "C:\My Files"
                ' becomes C:\My Files before it is put in the folder box.
                Fold = Replace(Args(1), Chr(34), "")
                RepForm.StartDir.Text = Fold
                RepForm.TabControl1.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox("Error in command line argument")
        End Try
    End Sub

    '   Read in previous state
    Public Sub ReadSettings()
        Dim FuzzyHist As String
        Dim FolderHist As String
        Dim FindHist As String
        Dim RepHist As String
        Dim RE_FindHist As String
        Dim RE_RepHist As String
        Dim FilterHist As String
        Dim ExcludeHist As String
        Dim SingleList As String

        ' One Try covers the whole load, so an exception at any step skips every setting after it,
        ' and the form keeps whatever the earlier steps had already set.
        Try
            ' Read in Settings

            LinePrevAmt = My.Settings.LinePrev
            ' Zero or negative stored values are treated as unset and fall back to 100.
            If LinePrevAmt < 1 Then
                LinePrevAmt = 100
            End If

            EndPreview = My.Settings.EndPrev
            MidPreview = My.Settings.MidPrev

            ScanSubs = My.Settings.ScanSubs
            If ScanSubs Then
                RepForm.ScanSubsChk.CheckState = CheckState.Checked
            Else
                RepForm.ScanSubsChk.CheckState = CheckState.Unchecked
            End If

            UseFileCache = My.Settings.FileCache
            If UseFileCache Then
                RepForm.FileCacheChk.CheckState = CheckState.Checked
            Else
                RepForm.FileCacheChk.CheckState = CheckState.Unchecked
            End If

            CreateBaks = My.Settings.Baks
            ClearTxt = My.Settings.ClrTxt
            ExtractFileNm = My.Settings.ExtractFileNm
            ComboMax = My.Settings.ComboMax

            ' Assigning SelectedIndex switches the visible tab straight away; a stored index
            ' outside the tab count throws and ends the load.
            RepForm.TabControl2.SelectedIndex = My.Settings.FindTabNo
            RepForm.TabControl1.SelectedIndex = My.Settings.FileSearchTabNo

            If Not My.Settings.CaseSens Then
                RepForm.CaseSensChk.CheckState = CheckState.Unchecked
            Else
                RepForm.CaseSensChk.CheckState = CheckState.Checked
            End If

            If Not My.Settings.WholeWord Then
                RepForm.WholeWordsChk.CheckState = CheckState.Unchecked
            Else
                RepForm.WholeWordsChk.CheckState = CheckState.Checked
            End If

            If Not My.Settings.RE_CaseSens Then
                RepForm.RE_CS_Chk.CheckState = CheckState.Unchecked
            Else
                RepForm.RE_CS_Chk.CheckState = CheckState.Checked
            End If

            If Not My.Settings.RE_Multiline Then
                RepForm.RE_Multi_Chk.CheckState = CheckState.Unchecked
            Else
                RepForm.RE_Multi_Chk.CheckState = CheckState.Checked
            End If

            If Not My.Settings.RE_Singleline Then
                RepForm.RE_SL_Chk.CheckState = CheckState.Unchecked
            Else
                RepForm.RE_SL_Chk.CheckState = CheckState.Checked
            End If

            PreviewAll = My.Settings.PreviewAll
            ShowAllFiles = My.Settings.ShowAll
            ShowLineNos = My.Settings.ShowLineNos
            PreviewWordWrap = My.Settings.Prev_Wrap
            TimeStampKeep = My.Settings.TimeStampKeep
            ReplaceCountConfirm = My.Settings.ReplaceCountConfirm

            CultureInvariant = My.Settings.RE_CultureInvariant
            ECMACompatible = My.Settings.RE_ECMA
            IndentedRegEx = My.Settings.RE_Indented
            ReplaceSpecial = My.Settings.ReplaceSpecial
            LineEndType = My.Settings.LineEndType
            BinaryFileRead = My.Settings.BinaryFileMode
            DefaultEncoding = My.Settings.DefaultEncoding

            FontNm = My.Settings.PreviewFont
            FontPrevHigh = My.Settings.PrevHighFont
            HiLiteForeColour = My.Settings.HiLiteForeColour
            HiLiteBackColour = My.Settings.HiLiteBackColour
            HiLiteAltBackColour = My.Settings.HiLiteAltBackColour
            PrevColour = My.Settings.PreviewColour

            LastOWFile = My.Settings.LastOWFile

            DblClick_Default = My.Settings.DblClick_Default
            DblClick_App = My.Settings.DblClick_App
            DblClick_Params = My.Settings.DblClick_Params

            ' Read in Find history

            If My.Settings.FindStrings IsNot Nothing Then
                ' String-collection settings are Nothing until they are first saved, hence the
                ' null checks. Entries are appended in stored order, and SaveSettings writes them
                ' from top to bottom, so the newest entry stays first after a round trip.
                For Each FindHist In My.Settings.FindStrings
                    RepForm.FindText.Items.Add(FindHist)
                Next
            End If

            If My.Settings.ReplaceStrings IsNot Nothing Then
                For Each RepHist In My.Settings.ReplaceStrings
                    RepForm.RepText.Items.Add(RepHist)
                Next
            End If

            ' Read in Reg Ex history

            If My.Settings.RegExFindHist IsNot Nothing Then
                For Each RE_FindHist In My.Settings.RegExFindHist
                    RepForm.RE_FindCombo.Items.Add(RE_FindHist)
                Next
            End If

            If My.Settings.RegExRepHist IsNot Nothing Then
                For Each RE_RepHist In My.Settings.RegExRepHist
                    RepForm.RE_ReplaceCombo.Items.Add(RE_RepHist)
                Next
            End If

            ' The tolerance is restored as free text, not as a chosen list item, so a value
            ' missing from the list still appears.
            RepForm.FuzzyTolCombo.Text = My.Settings.FuzzyTol

            If My.Settings.FuzzyFindHist IsNot Nothing Then
                For Each FuzzyHist In My.Settings.FuzzyFindHist
                    RepForm.FuzzyFindCombo.Items.Add(FuzzyHist)
                Next
            End If

            RepForm.FuzzyMatchChk.Checked = My.Settings.FuzzyExactMatch

            ' And then do history for ComboBoxes
            If My.Settings.FolderHistory IsNot Nothing Then
                For Each FolderHist In My.Settings.FolderHistory
                    RepForm.StartDir.Items.Add(FolderHist)
                Next
            End If

            ' Overwrites any folder text placed in StartDir before this point, such as one from
            ' ReadCommandLine.
            RepForm.StartDir.Text = My.Settings.LastDir

            If My.Settings.FilterList IsNot Nothing Then
                For Each FilterHist In My.Settings.FilterList
                    RepForm.FilterCombo.Items.Add(FilterHist)
                Next
            End If

            RepForm.FilterCombo.Text = My.Settings.LastFilter

            If My.Settings.Exclude_List IsNot Nothing Then
                For Each ExcludeHist In My.Settings.Exclude_List
                    RepForm.ExcludeCombo.Items.Add(ExcludeHist)
                Next
            End If

            RepForm.ExcludeCombo.Text = My.Settings.Exclude_Last

            If My.Settings.SingleFileHist IsNot Nothing Then
                For Each SingleList In My.Settings.SingleFileHist
                    RepForm.SingleFileNameCombo.Items.Add(SingleList)
                Next
            End If

            RepForm.SingleFileNameCombo.Text = My.Settings.LastSingleFile

            ' Normal bounds are restored before the form is maximized, so un-maximizing returns
            ' the window to its saved size and place.
            RepForm.Location = My.Settings.Form_Location
            RepForm.Size = My.Settings.Form_Size
            ' The progress bar's vertical position stands in for the splitter position, which
            ' SaveSettings stores from the same property.
            RepForm.ProgressBar1.Top = My.Settings.Form_Dragline

            ' SaveSettings stores 1 for maximized and 0 otherwise, so only 1 maximizes the form.
            If My.Settings.Form_Maximized = 1 Then
                RepForm.WindowState = FormWindowState.Maximized
            End If

        Catch ex As Exception
            MsgBox("Error reading settings: " & ex.Message)
        End Try
    End Sub

    ' Save current state
    Public Sub SaveSettings()
        ' Each history list gets its own new StringCollection, so no two settings ever share one
        ' collection instance.
        Dim ValueString As Collections.Specialized.StringCollection
        Dim FindValue As Object
        Dim RepValue As Object
        Dim RegFindStr As Object
        Dim RegRepStr As Object
        Dim FuzzyFind As Object
        Dim FolderName As Object
        Dim FilterList As Object
        Dim ExcludeList As Object
        Dim SingleList As Object
        Dim Column As ColumnHeader

        ' As in ReadSettings, the first exception stops the save, and every later setting keeps
        ' its previous value.
        Try
            ' Save Settings
            My.Settings.LastDir = RepForm.StartDir.Text
            My.Settings.LastFilter = RepForm.FilterCombo.Text
            My.Settings.LastSingleFile = RepForm.SingleFileNameCombo.Text
            My.Settings.Exclude_Last = RepForm.ExcludeCombo.Text

            My.Settings.LinePrev = LinePrevAmt
            My.Settings.EndPrev = EndPreview
            My.Settings.MidPrev = MidPreview
            My.Settings.ScanSubs = ScanSubs
            My.Settings.Baks = CreateBaks
            My.Settings.ClrTxt = ClearTxt
            My.Settings.ExtractFileNm = ExtractFileNm
            My.Settings.FileCache = UseFileCache

            My.Settings.ComboMax = ComboMax
            My.Settings.FindTabNo = RepForm.TabControl2.SelectedIndex
            My.Settings.FileSearchTabNo = RepForm.TabControl1.SelectedIndex

            My.Settings.LastOWFile = LastOWFile

            My.Settings.DblClick_Default = DblClick_Default
            My.Settings.DblClick_App = DblClick_App
            My.Settings.DblClick_Params = DblClick_Params

            If RepForm.CaseSensChk.CheckState = CheckState.Checked Then
                My.Settings.CaseSens = True
            Else
                My.Settings.CaseSens = False
            End If

            If RepForm.WholeWordsChk.CheckState = CheckState.Checked Then
                My.Settings.WholeWord = True
            Else
                My.Settings.WholeWord = False
            End If

            If RepForm.RE_CS_Chk.CheckState = CheckState.Checked Then
                My.Settings.RE_CaseSens = True
            Else
                My.Settings.RE_CaseSens = False
            End If

            If RepForm.RE_Multi_Chk.CheckState = CheckState.Checked Then
                My.Settings.RE_Multiline = True
            Else
                My.Settings.RE_Multiline = False
            End If

            If RepForm.RE_SL_Chk.CheckState = CheckState.Checked Then
                My.Settings.RE_Singleline = True
            Else
                My.Settings.RE_Singleline = False
            End If

            My.Settings.PreviewAll = PreviewAll
            My.Settings.ShowAll = ShowAllFiles
            My.Settings.ShowLineNos = ShowLineNos
            My.Settings.Prev_Wrap = PreviewWordWrap
            My.Settings.TimeStampKeep = TimeStampKeep
            My.Settings.ReplaceCountConfirm = ReplaceCountConfirm

            My.Settings.RE_Indented = IndentedRegEx
            My.Settings.ReplaceSpecial = ReplaceSpecial
            My.Settings.RE_ECMA = ECMACompatible
            My.Settings.RE_CultureInvariant = CultureInvariant
            My.Settings.LineEndType = LineEndType
            My.Settings.BinaryFileMode = BinaryFileRead
            My.Settings.DefaultEncoding = DefaultEncoding

            My.Settings.PreviewFont = FontNm
            My.Settings.PrevHighFont = FontPrevHigh
            My.Settings.HiLiteForeColour = HiLiteForeColour
            My.Settings.HiLiteBackColour = HiLiteBackColour
            My.Settings.HiLiteAltBackColour = HiLiteAltBackColour
            My.Settings.PreviewColour = PrevColour

            ' Save History for ComboBoxes
            ValueString = New Collections.Specialized.StringCollection

            ' Items are written from index 0 up, so the most recent entry is stored first, and
            ' ToString turns each combo item into the text that ReadSettings adds back.
            For Each FindValue In RepForm.FindText.Items
                ValueString.Add(FindValue.ToString)
            Next

            My.Settings.FindStrings = ValueString
            ValueString = New Collections.Specialized.StringCollection

            For Each RepValue In RepForm.RepText.Items
                ValueString.Add(RepValue.ToString)
            Next

            My.Settings.ReplaceStrings = ValueString
            ValueString = New Collections.Specialized.StringCollection

            For Each RegFindStr In RepForm.RE_FindCombo.Items
                ValueString.Add(RegFindStr.ToString)
            Next

            My.Settings.RegExFindHist = ValueString
            ValueString = New Collections.Specialized.StringCollection

            For Each RegRepStr In RepForm.RE_ReplaceCombo.Items
                ValueString.Add(RegRepStr.ToString)
            Next

            My.Settings.RegExRepHist = ValueString
            ValueString = New Collections.Specialized.StringCollection

            For Each FuzzyFind In RepForm.FuzzyFindCombo.Items
                ValueString.Add(FuzzyFind.ToString)
            Next
            My.Settings.FuzzyFindHist = ValueString
            My.Settings.FuzzyTol = RepForm.FuzzyTolCombo.Text
            My.Settings.FuzzyExactMatch = RepForm.FuzzyMatchChk.Checked
            ValueString = New Collections.Specialized.StringCollection

            For Each FolderName In RepForm.StartDir.Items
                ValueString.Add(FolderName.ToString)
            Next

            My.Settings.FolderHistory = ValueString

            ValueString = New Collections.Specialized.StringCollection
            For Each FilterList In RepForm.FilterCombo.Items
                ValueString.Add(FilterList.ToString)
            Next

            My.Settings.FilterList = ValueString
            ValueString = New Collections.Specialized.StringCollection

            For Each ExcludeList In RepForm.ExcludeCombo.Items
                ValueString.Add(ExcludeList.ToString)
            Next

            My.Settings.Exclude_List = ValueString
            ValueString = New Collections.Specialized.StringCollection

            For Each SingleList In RepForm.SingleFileNameCombo.Items
                ValueString.Add(SingleList.ToString)
            Next

            My.Settings.SingleFileHist = ValueString

            ' And then do any 'custom' columns on the List
            For Each Column In RepForm.ListView1.Columns
                ' The width is stored by column index into the FileListColWidths collection. The
                ' Item setter needs an entry already present at each index, otherwise it throws
                ' and the catch skips the window-state block below.
                My.Settings.FileListColWidths.Item(Column.Index) = Column.Width.ToString
            Next

            ' When the form is minimized no window data is saved, so the next start uses the last
            ' non-minimized state.
            If RepForm.WindowState <> FormWindowState.Minimized Then
                ' A VB True converts to -1, so multiplying by -1 stores 1 when maximized and 0
                ' otherwise. While maximized, the old normal bounds are left untouched.
                My.Settings.Form_Maximized = (RepForm.WindowState = FormWindowState.Maximized) * -1
                If RepForm.WindowState <> FormWindowState.Maximized Then
                    My.Settings.Form_Location = RepForm.Location
                    My.Settings.Form_Size = RepForm.Size
                    My.Settings.Form_Dragline = RepForm.ProgressBar1.Top
                End If
            End If

        Catch ex As Exception
            MsgBox("Error saving settings: " & ex.Message)
        End Try
    End Sub

    ' Convert value into 'bytes' to 3 decimal places, whichever's most appropriate
    Public Function Numeric2Bytes(ByVal b As Double) As String
        ' Values from 0 up to but not including 1 (other than 0 itself), and negative values,
        ' match no scale, so the function returns an empty string for them.
        Dim scale As Integer
        Dim retVal As String
        Dim suf(4) As String

        retVal = ""

        If b = 0 Then
            Numeric2Bytes = "0 Bytes"
            Exit Function
        ElseIf b = 1 Then
            Numeric2Bytes = "1 Byte"
            Exit Function
        End If

        suf(0) = "Bytes"
        suf(1) = "KB"
        suf(2) = "MB"
        suf(3) = "GB"
        suf(4) = "TB"

        ' Tries the largest unit first and takes the first power of 1024 that b reaches. For 1536,
        ' TB, GB and MB fail and KB matches at 1024, giving 1536/1024 = 1.5 and then "1.50 KB".
        ' For 2048 the quotient is 2, giving "2 KB".
        For scale = UBound(suf) To 0 Step -1
            If b >= (1024 ^ scale) Then
                ' Above 1024 TB the quotient is just not reduced further, so 2048 TB comes out as
                ' "2048 TB".
                retVal = ThreeNonZeroDigits(b / (1024 ^ scale)) & " " & suf(scale)
                Exit For
            End If
        Next scale

        Numeric2Bytes = retVal
    End Function

    ' Private function called from Numeric2Bytes
    ' Function takes a value and formats it so that it always
    ' has 3 non-zero digits.  (Examples:  345, 34.5, 3.45, 03.4, 0.34, 0.02)
    Private Function ThreeNonZeroDigits(ByVal value As Double) As String
        Dim FormatStr As String
        Dim ThreeDigit As Integer

        ' The Double is turned into a string here and parsed as a whole number, so exact integers
        ' such as 2 or 512 print with no decimals. A non-integer of 100 or more is rounded by
        ' CInt, which rounds halves to even, so 512.7 gives "513" and 1023.6 gives "1024", four
        ' digits.
        If Integer.TryParse(value, ThreeDigit) Then
            ThreeNonZeroDigits = CStr(Int(value))
        ElseIf value >= 100 Then
            ' You get here if the format is 000.00 -- 3 digits before and
            ' two digits after the decimal place.  Two spaces to the right of
            ' the decimal place indicates Microsoft's Format function will
            ' round to two places.  We just need 1 decimal place, so we
            ' trick the Format function to round to the nearest integer by
            ' specifying zero places to the right of the decimal.
            ThreeNonZeroDigits = Format(CInt(value), "")
        ElseIf value >= 10 Then
            ' Two digits before the point, so one decimal keeps three significant figures, for
            ' example 34.56 gives "34.6".
            FormatStr = "0.0"
            ThreeNonZeroDigits = Format(value, FormatStr)
        Else
            ' Below 10, two decimals are used, for example 3.456 gives "3.46" and 1.5 gives
            ' "1.50".
            FormatStr = "0.00"
            ThreeNonZeroDigits = Format(value, FormatStr)
        End If
    End Function


    ' Routine for adding items to a Combobox Dropdown
    Public Sub AddToCombo(ByRef AddThis As String, ByRef ComboName As MyComboBox)
        ' The new text goes in at the top, so index 0 is always the most recent entry. The list is
        ' trimmed first so that the insert leaves no more than ComboMax items.
        Dim i As Integer

        Try
            ' Empty text is never added to the history.
            If AddThis <> "" Then
                ' Text already in the list is left where it is; it is not moved to the top and no
                ' duplicate is added.
                If Not ComboName.Items.Contains(AddThis) Then
                    If ComboName.Items.Count >= ComboMax Then
                        ' Removes from the end back to index ComboMax-1, leaving ComboMax-1 items
                        ' for the insert below. With ComboMax 10 and 12 items, indices 11, 10 and
                        ' 9 go, 9 remain, and the insert makes 10. With ComboMax at 0 or below the
                        ' loop reaches index -1, RemoveAt throws, and the catch shows a message
                        ' instead of adding.
                        For i = ComboName.Items.Count - 1 To ComboMax - 1 Step -1
                            ComboName.Items.RemoveAt(i)
                        Next
                    End If
                    ComboName.Items.Insert(0, AddThis)
                End If
            End If
        Catch ex As Exception
            MsgBox("Error adding to Combobox:" & ex.Message)
        End Try
    End Sub


    Public Sub ShowPage(ByRef url As String)
        Try
            ' Hands the string to the operating system shell, which opens it with whatever handler
            ' is registered, such as the default browser for a web address; any failure is
            ' reported together with the address.
            System.Diagnostics.Process.Start(url)
        Catch ex As Exception
            MsgBox("Error viewing " & url & vbCrLf & ex.Message)
        End Try
    End Sub


    Public Sub Shutdown(Optional ByVal Force As Boolean = False)
        Dim FormCount As Integer

        ' Set before any form is closed, so code that runs while the forms close can read it as
        ' True.
        ShuttingDown = True

        ' Walks the list backwards because each successful Close takes that form out of OpenForms,
        ' which would shift the indexes of later forms in a forward loop.
        For FormCount = My.Application.OpenForms.Count - 1 To 0 Step -1
            My.Application.OpenForms(FormCount).Close()
            If Not Force Then
                ' If the count still exceeds the current index, the form stayed open because its
                ' closing was cancelled. Without Force the routine stops there, leaving the rest
                ' open and ShuttingDown still True. With Force it carries on to the next form.
                If My.Application.OpenForms.Count > FormCount Then
                    Exit Sub
                End If
            End If
        Next
    End Sub

End Module
