''' <summary>
''' Edits the two date-range filters kept in AppState, one for files (FileFilter) and one for
''' folders (FolderFilter), plus the two hidden-item options. Load copies the stored filters into
''' the radios, up-downs and pickers, then snaps each from picker to midnight and each to picker to
''' 23:59:59. Every radio's CheckedChanged handler reruns one of two tracker methods that enable or
''' disable the dependent controls. CheckFiltersPassingTime, the only method here that writes to
''' AppState, runs from the OK button just before the form closes.
''' </summary>
Public NotInheritable Class DateRangeFilterForm

    Private Sub DateRangeFilterForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Choix des filtres 
        If AppState.FileFilter.HasEnd Then
            ' HasEnd maps to the first radio and HasStart to the second, matching
            ' CheckFiltersPassingTime; if both flags were set, the first radio wins. Changing
            ' Checked here can raise the CheckedChanged handlers, which set up the enabled state
            ' of the dependent controls.
            Me.dateFilterFirstRadio.Checked = True
        ElseIf AppState.FileFilter.HasStart Then
            Me.dateFilterSecondRadio.Checked = True
        Else
            Me.noDateFilterRadio.Checked = True
        End If

        Me.absoluteRangeRadio.Checked = Not AppState.FileFilter.IsRelative
        Me.relativeRangeRadio.Checked = AppState.FileFilter.IsRelative

        'TimeSpacerDefinition
        If Not AppState.FileFilter.Span = Nothing Then
            ' A zero span compares equal to Nothing, so the up-downs keep their designer values
            ' then. Only the Days, Hours, Minutes and Seconds parts are shown; a span of
            ' 1.06:30:00 fills 1, 6, 30 and 0.
            Me.daysUpDown.Value = AppState.FileFilter.Span.Days
            Me.hoursUpDown.Value = AppState.FileFilter.Span.Hours
            Me.minutesUpDown.Value = AppState.FileFilter.Span.Minutes
            Me.secondsUpDown.Value = AppState.FileFilter.Span.Seconds
        End If

        'Dates de téléchargement
        If fromDatePicker.MinDate < AppState.FileFilter.Start Then Me.fromDatePicker.Value = AppState.FileFilter.Start
        ' A DateTimePicker rejects a Value below its MinDate, so a stored date not later than
        ' MinDate is skipped and the picker keeps its current value; the same guard applies to the
        ' from picker above and the folder pickers below.
        If toDatePicker.MinDate < AppState.FileFilter.[End] Then Me.toDatePicker.Value = AppState.FileFilter.[End]

        'Date de parution
        If AppState.FolderFilter.HasEnd Then
            Me.timeFilterFirstRadio.Checked = True
        ElseIf AppState.FolderFilter.HasStart Then
            Me.timeFilterSecondRadio.Checked = True
        Else
            Me.noTimeFilterRadio.Checked = True
        End If

        If fromTimePicker.MinDate < AppState.FolderFilter.Start Then Me.fromTimePicker.Value = AppState.FolderFilter.Start
        If toTimePicker.MinDate < AppState.FolderFilter.[End] Then Me.toTimePicker.Value = AppState.FolderFilter.[End]

        'Simplification des dates
        With fromDatePicker
            ' Passing .Value ByRef writes the normalized date back into the picker: a from value
            ' of 14:30 becomes 00:00:00 that day and a to value becomes 23:59:59, so each range
            ' covers whole days and any stored time of day is dropped.
            ReconstructDate(.Value, True)
        End With

        With toDatePicker
            ReconstructDate(.Value, False)
        End With

        With fromTimePicker
            ReconstructDate(.Value, True)
        End With

        With toTimePicker
            ReconstructDate(.Value, False)
        End With

        'Options
        Me.includeFirstOptionBox.Checked = AppState.FilterNoHiddenFiles
        Me.includeSecondOptionBox.Checked = AppState.FilterNoHiddenFolders
    End Sub

    ''' <summary>
    ''' Resets the time of day on the passed date: the start of the day when _asdaystart is True,
    ''' or 23:59:59 otherwise. When a property such as .Value is passed here, VB copies the new date
    ''' back into that property after the call.
    ''' </summary>
    Private Sub ReconstructDate(ByRef _datetopass As Date, ByVal _asdaystart As Boolean)
        If _asdaystart Then
            _datetopass = New Date(_datetopass.Year, _datetopass.Month, _datetopass.Day, 0, 0, 0)
        Else
            _datetopass = New Date(_datetopass.Year, _datetopass.Month, _datetopass.Day, 23, 59, 59)
        End If
    End Sub

    ''' <summary>
    ''' Called only from okButton_Click. Start and End are saved even when no filter is chosen, so
    ''' the HasStart and HasEnd flags alone decide whether they apply; the none radio leaves both
    ''' False.
    ''' </summary>
    Private Sub CheckFiltersPassingTime()
        'Choix des filtres 
        AppState.FileFilter.HasEnd = Me.dateFilterFirstRadio.Checked
        AppState.FileFilter.HasStart = Me.dateFilterSecondRadio.Checked

        AppState.FileFilter.Start = Me.fromDatePicker.Value
        AppState.FileFilter.[End] = Me.toDatePicker.Value

        AppState.FileFilter.IsRelative = Me.relativeRangeRadio.Checked
        ' Convert.ToInt32 turns the up-downs' Decimal values into whole units; the TimeSpan
        ' constructor carries overflow upward, so hours 30 would be stored as 1 day 6 hours and
        ' reloaded that way.
        AppState.FileFilter.Span = New TimeSpan(Convert.ToInt32(Me.daysUpDown.Value),
                                              Convert.ToInt32(Me.hoursUpDown.Value),
                                              Convert.ToInt32(Me.minutesUpDown.Value),
                                              Convert.ToInt32(Me.secondsUpDown.Value))

        AppState.FolderFilter.HasEnd = Me.timeFilterFirstRadio.Checked
        AppState.FolderFilter.HasStart = Me.timeFilterSecondRadio.Checked

        AppState.FolderFilter.Start = Me.fromTimePicker.Value
        AppState.FolderFilter.[End] = Me.toTimePicker.Value

        AppState.FilterNoHiddenFiles = Me.includeFirstOptionBox.Checked
        AppState.FilterNoHiddenFolders = Me.includeSecondOptionBox.Checked
    End Sub

    Private Sub CheckAbsoluteDate_RadioButtonTracker()
        ' The range-type radios only matter when a file date filter is chosen; the span panel
        ' needs relative mode and the date pickers need absolute mode, so one input group at a
        ' time is enabled while a filter is on.
        Me.absoluteRangeRadio.Enabled = Not Me.noDateFilterRadio.Checked
        Me.relativeRangeRadio.Enabled = Not Me.noDateFilterRadio.Checked

        Me.timeSpanPanel.Enabled = Not (Me.noDateFilterRadio.Checked Or Me.absoluteRangeRadio.Checked)

        Me.dateSeparatorLabel.Enabled = Not (Me.noDateFilterRadio.Checked Or Me.relativeRangeRadio.Checked)
        Me.fromDatePicker.Enabled = Not (Me.noDateFilterRadio.Checked Or Me.relativeRangeRadio.Checked)
        Me.toDatePicker.Enabled = Not (Me.noDateFilterRadio.Checked Or Me.relativeRangeRadio.Checked)
    End Sub

    Private Sub CheckAbsoluteDatePubl_RadioButtonTracker()
        'Choix des filtres 
        Me.fromTimeLabel.Enabled = Not Me.noTimeFilterRadio.Checked
        Me.toTimeLabel.Enabled = Not Me.noTimeFilterRadio.Checked

        Me.fromTimePicker.Enabled = Not Me.noTimeFilterRadio.Checked
        Me.toTimePicker.Enabled = Not Me.noTimeFilterRadio.Checked
    End Sub


    ''' <summary>
    ''' Switching radios raises CheckedChanged on both the radio being cleared and the one being
    ''' checked, so the tracker may run twice; that is harmless because it only recomputes Enabled
    ''' values.
    ''' </summary>
    Private Sub dateFilterFirstRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dateFilterFirstRadio.CheckedChanged
        CheckAbsoluteDate_RadioButtonTracker()
    End Sub

    Private Sub timeFilterSecondRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timeFilterSecondRadio.CheckedChanged
        CheckAbsoluteDatePubl_RadioButtonTracker()
    End Sub

    Private Sub noTimeFilterRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles noTimeFilterRadio.CheckedChanged
        CheckAbsoluteDatePubl_RadioButtonTracker()
    End Sub

    Private Sub dateFilterSecondRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dateFilterSecondRadio.CheckedChanged
        CheckAbsoluteDate_RadioButtonTracker()
    End Sub

    Private Sub timeFilterFirstRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timeFilterFirstRadio.CheckedChanged
        CheckAbsoluteDatePubl_RadioButtonTracker()
    End Sub

    Private Sub absoluteRangeRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles absoluteRangeRadio.CheckedChanged
        CheckAbsoluteDate_RadioButtonTracker()
    End Sub

    Private Sub okButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles okButton.Click
        ' Saving comes before Close so the values are read from the form's controls while it is
        ' still open.
        CheckFiltersPassingTime()
        Me.Close()
    End Sub

    Private Sub relativeRangeRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles relativeRangeRadio.CheckedChanged
        CheckAbsoluteDate_RadioButtonTracker()
    End Sub

    Private Sub noDateFilterRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles noDateFilterRadio.CheckedChanged
        CheckAbsoluteDate_RadioButtonTracker()
    End Sub
End Class
