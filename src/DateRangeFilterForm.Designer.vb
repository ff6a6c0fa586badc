<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DateRangeFilterForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fromDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.okButton = New System.Windows.Forms.Button()
        Me.toDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.dateGroupBox = New System.Windows.Forms.GroupBox()
        Me.dateRangeLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.dateSeparatorLabel = New System.Windows.Forms.Label()
        Me.timeSpanPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.daysUpDown = New System.Windows.Forms.NumericUpDown()
        Me.daysLabel = New System.Windows.Forms.Label()
        Me.hoursUpDown = New System.Windows.Forms.NumericUpDown()
        Me.hoursLabel = New System.Windows.Forms.Label()
        Me.minutesUpDown = New System.Windows.Forms.NumericUpDown()
        Me.minutesLabel = New System.Windows.Forms.Label()
        Me.secondsUpDown = New System.Windows.Forms.NumericUpDown()
        Me.secondsLabel = New System.Windows.Forms.Label()
        Me.dateModePanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.noDateFilterRadio = New System.Windows.Forms.RadioButton()
        Me.dateFilterFirstRadio = New System.Windows.Forms.RadioButton()
        Me.dateFilterSecondRadio = New System.Windows.Forms.RadioButton()
        Me.absoluteRangeRadio = New System.Windows.Forms.RadioButton()
        Me.relativeRangeRadio = New System.Windows.Forms.RadioButton()
        Me.timeGroupBox = New System.Windows.Forms.GroupBox()
        Me.timeRangeLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.noTimeFilterRadio = New System.Windows.Forms.RadioButton()
        Me.toTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.fromTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.timeFilterSecondRadio = New System.Windows.Forms.RadioButton()
        Me.timeFilterFirstRadio = New System.Windows.Forms.RadioButton()
        Me.fromTimeLabel = New System.Windows.Forms.Label()
        Me.toTimeLabel = New System.Windows.Forms.Label()
        Me.rootPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.optionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.includeFirstOptionBox = New System.Windows.Forms.CheckBox()
        Me.includeSecondOptionBox = New System.Windows.Forms.CheckBox()
        Me.dateGroupBox.SuspendLayout()
        Me.dateRangeLayout.SuspendLayout()
        Me.timeSpanPanel.SuspendLayout()
        CType(Me.daysUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hoursUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.minutesUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secondsUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dateModePanel.SuspendLayout()
        Me.timeGroupBox.SuspendLayout()
        Me.timeRangeLayout.SuspendLayout()
        Me.rootPanel.SuspendLayout()
        Me.optionsGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'fromDatePicker
        '
        Me.fromDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fromDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.fromDatePicker.Location = New System.Drawing.Point(106, 40)
        Me.fromDatePicker.Margin = New System.Windows.Forms.Padding(4)
        Me.fromDatePicker.Name = "fromDatePicker"
        Me.fromDatePicker.Size = New System.Drawing.Size(141, 24)
        Me.fromDatePicker.TabIndex = 2
        '
        'okButton
        '
        Me.okButton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.okButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.okButton.Location = New System.Drawing.Point(4, 368)
        Me.okButton.Margin = New System.Windows.Forms.Padding(4)
        Me.okButton.Name = "okButton"
        Me.okButton.Size = New System.Drawing.Size(144, 46)
        Me.okButton.TabIndex = 2
        Me.okButton.Text = "OK"
        Me.okButton.UseVisualStyleBackColor = True
        '
        'toDatePicker
        '
        Me.toDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.toDatePicker.Location = New System.Drawing.Point(106, 72)
        Me.toDatePicker.Margin = New System.Windows.Forms.Padding(4)
        Me.toDatePicker.Name = "toDatePicker"
        Me.toDatePicker.Size = New System.Drawing.Size(141, 24)
        Me.toDatePicker.TabIndex = 4
        '
        'dateGroupBox
        '
        Me.dateGroupBox.AutoSize = True
        Me.dateGroupBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dateGroupBox.Controls.Add(Me.dateRangeLayout)
        Me.rootPanel.SetFlowBreak(Me.dateGroupBox, True)
        Me.dateGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateGroupBox.Location = New System.Drawing.Point(4, 4)
        Me.dateGroupBox.Margin = New System.Windows.Forms.Padding(4)
        Me.dateGroupBox.Name = "dateGroupBox"
        Me.dateGroupBox.Padding = New System.Windows.Forms.Padding(4)
        Me.dateGroupBox.Size = New System.Drawing.Size(496, 206)
        Me.dateGroupBox.TabIndex = 3
        Me.dateGroupBox.TabStop = False
        Me.dateGroupBox.Text = "Date de récupération"
        '
        'dateRangeLayout
        '
        Me.dateRangeLayout.AutoSize = True
        Me.dateRangeLayout.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dateRangeLayout.ColumnCount = 4
        Me.dateRangeLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.dateRangeLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.dateRangeLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.dateRangeLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.dateRangeLayout.Controls.Add(Me.toDatePicker, 3, 2)
        Me.dateRangeLayout.Controls.Add(Me.fromDatePicker, 3, 1)
        Me.dateRangeLayout.Controls.Add(Me.dateSeparatorLabel, 2, 2)
        Me.dateRangeLayout.Controls.Add(Me.timeSpanPanel, 3, 4)
        Me.dateRangeLayout.Controls.Add(Me.absoluteRangeRadio, 2, 1)
        Me.dateRangeLayout.Controls.Add(Me.relativeRangeRadio, 2, 4)
        Me.dateRangeLayout.Controls.Add(Me.dateModePanel, 0, 0)
        Me.dateRangeLayout.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateRangeLayout.Location = New System.Drawing.Point(9, 25)
        Me.dateRangeLayout.Margin = New System.Windows.Forms.Padding(4)
        Me.dateRangeLayout.Name = "dateRangeLayout"
        Me.dateRangeLayout.RowCount = 5
        Me.dateRangeLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.dateRangeLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.dateRangeLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.dateRangeLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.dateRangeLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.dateRangeLayout.Size = New System.Drawing.Size(479, 156)
        Me.dateRangeLayout.TabIndex = 6
        '
        'dateSeparatorLabel
        '
        Me.dateSeparatorLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.dateSeparatorLabel.AutoSize = True
        Me.dateSeparatorLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateSeparatorLabel.Location = New System.Drawing.Point(72, 75)
        Me.dateSeparatorLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.dateSeparatorLabel.Name = "dateSeparatorLabel"
        Me.dateSeparatorLabel.Size = New System.Drawing.Size(26, 18)
        Me.dateSeparatorLabel.TabIndex = 3
        Me.dateSeparatorLabel.Text = "au :"
        '
        'timeSpanPanel
        '
        Me.timeSpanPanel.AutoSize = True
        Me.timeSpanPanel.Controls.Add(Me.daysUpDown)
        Me.timeSpanPanel.Controls.Add(Me.daysLabel)
        Me.timeSpanPanel.Controls.Add(Me.hoursUpDown)
        Me.timeSpanPanel.Controls.Add(Me.hoursLabel)
        Me.timeSpanPanel.Controls.Add(Me.minutesUpDown)
        Me.timeSpanPanel.Controls.Add(Me.minutesLabel)
        Me.timeSpanPanel.Controls.Add(Me.secondsUpDown)
        Me.timeSpanPanel.Controls.Add(Me.secondsLabel)
        Me.timeSpanPanel.Location = New System.Drawing.Point(105, 123)
        Me.timeSpanPanel.Name = "timeSpanPanel"
        Me.timeSpanPanel.Size = New System.Drawing.Size(371, 30)
        Me.timeSpanPanel.TabIndex = 11
        Me.timeSpanPanel.WrapContents = False
        '
        'daysUpDown
        '
        Me.daysUpDown.AccessibleName = "time_separator"
        Me.daysUpDown.AutoSize = True
        Me.daysUpDown.Location = New System.Drawing.Point(2, 3)
        Me.daysUpDown.Margin = New System.Windows.Forms.Padding(2, 3, 0, 3)
        Me.daysUpDown.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.daysUpDown.Name = "daysUpDown"
        Me.daysUpDown.Size = New System.Drawing.Size(68, 24)
        Me.daysUpDown.TabIndex = 0
        '
        'daysLabel
        '
        Me.daysLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.daysLabel.AutoSize = True
        Me.daysLabel.Enabled = False
        Me.daysLabel.Location = New System.Drawing.Point(70, 6)
        Me.daysLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.daysLabel.Name = "daysLabel"
        Me.daysLabel.Size = New System.Drawing.Size(39, 18)
        Me.daysLabel.TabIndex = 1
        Me.daysLabel.Text = "jour(s)"
        '
        'hoursUpDown
        '
        Me.hoursUpDown.AccessibleName = "time_separator"
        Me.hoursUpDown.AutoSize = True
        Me.hoursUpDown.Location = New System.Drawing.Point(111, 3)
        Me.hoursUpDown.Margin = New System.Windows.Forms.Padding(2, 3, 0, 3)
        Me.hoursUpDown.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.hoursUpDown.Name = "hoursUpDown"
        Me.hoursUpDown.Size = New System.Drawing.Size(44, 24)
        Me.hoursUpDown.TabIndex = 2
        '
        'hoursLabel
        '
        Me.hoursLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.hoursLabel.AutoSize = True
        Me.hoursLabel.Enabled = False
        Me.hoursLabel.Location = New System.Drawing.Point(155, 6)
        Me.hoursLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.hoursLabel.Name = "hoursLabel"
        Me.hoursLabel.Size = New System.Drawing.Size(46, 18)
        Me.hoursLabel.TabIndex = 3
        Me.hoursLabel.Text = "heure(s)"
        '
        'minutesUpDown
        '
        Me.minutesUpDown.AccessibleName = "time_separator"
        Me.minutesUpDown.AutoSize = True
        Me.minutesUpDown.Location = New System.Drawing.Point(201, 3)
        Me.minutesUpDown.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.minutesUpDown.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.minutesUpDown.Name = "minutesUpDown"
        Me.minutesUpDown.Size = New System.Drawing.Size(44, 24)
        Me.minutesUpDown.TabIndex = 4
        '
        'minutesLabel
        '
        Me.minutesLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.minutesLabel.AutoSize = True
        Me.minutesLabel.Enabled = False
        Me.minutesLabel.Location = New System.Drawing.Point(245, 6)
        Me.minutesLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.minutesLabel.Name = "minutesLabel"
        Me.minutesLabel.Size = New System.Drawing.Size(40, 18)
        Me.minutesLabel.TabIndex = 5
        Me.minutesLabel.Text = "minute(s)"
        '
        'secondsUpDown
        '
        Me.secondsUpDown.AccessibleName = "time_separator"
        Me.secondsUpDown.AutoSize = True
        Me.secondsUpDown.Location = New System.Drawing.Point(285, 3)
        Me.secondsUpDown.Margin = New System.Windows.Forms.Padding(0, 3, 2, 3)
        Me.secondsUpDown.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.secondsUpDown.Name = "secondsUpDown"
        Me.secondsUpDown.Size = New System.Drawing.Size(44, 24)
        Me.secondsUpDown.TabIndex = 6
        '
        'secondsLabel
        '
        Me.secondsLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.secondsLabel.AutoSize = True
        Me.secondsLabel.Enabled = False
        Me.secondsLabel.Location = New System.Drawing.Point(331, 6)
        Me.secondsLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.secondsLabel.Name = "secondsLabel"
        Me.secondsLabel.Size = New System.Drawing.Size(40, 18)
        Me.secondsLabel.TabIndex = 7
        Me.secondsLabel.Text = "seconde(s)"
        '
        'dateModePanel
        '
        Me.dateModePanel.AutoSize = True
        Me.dateRangeLayout.SetColumnSpan(Me.dateModePanel, 4)
        Me.dateModePanel.Controls.Add(Me.noDateFilterRadio)
        Me.dateModePanel.Controls.Add(Me.dateFilterFirstRadio)
        Me.dateModePanel.Controls.Add(Me.dateFilterSecondRadio)
        Me.dateModePanel.Location = New System.Drawing.Point(3, 3)
        Me.dateModePanel.Name = "dateModePanel"
        Me.dateModePanel.Size = New System.Drawing.Size(234, 30)
        Me.dateModePanel.TabIndex = 0
        Me.dateModePanel.WrapContents = False
        '
        'noDateFilterRadio
        '
        Me.noDateFilterRadio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.noDateFilterRadio.AutoSize = True
        Me.noDateFilterRadio.Checked = True
        Me.noDateFilterRadio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.noDateFilterRadio.Location = New System.Drawing.Point(4, 4)
        Me.noDateFilterRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.noDateFilterRadio.Name = "noDateFilterRadio"
        Me.noDateFilterRadio.Size = New System.Drawing.Size(44, 22)
        Me.noDateFilterRadio.TabIndex = 0
        Me.noDateFilterRadio.TabStop = True
        Me.noDateFilterRadio.Text = "Date"
        Me.noDateFilterRadio.UseVisualStyleBackColor = True
        '
        'dateFilterFirstRadio
        '
        Me.dateFilterFirstRadio.AutoSize = True
        Me.dateFilterFirstRadio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateFilterFirstRadio.Location = New System.Drawing.Point(56, 4)
        Me.dateFilterFirstRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.dateFilterFirstRadio.Name = "dateFilterFirstRadio"
        Me.dateFilterFirstRadio.Size = New System.Drawing.Size(81, 22)
        Me.dateFilterFirstRadio.TabIndex = 1
        Me.dateFilterFirstRadio.Text = "Date-heure"
        Me.dateFilterFirstRadio.UseVisualStyleBackColor = True
        '
        'dateFilterSecondRadio
        '
        Me.dateFilterSecondRadio.AutoSize = True
        Me.dateFilterSecondRadio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateFilterSecondRadio.Location = New System.Drawing.Point(145, 4)
        Me.dateFilterSecondRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.dateFilterSecondRadio.Name = "dateFilterSecondRadio"
        Me.dateFilterSecondRadio.Size = New System.Drawing.Size(85, 22)
        Me.dateFilterSecondRadio.TabIndex = 5
        Me.dateFilterSecondRadio.Text = "Autres..."
        Me.dateFilterSecondRadio.UseVisualStyleBackColor = True
        '
        'absoluteRangeRadio
        '
        Me.absoluteRangeRadio.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.absoluteRangeRadio.AutoSize = True
        Me.absoluteRangeRadio.Location = New System.Drawing.Point(23, 41)
        Me.absoluteRangeRadio.Name = "absoluteRangeRadio"
        Me.absoluteRangeRadio.Size = New System.Drawing.Size(65, 22)
        Me.absoluteRangeRadio.TabIndex = 1
        Me.absoluteRangeRadio.TabStop = True
        Me.absoluteRangeRadio.Text = "du :"
        Me.absoluteRangeRadio.UseVisualStyleBackColor = True
        '
        'relativeRangeRadio
        '
        Me.relativeRangeRadio.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.relativeRangeRadio.AutoSize = True
        Me.relativeRangeRadio.Location = New System.Drawing.Point(23, 127)
        Me.relativeRangeRadio.Name = "relativeRangeRadio"
        Me.relativeRangeRadio.Size = New System.Drawing.Size(76, 22)
        Me.relativeRangeRadio.TabIndex = 5
        Me.relativeRangeRadio.TabStop = True
        Me.relativeRangeRadio.Text = "A partir"
        Me.relativeRangeRadio.UseVisualStyleBackColor = True
        '
        'timeGroupBox
        '
        Me.timeGroupBox.AutoSize = True
        Me.timeGroupBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.timeGroupBox.Controls.Add(Me.timeRangeLayout)
        Me.timeGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timeGroupBox.Location = New System.Drawing.Point(4, 218)
        Me.timeGroupBox.Margin = New System.Windows.Forms.Padding(4)
        Me.timeGroupBox.Name = "timeGroupBox"
        Me.timeGroupBox.Padding = New System.Windows.Forms.Padding(4)
        Me.timeGroupBox.Size = New System.Drawing.Size(251, 142)
        Me.timeGroupBox.TabIndex = 0
        Me.timeGroupBox.TabStop = False
        Me.timeGroupBox.Text = "Date de parution"
        '
        'timeRangeLayout
        '
        Me.timeRangeLayout.AutoSize = True
        Me.timeRangeLayout.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.timeRangeLayout.ColumnCount = 3
        Me.timeRangeLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.timeRangeLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.timeRangeLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.timeRangeLayout.Controls.Add(Me.noTimeFilterRadio, 0, 0)
        Me.timeRangeLayout.Controls.Add(Me.toTimePicker, 1, 2)
        Me.timeRangeLayout.Controls.Add(Me.fromTimePicker, 1, 1)
        Me.timeRangeLayout.Controls.Add(Me.timeFilterSecondRadio, 2, 0)
        Me.timeRangeLayout.Controls.Add(Me.timeFilterFirstRadio, 1, 0)
        Me.timeRangeLayout.Controls.Add(Me.fromTimeLabel, 0, 1)
        Me.timeRangeLayout.Controls.Add(Me.toTimeLabel, 0, 2)
        Me.timeRangeLayout.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timeRangeLayout.Location = New System.Drawing.Point(9, 23)
        Me.timeRangeLayout.Margin = New System.Windows.Forms.Padding(4)
        Me.timeRangeLayout.Name = "timeRangeLayout"
        Me.timeRangeLayout.RowCount = 3
        Me.timeRangeLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.timeRangeLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.timeRangeLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.timeRangeLayout.Size = New System.Drawing.Size(234, 94)
        Me.timeRangeLayout.TabIndex = 6
        '
        'noTimeFilterRadio
        '
        Me.noTimeFilterRadio.AutoSize = True
        Me.noTimeFilterRadio.Checked = True
        Me.noTimeFilterRadio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.noTimeFilterRadio.Location = New System.Drawing.Point(4, 4)
        Me.noTimeFilterRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.noTimeFilterRadio.Name = "noTimeFilterRadio"
        Me.noTimeFilterRadio.Size = New System.Drawing.Size(44, 22)
        Me.noTimeFilterRadio.TabIndex = 0
        Me.noTimeFilterRadio.TabStop = True
        Me.noTimeFilterRadio.Text = "Date"
        Me.noTimeFilterRadio.UseVisualStyleBackColor = True
        '
        'toTimePicker
        '
        Me.timeRangeLayout.SetColumnSpan(Me.toTimePicker, 2)
        Me.toTimePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.toTimePicker.Location = New System.Drawing.Point(56, 66)
        Me.toTimePicker.Margin = New System.Windows.Forms.Padding(4)
        Me.toTimePicker.Name = "toTimePicker"
        Me.toTimePicker.Size = New System.Drawing.Size(141, 24)
        Me.toTimePicker.TabIndex = 6
        '
        'fromTimePicker
        '
        Me.timeRangeLayout.SetColumnSpan(Me.fromTimePicker, 2)
        Me.fromTimePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fromTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.fromTimePicker.Location = New System.Drawing.Point(56, 34)
        Me.fromTimePicker.Margin = New System.Windows.Forms.Padding(4)
        Me.fromTimePicker.Name = "fromTimePicker"
        Me.fromTimePicker.Size = New System.Drawing.Size(141, 24)
        Me.fromTimePicker.TabIndex = 4
        '
        'timeFilterSecondRadio
        '
        Me.timeFilterSecondRadio.AutoSize = True
        Me.timeFilterSecondRadio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timeFilterSecondRadio.Location = New System.Drawing.Point(145, 4)
        Me.timeFilterSecondRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.timeFilterSecondRadio.Name = "timeFilterSecondRadio"
        Me.timeFilterSecondRadio.Size = New System.Drawing.Size(85, 22)
        Me.timeFilterSecondRadio.TabIndex = 2
        Me.timeFilterSecondRadio.Text = "Autres..."
        Me.timeFilterSecondRadio.UseVisualStyleBackColor = True
        '
        'timeFilterFirstRadio
        '
        Me.timeFilterFirstRadio.AutoSize = True
        Me.timeFilterFirstRadio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timeFilterFirstRadio.Location = New System.Drawing.Point(56, 4)
        Me.timeFilterFirstRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.timeFilterFirstRadio.Name = "timeFilterFirstRadio"
        Me.timeFilterFirstRadio.Size = New System.Drawing.Size(81, 22)
        Me.timeFilterFirstRadio.TabIndex = 1
        Me.timeFilterFirstRadio.Text = "Date-heure"
        Me.timeFilterFirstRadio.UseVisualStyleBackColor = True
        '
        'fromTimeLabel
        '
        Me.fromTimeLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.fromTimeLabel.AutoSize = True
        Me.fromTimeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fromTimeLabel.Location = New System.Drawing.Point(4, 37)
        Me.fromTimeLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.fromTimeLabel.Name = "fromTimeLabel"
        Me.fromTimeLabel.Size = New System.Drawing.Size(44, 18)
        Me.fromTimeLabel.TabIndex = 3
        Me.fromTimeLabel.Text = "du :"
        '
        'toTimeLabel
        '
        Me.toTimeLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.toTimeLabel.AutoSize = True
        Me.toTimeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toTimeLabel.Location = New System.Drawing.Point(22, 69)
        Me.toTimeLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.toTimeLabel.Name = "toTimeLabel"
        Me.toTimeLabel.Size = New System.Drawing.Size(26, 18)
        Me.toTimeLabel.TabIndex = 5
        Me.toTimeLabel.Text = "au :"
        '
        'rootPanel
        '
        Me.rootPanel.AutoSize = True
        Me.rootPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.rootPanel.Controls.Add(Me.dateGroupBox)
        Me.rootPanel.Controls.Add(Me.timeGroupBox)
        Me.rootPanel.Controls.Add(Me.optionsGroupBox)
        Me.rootPanel.Controls.Add(Me.okButton)
        Me.rootPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rootPanel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rootPanel.Location = New System.Drawing.Point(0, 0)
        Me.rootPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.rootPanel.Name = "rootPanel"
        Me.rootPanel.Size = New System.Drawing.Size(623, 437)
        Me.rootPanel.TabIndex = 5
        '
        'optionsGroupBox
        '
        Me.optionsGroupBox.Controls.Add(Me.includeFirstOptionBox)
        Me.optionsGroupBox.Controls.Add(Me.includeSecondOptionBox)
        Me.rootPanel.SetFlowBreak(Me.optionsGroupBox, True)
        Me.optionsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionsGroupBox.Location = New System.Drawing.Point(262, 217)
        Me.optionsGroupBox.Name = "optionsGroupBox"
        Me.optionsGroupBox.Size = New System.Drawing.Size(200, 100)
        Me.optionsGroupBox.TabIndex = 1
        Me.optionsGroupBox.TabStop = False
        Me.optionsGroupBox.Text = "Options"
        '
        'includeFirstOptionBox
        '
        Me.includeFirstOptionBox.AutoSize = True
        Me.includeFirstOptionBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.includeFirstOptionBox.Location = New System.Drawing.Point(10, 31)
        Me.includeFirstOptionBox.Name = "includeFirstOptionBox"
        Me.includeFirstOptionBox.Size = New System.Drawing.Size(148, 22)
        Me.includeFirstOptionBox.TabIndex = 0
        Me.includeFirstOptionBox.Text = "Articles du jour seul."
        Me.includeFirstOptionBox.UseVisualStyleBackColor = True
        '
        'includeSecondOptionBox
        '
        Me.includeSecondOptionBox.AutoSize = True
        Me.includeSecondOptionBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.includeSecondOptionBox.Location = New System.Drawing.Point(9, 58)
        Me.includeSecondOptionBox.Name = "includeSecondOptionBox"
        Me.includeSecondOptionBox.Size = New System.Drawing.Size(167, 22)
        Me.includeSecondOptionBox.TabIndex = 1
        Me.includeSecondOptionBox.Text = "Corriger les dates 1 jour"
        Me.includeSecondOptionBox.UseVisualStyleBackColor = True
        '
        'DateRangeFilterForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(623, 437)
        Me.Controls.Add(Me.rootPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DateRangeFilterForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Filtres par date"
        Me.dateGroupBox.ResumeLayout(False)
        Me.dateGroupBox.PerformLayout()
        Me.dateRangeLayout.ResumeLayout(False)
        Me.dateRangeLayout.PerformLayout()
        Me.timeSpanPanel.ResumeLayout(False)
        Me.timeSpanPanel.PerformLayout()
        CType(Me.daysUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hoursUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.minutesUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secondsUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dateModePanel.ResumeLayout(False)
        Me.dateModePanel.PerformLayout()
        Me.timeGroupBox.ResumeLayout(False)
        Me.timeGroupBox.PerformLayout()
        Me.timeRangeLayout.ResumeLayout(False)
        Me.timeRangeLayout.PerformLayout()
        Me.rootPanel.ResumeLayout(False)
        Me.rootPanel.PerformLayout()
        Me.optionsGroupBox.ResumeLayout(False)
        Me.optionsGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents fromDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents okButton As System.Windows.Forms.Button
    Friend WithEvents dateRangeLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents noDateFilterRadio As System.Windows.Forms.RadioButton
    Friend WithEvents toDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents dateFilterSecondRadio As System.Windows.Forms.RadioButton
    Friend WithEvents dateFilterFirstRadio As System.Windows.Forms.RadioButton
    Friend WithEvents dateSeparatorLabel As System.Windows.Forms.Label
    Friend WithEvents dateGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents timeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents timeRangeLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents noTimeFilterRadio As System.Windows.Forms.RadioButton
    Friend WithEvents toTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents fromTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents timeFilterSecondRadio As System.Windows.Forms.RadioButton
    Friend WithEvents timeFilterFirstRadio As System.Windows.Forms.RadioButton
    Friend WithEvents fromTimeLabel As System.Windows.Forms.Label
    Friend WithEvents toTimeLabel As System.Windows.Forms.Label
    Friend WithEvents rootPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents includeFirstOptionBox As System.Windows.Forms.CheckBox
    Friend WithEvents includeSecondOptionBox As System.Windows.Forms.CheckBox
    Friend WithEvents timeSpanPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents daysUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents daysLabel As System.Windows.Forms.Label
    Friend WithEvents hoursUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents hoursLabel As System.Windows.Forms.Label
    Friend WithEvents minutesUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents minutesLabel As System.Windows.Forms.Label
    Friend WithEvents secondsUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents secondsLabel As System.Windows.Forms.Label
    Friend WithEvents dateModePanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents optionsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents absoluteRangeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents relativeRangeRadio As System.Windows.Forms.RadioButton
End Class
