Partial Class ParameterForm
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.tabYCalendar = New System.Windows.Forms.TabPage
		Me.nudYRowIntervalofMonth = New System.Windows.Forms.NumericUpDown
		Me.nudYColIntervalofMonth = New System.Windows.Forms.NumericUpDown
		Me.nudYRowInterval = New System.Windows.Forms.NumericUpDown
		Me.nudYColInterval = New System.Windows.Forms.NumericUpDown
		Me.txtYSecondCellofYear = New System.Windows.Forms.TextBox
		Me.cboYFirstWeekAtLeastDay = New System.Windows.Forms.ComboBox
		Me.txtYFirstCellofWeekNumber = New System.Windows.Forms.TextBox
		Me.chkYOutWeekNumber = New System.Windows.Forms.CheckBox
		Me.cboYFirstDayofWeek = New System.Windows.Forms.ComboBox
		Me.cboYMultiHolidays = New System.Windows.Forms.ComboBox
		Me.chkYOutCalendar = New System.Windows.Forms.CheckBox
		Me.cboLayoutofMonths = New System.Windows.Forms.ComboBox
		Me.txtYSheetName = New System.Windows.Forms.TextBox
		Me.txtYFirstCellofDay = New System.Windows.Forms.TextBox
		Me.chkYOutWeekday = New System.Windows.Forms.CheckBox
		Me.txtYFirstCellofWeekday = New System.Windows.Forms.TextBox
		Me.chkYOutMonth = New System.Windows.Forms.CheckBox
		Me.txtYFirstCellofMonth = New System.Windows.Forms.TextBox
		Me.chkYOutYear = New System.Windows.Forms.CheckBox
		Me.txtYFirstCellofYear = New System.Windows.Forms.TextBox
		Me.chkYOutHoliday = New System.Windows.Forms.CheckBox
		Me.txtYFirstCellofHoliday = New System.Windows.Forms.TextBox
		Me.cboYWeekdayName = New System.Windows.Forms.ComboBox
		Me.cmdYChangeHoliday = New System.Windows.Forms.Button
		Me.cboYMonthName = New System.Windows.Forms.ComboBox
		Me.lblYSecondCellofYear = New System.Windows.Forms.Label
		Me.lblYFirstCellofWeekNumber = New System.Windows.Forms.Label
		Me.lblYFirstWeekAtLeastDay = New System.Windows.Forms.Label
		Me.lblYFirstDayofWeek = New System.Windows.Forms.Label
		Me.lblYMultiHolidays = New System.Windows.Forms.Label
		Me.lblYColIntervalofMonth = New System.Windows.Forms.Label
		Me.lblYRowIntervalofMonth = New System.Windows.Forms.Label
		Me.lblLayoutofMonths = New System.Windows.Forms.Label
		Me.lblYHolidaySample = New System.Windows.Forms.Label
		Me.lblYHolidaySLabel = New System.Windows.Forms.Label
		Me.lblYWeekdayName = New System.Windows.Forms.Label
		Me.lblYFirstCellofHoliday = New System.Windows.Forms.Label
		Me.lblYFirstCellofYear = New System.Windows.Forms.Label
		Me.lblYFirstCellofMonth = New System.Windows.Forms.Label
		Me.lblYFirstCellofWeekday = New System.Windows.Forms.Label
		Me.lblYRowInterval = New System.Windows.Forms.Label
		Me.lblYColInterval = New System.Windows.Forms.Label
		Me.lblYFirstCellofDay = New System.Windows.Forms.Label
		Me.lblYSheetName = New System.Windows.Forms.Label
		Me.lblYMonthName = New System.Windows.Forms.Label
		Me.tabMCalendar = New System.Windows.Forms.TabPage
		Me.nudMRowInterval = New System.Windows.Forms.NumericUpDown
		Me.nudMColInterval = New System.Windows.Forms.NumericUpDown
		Me.cboMFirstWeekAtLeastDay = New System.Windows.Forms.ComboBox
		Me.txtMFirstCellofWeekNumber = New System.Windows.Forms.TextBox
		Me.chkMOutWeekNumber = New System.Windows.Forms.CheckBox
		Me.cboMFirstDayofWeek = New System.Windows.Forms.ComboBox
		Me.cboMMultiHolidays = New System.Windows.Forms.ComboBox
		Me.chkMOutCalendar = New System.Windows.Forms.CheckBox
		Me.cboMMonthName = New System.Windows.Forms.ComboBox
		Me.cmdMChangeHoliday = New System.Windows.Forms.Button
		Me.cboMWeekdayName = New System.Windows.Forms.ComboBox
		Me.txtMFirstCellofHoliday = New System.Windows.Forms.TextBox
		Me.chkMOutHoliday = New System.Windows.Forms.CheckBox
		Me.txtMFirstCellofYear = New System.Windows.Forms.TextBox
		Me.chkMOutYear = New System.Windows.Forms.CheckBox
		Me.txtMFirstCellofMonth = New System.Windows.Forms.TextBox
		Me.chkMOutMonth = New System.Windows.Forms.CheckBox
		Me.txtMFirstCellofWeekday = New System.Windows.Forms.TextBox
		Me.chkMOutWeekday = New System.Windows.Forms.CheckBox
		Me.txtMFirstCellofDay = New System.Windows.Forms.TextBox
		Me.txtMSheetName = New System.Windows.Forms.TextBox
		Me.lblMFirstCellofWeekNumber = New System.Windows.Forms.Label
		Me.lblMFirstWeekAtLeastDay = New System.Windows.Forms.Label
		Me.lblMFirstDayofWeek = New System.Windows.Forms.Label
		Me.lblMMultiHolidays = New System.Windows.Forms.Label
		Me.lblMMonthName = New System.Windows.Forms.Label
		Me.lblMSheetName = New System.Windows.Forms.Label
		Me.lblMFirstCellofDay = New System.Windows.Forms.Label
		Me.lblMColInterval = New System.Windows.Forms.Label
		Me.lblMRowInterval = New System.Windows.Forms.Label
		Me.lblMFirstCellofWeekday = New System.Windows.Forms.Label
		Me.lblMFirstCellofMonth = New System.Windows.Forms.Label
		Me.lblMFirstCellofYear = New System.Windows.Forms.Label
		Me.lblMFirstCellofHoliday = New System.Windows.Forms.Label
		Me.lblMWeekdayName = New System.Windows.Forms.Label
		Me.lblMHolidaySLabel = New System.Windows.Forms.Label
		Me.lblMHolidaySample = New System.Windows.Forms.Label
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.tabXLCalendar = New System.Windows.Forms.TabControl
		Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
		Me.tabYCalendar.SuspendLayout()
		CType(Me.nudYRowIntervalofMonth, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.nudYColIntervalofMonth, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.nudYRowInterval, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.nudYColInterval, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tabMCalendar.SuspendLayout()
		CType(Me.nudMRowInterval, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.nudMColInterval, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tabXLCalendar.SuspendLayout()
		Me.SuspendLayout()
		'
		'tabYCalendar
		'
		Me.tabYCalendar.BackColor = System.Drawing.Color.Transparent
		Me.tabYCalendar.Controls.Add(Me.nudYRowIntervalofMonth)
		Me.tabYCalendar.Controls.Add(Me.nudYColIntervalofMonth)
		Me.tabYCalendar.Controls.Add(Me.nudYRowInterval)
		Me.tabYCalendar.Controls.Add(Me.nudYColInterval)
		Me.tabYCalendar.Controls.Add(Me.txtYSecondCellofYear)
		Me.tabYCalendar.Controls.Add(Me.cboYFirstWeekAtLeastDay)
		Me.tabYCalendar.Controls.Add(Me.txtYFirstCellofWeekNumber)
		Me.tabYCalendar.Controls.Add(Me.chkYOutWeekNumber)
		Me.tabYCalendar.Controls.Add(Me.cboYFirstDayofWeek)
		Me.tabYCalendar.Controls.Add(Me.cboYMultiHolidays)
		Me.tabYCalendar.Controls.Add(Me.chkYOutCalendar)
		Me.tabYCalendar.Controls.Add(Me.cboLayoutofMonths)
		Me.tabYCalendar.Controls.Add(Me.txtYSheetName)
		Me.tabYCalendar.Controls.Add(Me.txtYFirstCellofDay)
		Me.tabYCalendar.Controls.Add(Me.chkYOutWeekday)
		Me.tabYCalendar.Controls.Add(Me.txtYFirstCellofWeekday)
		Me.tabYCalendar.Controls.Add(Me.chkYOutMonth)
		Me.tabYCalendar.Controls.Add(Me.txtYFirstCellofMonth)
		Me.tabYCalendar.Controls.Add(Me.chkYOutYear)
		Me.tabYCalendar.Controls.Add(Me.txtYFirstCellofYear)
		Me.tabYCalendar.Controls.Add(Me.chkYOutHoliday)
		Me.tabYCalendar.Controls.Add(Me.txtYFirstCellofHoliday)
		Me.tabYCalendar.Controls.Add(Me.cboYWeekdayName)
		Me.tabYCalendar.Controls.Add(Me.cmdYChangeHoliday)
		Me.tabYCalendar.Controls.Add(Me.cboYMonthName)
		Me.tabYCalendar.Controls.Add(Me.lblYSecondCellofYear)
		Me.tabYCalendar.Controls.Add(Me.lblYFirstCellofWeekNumber)
		Me.tabYCalendar.Controls.Add(Me.lblYFirstWeekAtLeastDay)
		Me.tabYCalendar.Controls.Add(Me.lblYFirstDayofWeek)
		Me.tabYCalendar.Controls.Add(Me.lblYMultiHolidays)
		Me.tabYCalendar.Controls.Add(Me.lblYColIntervalofMonth)
		Me.tabYCalendar.Controls.Add(Me.lblYRowIntervalofMonth)
		Me.tabYCalendar.Controls.Add(Me.lblLayoutofMonths)
		Me.tabYCalendar.Controls.Add(Me.lblYHolidaySample)
		Me.tabYCalendar.Controls.Add(Me.lblYHolidaySLabel)
		Me.tabYCalendar.Controls.Add(Me.lblYWeekdayName)
		Me.tabYCalendar.Controls.Add(Me.lblYFirstCellofHoliday)
		Me.tabYCalendar.Controls.Add(Me.lblYFirstCellofYear)
		Me.tabYCalendar.Controls.Add(Me.lblYFirstCellofMonth)
		Me.tabYCalendar.Controls.Add(Me.lblYFirstCellofWeekday)
		Me.tabYCalendar.Controls.Add(Me.lblYRowInterval)
		Me.tabYCalendar.Controls.Add(Me.lblYColInterval)
		Me.tabYCalendar.Controls.Add(Me.lblYFirstCellofDay)
		Me.tabYCalendar.Controls.Add(Me.lblYSheetName)
		Me.tabYCalendar.Controls.Add(Me.lblYMonthName)
		Me.tabYCalendar.Cursor = System.Windows.Forms.Cursors.Default
		Me.tabYCalendar.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HelpProvider1.SetHelpKeyword(Me.tabYCalendar, "50600")
		Me.HelpProvider1.SetHelpNavigator(Me.tabYCalendar, System.Windows.Forms.HelpNavigator.TopicId)
		Me.tabYCalendar.Location = New System.Drawing.Point(4, 22)
		Me.tabYCalendar.Name = "tabYCalendar"
		Me.tabYCalendar.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HelpProvider1.SetShowHelp(Me.tabYCalendar, True)
		Me.tabYCalendar.Size = New System.Drawing.Size(495, 454)
		Me.tabYCalendar.TabIndex = 92
		Me.tabYCalendar.Text = "Yearly Calendar"
		'
		'nudYRowIntervalofMonth
		'
		Me.nudYRowIntervalofMonth.Location = New System.Drawing.Point(398, 122)
		Me.nudYRowIntervalofMonth.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
		Me.nudYRowIntervalofMonth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.nudYRowIntervalofMonth.Name = "nudYRowIntervalofMonth"
		Me.nudYRowIntervalofMonth.Size = New System.Drawing.Size(75, 21)
		Me.nudYRowIntervalofMonth.TabIndex = 56
		Me.nudYRowIntervalofMonth.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'nudYColIntervalofMonth
		'
		Me.nudYColIntervalofMonth.Location = New System.Drawing.Point(142, 122)
		Me.nudYColIntervalofMonth.Maximum = New Decimal(New Integer() {36, 0, 0, 0})
		Me.nudYColIntervalofMonth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.nudYColIntervalofMonth.Name = "nudYColIntervalofMonth"
		Me.nudYColIntervalofMonth.Size = New System.Drawing.Size(75, 21)
		Me.nudYColIntervalofMonth.TabIndex = 54
		Me.nudYColIntervalofMonth.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'nudYRowInterval
		'
		Me.nudYRowInterval.Location = New System.Drawing.Point(398, 64)
		Me.nudYRowInterval.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
		Me.nudYRowInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.nudYRowInterval.Name = "nudYRowInterval"
		Me.nudYRowInterval.Size = New System.Drawing.Size(75, 21)
		Me.nudYRowInterval.TabIndex = 50
		Me.nudYRowInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'nudYColInterval
		'
		Me.nudYColInterval.Location = New System.Drawing.Point(142, 64)
		Me.nudYColInterval.Maximum = New Decimal(New Integer() {36, 0, 0, 0})
		Me.nudYColInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.nudYColInterval.Name = "nudYColInterval"
		Me.nudYColInterval.Size = New System.Drawing.Size(75, 21)
		Me.nudYColInterval.TabIndex = 48
		Me.nudYColInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'txtYSecondCellofYear
		'
		Me.txtYSecondCellofYear.AcceptsReturn = True
		Me.txtYSecondCellofYear.BackColor = System.Drawing.SystemColors.Window
		Me.txtYSecondCellofYear.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtYSecondCellofYear.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtYSecondCellofYear.Location = New System.Drawing.Point(431, 325)
		Me.txtYSecondCellofYear.MaxLength = 0
		Me.txtYSecondCellofYear.Name = "txtYSecondCellofYear"
		Me.txtYSecondCellofYear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtYSecondCellofYear.Size = New System.Drawing.Size(43, 21)
		Me.txtYSecondCellofYear.TabIndex = 76
		'
		'cboYFirstWeekAtLeastDay
		'
		Me.cboYFirstWeekAtLeastDay.BackColor = System.Drawing.SystemColors.Window
		Me.cboYFirstWeekAtLeastDay.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboYFirstWeekAtLeastDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboYFirstWeekAtLeastDay.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboYFirstWeekAtLeastDay.Location = New System.Drawing.Point(256, 238)
		Me.cboYFirstWeekAtLeastDay.Name = "cboYFirstWeekAtLeastDay"
		Me.cboYFirstWeekAtLeastDay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboYFirstWeekAtLeastDay.Size = New System.Drawing.Size(219, 20)
		Me.cboYFirstWeekAtLeastDay.TabIndex = 66
		'
		'txtYFirstCellofWeekNumber
		'
		Me.txtYFirstCellofWeekNumber.AcceptsReturn = True
		Me.txtYFirstCellofWeekNumber.BackColor = System.Drawing.SystemColors.Window
		Me.txtYFirstCellofWeekNumber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtYFirstCellofWeekNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtYFirstCellofWeekNumber.Location = New System.Drawing.Point(398, 209)
		Me.txtYFirstCellofWeekNumber.MaxLength = 0
		Me.txtYFirstCellofWeekNumber.Name = "txtYFirstCellofWeekNumber"
		Me.txtYFirstCellofWeekNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtYFirstCellofWeekNumber.Size = New System.Drawing.Size(43, 21)
		Me.txtYFirstCellofWeekNumber.TabIndex = 64
		'
		'chkYOutWeekNumber
		'
		Me.chkYOutWeekNumber.BackColor = System.Drawing.SystemColors.Control
		Me.chkYOutWeekNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkYOutWeekNumber.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkYOutWeekNumber.Location = New System.Drawing.Point(8, 209)
		Me.chkYOutWeekNumber.Name = "chkYOutWeekNumber"
		Me.chkYOutWeekNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkYOutWeekNumber.Size = New System.Drawing.Size(161, 21)
		Me.chkYOutWeekNumber.TabIndex = 62
		Me.chkYOutWeekNumber.Text = "Output Week N&umber"
		Me.chkYOutWeekNumber.UseVisualStyleBackColor = False
		'
		'cboYFirstDayofWeek
		'
		Me.cboYFirstDayofWeek.BackColor = System.Drawing.SystemColors.Window
		Me.cboYFirstDayofWeek.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboYFirstDayofWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboYFirstDayofWeek.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboYFirstDayofWeek.Location = New System.Drawing.Point(142, 35)
		Me.cboYFirstDayofWeek.Name = "cboYFirstDayofWeek"
		Me.cboYFirstDayofWeek.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboYFirstDayofWeek.Size = New System.Drawing.Size(81, 20)
		Me.cboYFirstDayofWeek.TabIndex = 44
		'
		'cboYMultiHolidays
		'
		Me.cboYMultiHolidays.BackColor = System.Drawing.SystemColors.Window
		Me.cboYMultiHolidays.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboYMultiHolidays.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboYMultiHolidays.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboYMultiHolidays.Location = New System.Drawing.Point(256, 383)
		Me.cboYMultiHolidays.Name = "cboYMultiHolidays"
		Me.cboYMultiHolidays.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboYMultiHolidays.Size = New System.Drawing.Size(219, 20)
		Me.cboYMultiHolidays.TabIndex = 81
		'
		'chkYOutCalendar
		'
		Me.chkYOutCalendar.BackColor = System.Drawing.SystemColors.Control
		Me.chkYOutCalendar.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkYOutCalendar.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkYOutCalendar.Location = New System.Drawing.Point(8, 6)
		Me.chkYOutCalendar.Name = "chkYOutCalendar"
		Me.chkYOutCalendar.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkYOutCalendar.Size = New System.Drawing.Size(169, 21)
		Me.chkYOutCalendar.TabIndex = 40
		Me.chkYOutCalendar.Text = "Output &Yearly Calendar"
		Me.chkYOutCalendar.UseVisualStyleBackColor = False
		'
		'cboLayoutofMonths
		'
		Me.cboLayoutofMonths.BackColor = System.Drawing.SystemColors.Window
		Me.cboLayoutofMonths.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboLayoutofMonths.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboLayoutofMonths.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboLayoutofMonths.Location = New System.Drawing.Point(142, 93)
		Me.cboLayoutofMonths.Name = "cboLayoutofMonths"
		Me.cboLayoutofMonths.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboLayoutofMonths.Size = New System.Drawing.Size(333, 20)
		Me.cboLayoutofMonths.TabIndex = 52
		'
		'txtYSheetName
		'
		Me.txtYSheetName.AcceptsReturn = True
		Me.txtYSheetName.BackColor = System.Drawing.SystemColors.Window
		Me.txtYSheetName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtYSheetName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtYSheetName.Location = New System.Drawing.Point(366, 6)
		Me.txtYSheetName.MaxLength = 0
		Me.txtYSheetName.Name = "txtYSheetName"
		Me.txtYSheetName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtYSheetName.Size = New System.Drawing.Size(107, 21)
		Me.txtYSheetName.TabIndex = 42
		'
		'txtYFirstCellofDay
		'
		Me.txtYFirstCellofDay.AcceptsReturn = True
		Me.txtYFirstCellofDay.BackColor = System.Drawing.SystemColors.Window
		Me.txtYFirstCellofDay.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtYFirstCellofDay.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtYFirstCellofDay.Location = New System.Drawing.Point(398, 35)
		Me.txtYFirstCellofDay.MaxLength = 0
		Me.txtYFirstCellofDay.Name = "txtYFirstCellofDay"
		Me.txtYFirstCellofDay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtYFirstCellofDay.Size = New System.Drawing.Size(43, 21)
		Me.txtYFirstCellofDay.TabIndex = 46
		'
		'chkYOutWeekday
		'
		Me.chkYOutWeekday.BackColor = System.Drawing.SystemColors.Control
		Me.chkYOutWeekday.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkYOutWeekday.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkYOutWeekday.Location = New System.Drawing.Point(8, 151)
		Me.chkYOutWeekday.Name = "chkYOutWeekday"
		Me.chkYOutWeekday.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkYOutWeekday.Size = New System.Drawing.Size(169, 21)
		Me.chkYOutWeekday.TabIndex = 57
		Me.chkYOutWeekday.Text = "Output Name of &Weekday"
		Me.chkYOutWeekday.UseVisualStyleBackColor = False
		'
		'txtYFirstCellofWeekday
		'
		Me.txtYFirstCellofWeekday.AcceptsReturn = True
		Me.txtYFirstCellofWeekday.BackColor = System.Drawing.SystemColors.Window
		Me.txtYFirstCellofWeekday.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtYFirstCellofWeekday.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtYFirstCellofWeekday.Location = New System.Drawing.Point(398, 151)
		Me.txtYFirstCellofWeekday.MaxLength = 0
		Me.txtYFirstCellofWeekday.Name = "txtYFirstCellofWeekday"
		Me.txtYFirstCellofWeekday.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtYFirstCellofWeekday.Size = New System.Drawing.Size(43, 21)
		Me.txtYFirstCellofWeekday.TabIndex = 59
		'
		'chkYOutMonth
		'
		Me.chkYOutMonth.BackColor = System.Drawing.SystemColors.Control
		Me.chkYOutMonth.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkYOutMonth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkYOutMonth.Location = New System.Drawing.Point(8, 267)
		Me.chkYOutMonth.Name = "chkYOutMonth"
		Me.chkYOutMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkYOutMonth.Size = New System.Drawing.Size(169, 21)
		Me.chkYOutMonth.TabIndex = 67
		Me.chkYOutMonth.Text = "Output Mo&nth"
		Me.chkYOutMonth.UseVisualStyleBackColor = False
		'
		'txtYFirstCellofMonth
		'
		Me.txtYFirstCellofMonth.AcceptsReturn = True
		Me.txtYFirstCellofMonth.BackColor = System.Drawing.SystemColors.Window
		Me.txtYFirstCellofMonth.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtYFirstCellofMonth.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtYFirstCellofMonth.Location = New System.Drawing.Point(398, 267)
		Me.txtYFirstCellofMonth.MaxLength = 0
		Me.txtYFirstCellofMonth.Name = "txtYFirstCellofMonth"
		Me.txtYFirstCellofMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtYFirstCellofMonth.Size = New System.Drawing.Size(43, 21)
		Me.txtYFirstCellofMonth.TabIndex = 69
		'
		'chkYOutYear
		'
		Me.chkYOutYear.BackColor = System.Drawing.Color.Transparent
		Me.chkYOutYear.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkYOutYear.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkYOutYear.Location = New System.Drawing.Point(8, 325)
		Me.chkYOutYear.Name = "chkYOutYear"
		Me.chkYOutYear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkYOutYear.Size = New System.Drawing.Size(101, 21)
		Me.chkYOutYear.TabIndex = 72
		Me.chkYOutYear.Text = "Output Y&ear"
		Me.chkYOutYear.UseVisualStyleBackColor = False
		'
		'txtYFirstCellofYear
		'
		Me.txtYFirstCellofYear.AcceptsReturn = True
		Me.txtYFirstCellofYear.BackColor = System.Drawing.SystemColors.Window
		Me.txtYFirstCellofYear.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtYFirstCellofYear.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtYFirstCellofYear.Location = New System.Drawing.Point(241, 325)
		Me.txtYFirstCellofYear.MaxLength = 0
		Me.txtYFirstCellofYear.Name = "txtYFirstCellofYear"
		Me.txtYFirstCellofYear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtYFirstCellofYear.Size = New System.Drawing.Size(43, 21)
		Me.txtYFirstCellofYear.TabIndex = 74
		'
		'chkYOutHoliday
		'
		Me.chkYOutHoliday.BackColor = System.Drawing.SystemColors.Control
		Me.chkYOutHoliday.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkYOutHoliday.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkYOutHoliday.Location = New System.Drawing.Point(8, 354)
		Me.chkYOutHoliday.Name = "chkYOutHoliday"
		Me.chkYOutHoliday.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkYOutHoliday.Size = New System.Drawing.Size(169, 21)
		Me.chkYOutHoliday.TabIndex = 77
		Me.chkYOutHoliday.Text = "Output &Holiday"
		Me.chkYOutHoliday.UseVisualStyleBackColor = False
		'
		'txtYFirstCellofHoliday
		'
		Me.txtYFirstCellofHoliday.AcceptsReturn = True
		Me.txtYFirstCellofHoliday.BackColor = System.Drawing.SystemColors.Window
		Me.txtYFirstCellofHoliday.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtYFirstCellofHoliday.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtYFirstCellofHoliday.Location = New System.Drawing.Point(398, 354)
		Me.txtYFirstCellofHoliday.MaxLength = 0
		Me.txtYFirstCellofHoliday.Name = "txtYFirstCellofHoliday"
		Me.txtYFirstCellofHoliday.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtYFirstCellofHoliday.Size = New System.Drawing.Size(43, 21)
		Me.txtYFirstCellofHoliday.TabIndex = 79
		'
		'cboYWeekdayName
		'
		Me.cboYWeekdayName.BackColor = System.Drawing.SystemColors.Window
		Me.cboYWeekdayName.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboYWeekdayName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboYWeekdayName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboYWeekdayName.Location = New System.Drawing.Point(142, 180)
		Me.cboYWeekdayName.Name = "cboYWeekdayName"
		Me.cboYWeekdayName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboYWeekdayName.Size = New System.Drawing.Size(333, 20)
		Me.cboYWeekdayName.TabIndex = 61
		'
		'cmdYChangeHoliday
		'
		Me.cmdYChangeHoliday.BackColor = System.Drawing.SystemColors.Control
		Me.cmdYChangeHoliday.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdYChangeHoliday.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdYChangeHoliday.Location = New System.Drawing.Point(424, 412)
		Me.cmdYChangeHoliday.Name = "cmdYChangeHoliday"
		Me.cmdYChangeHoliday.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdYChangeHoliday.Size = New System.Drawing.Size(49, 25)
		Me.cmdYChangeHoliday.TabIndex = 84
		Me.cmdYChangeHoliday.Text = "Chan&ge"
		Me.cmdYChangeHoliday.UseVisualStyleBackColor = False
		'
		'cboYMonthName
		'
		Me.cboYMonthName.BackColor = System.Drawing.SystemColors.Window
		Me.cboYMonthName.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboYMonthName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboYMonthName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboYMonthName.Location = New System.Drawing.Point(142, 296)
		Me.cboYMonthName.Name = "cboYMonthName"
		Me.cboYMonthName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboYMonthName.Size = New System.Drawing.Size(333, 20)
		Me.cboYMonthName.TabIndex = 71
		'
		'lblYSecondCellofYear
		'
		Me.lblYSecondCellofYear.BackColor = System.Drawing.Color.Transparent
		Me.lblYSecondCellofYear.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYSecondCellofYear.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYSecondCellofYear.Location = New System.Drawing.Point(297, 325)
		Me.lblYSecondCellofYear.Name = "lblYSecondCellofYear"
		Me.lblYSecondCellofYear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYSecondCellofYear.Size = New System.Drawing.Size(137, 21)
		Me.lblYSecondCellofYear.TabIndex = 75
		Me.lblYSecondCellofYear.Text = "Cell of Second Year:"
		Me.lblYSecondCellofYear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblYFirstCellofWeekNumber
		'
		Me.lblYFirstCellofWeekNumber.BackColor = System.Drawing.Color.Transparent
		Me.lblYFirstCellofWeekNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYFirstCellofWeekNumber.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYFirstCellofWeekNumber.Location = New System.Drawing.Point(246, 209)
		Me.lblYFirstCellofWeekNumber.Name = "lblYFirstCellofWeekNumber"
		Me.lblYFirstCellofWeekNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYFirstCellofWeekNumber.Size = New System.Drawing.Size(153, 21)
		Me.lblYFirstCellofWeekNumber.TabIndex = 63
		Me.lblYFirstCellofWeekNumber.Text = "First Cell of Week Num:"
		Me.lblYFirstCellofWeekNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblYFirstWeekAtLeastDay
		'
		Me.lblYFirstWeekAtLeastDay.BackColor = System.Drawing.Color.Transparent
		Me.lblYFirstWeekAtLeastDay.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYFirstWeekAtLeastDay.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYFirstWeekAtLeastDay.Location = New System.Drawing.Point(26, 238)
		Me.lblYFirstWeekAtLeastDay.Name = "lblYFirstWeekAtLeastDay"
		Me.lblYFirstWeekAtLeastDay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYFirstWeekAtLeastDay.Size = New System.Drawing.Size(218, 21)
		Me.lblYFirstWeekAtLeastDay.TabIndex = 65
		Me.lblYFirstWeekAtLeastDay.Text = "First Week Contains at least:"
		Me.lblYFirstWeekAtLeastDay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblYFirstDayofWeek
		'
		Me.lblYFirstDayofWeek.BackColor = System.Drawing.Color.Transparent
		Me.lblYFirstDayofWeek.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYFirstDayofWeek.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYFirstDayofWeek.Location = New System.Drawing.Point(8, 35)
		Me.lblYFirstDayofWeek.Name = "lblYFirstDayofWeek"
		Me.lblYFirstDayofWeek.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYFirstDayofWeek.Size = New System.Drawing.Size(131, 21)
		Me.lblYFirstDayofWeek.TabIndex = 43
		Me.lblYFirstDayofWeek.Text = "&First Day of Week:"
		Me.lblYFirstDayofWeek.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblYMultiHolidays
		'
		Me.lblYMultiHolidays.BackColor = System.Drawing.Color.Transparent
		Me.lblYMultiHolidays.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYMultiHolidays.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYMultiHolidays.Location = New System.Drawing.Point(26, 383)
		Me.lblYMultiHolidays.Name = "lblYMultiHolidays"
		Me.lblYMultiHolidays.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYMultiHolidays.Size = New System.Drawing.Size(224, 21)
		Me.lblYMultiHolidays.TabIndex = 80
		Me.lblYMultiHolidays.Text = "Multiple Holidays on the Same Day:"
		Me.lblYMultiHolidays.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblYColIntervalofMonth
		'
		Me.lblYColIntervalofMonth.BackColor = System.Drawing.Color.Transparent
		Me.lblYColIntervalofMonth.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYColIntervalofMonth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYColIntervalofMonth.Location = New System.Drawing.Point(8, 122)
		Me.lblYColIntervalofMonth.Name = "lblYColIntervalofMonth"
		Me.lblYColIntervalofMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYColIntervalofMonth.Size = New System.Drawing.Size(141, 21)
		Me.lblYColIntervalofMonth.TabIndex = 53
		Me.lblYColIntervalofMonth.Text = "Col In&terval of Month:"
		Me.lblYColIntervalofMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblYRowIntervalofMonth
		'
		Me.lblYRowIntervalofMonth.BackColor = System.Drawing.Color.Transparent
		Me.lblYRowIntervalofMonth.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYRowIntervalofMonth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYRowIntervalofMonth.Location = New System.Drawing.Point(246, 122)
		Me.lblYRowIntervalofMonth.Name = "lblYRowIntervalofMonth"
		Me.lblYRowIntervalofMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYRowIntervalofMonth.Size = New System.Drawing.Size(153, 21)
		Me.lblYRowIntervalofMonth.TabIndex = 55
		Me.lblYRowIntervalofMonth.Text = "Row Inter&val of Month:"
		Me.lblYRowIntervalofMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblLayoutofMonths
		'
		Me.lblLayoutofMonths.BackColor = System.Drawing.Color.Transparent
		Me.lblLayoutofMonths.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLayoutofMonths.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLayoutofMonths.Location = New System.Drawing.Point(8, 93)
		Me.lblLayoutofMonths.Name = "lblLayoutofMonths"
		Me.lblLayoutofMonths.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLayoutofMonths.Size = New System.Drawing.Size(131, 21)
		Me.lblLayoutofMonths.TabIndex = 51
		Me.lblLayoutofMonths.Text = "&Layout of Months:"
		Me.lblLayoutofMonths.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblYHolidaySample
		'
		Me.lblYHolidaySample.BackColor = System.Drawing.Color.Transparent
		Me.lblYHolidaySample.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYHolidaySample.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYHolidaySample.Location = New System.Drawing.Point(142, 412)
		Me.lblYHolidaySample.Name = "lblYHolidaySample"
		Me.lblYHolidaySample.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYHolidaySample.Size = New System.Drawing.Size(271, 21)
		Me.lblYHolidaySample.TabIndex = 83
		Me.lblYHolidaySample.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblYHolidaySLabel
		'
		Me.lblYHolidaySLabel.BackColor = System.Drawing.Color.Transparent
		Me.lblYHolidaySLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYHolidaySLabel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYHolidaySLabel.Location = New System.Drawing.Point(26, 412)
		Me.lblYHolidaySLabel.Name = "lblYHolidaySLabel"
		Me.lblYHolidaySLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYHolidaySLabel.Size = New System.Drawing.Size(116, 21)
		Me.lblYHolidaySLabel.TabIndex = 82
		Me.lblYHolidaySLabel.Text = "Holiday Sample:"
		Me.lblYHolidaySLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblYWeekdayName
		'
		Me.lblYWeekdayName.BackColor = System.Drawing.Color.Transparent
		Me.lblYWeekdayName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYWeekdayName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYWeekdayName.Location = New System.Drawing.Point(26, 180)
		Me.lblYWeekdayName.Name = "lblYWeekdayName"
		Me.lblYWeekdayName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYWeekdayName.Size = New System.Drawing.Size(116, 21)
		Me.lblYWeekdayName.TabIndex = 60
		Me.lblYWeekdayName.Text = "Weekday Name:"
		Me.lblYWeekdayName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblYFirstCellofHoliday
		'
		Me.lblYFirstCellofHoliday.BackColor = System.Drawing.Color.Transparent
		Me.lblYFirstCellofHoliday.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYFirstCellofHoliday.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYFirstCellofHoliday.Location = New System.Drawing.Point(246, 354)
		Me.lblYFirstCellofHoliday.Name = "lblYFirstCellofHoliday"
		Me.lblYFirstCellofHoliday.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYFirstCellofHoliday.Size = New System.Drawing.Size(143, 21)
		Me.lblYFirstCellofHoliday.TabIndex = 78
		Me.lblYFirstCellofHoliday.Text = "First Cell of Holiday:"
		Me.lblYFirstCellofHoliday.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblYFirstCellofYear
		'
		Me.lblYFirstCellofYear.BackColor = System.Drawing.Color.Transparent
		Me.lblYFirstCellofYear.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYFirstCellofYear.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYFirstCellofYear.Location = New System.Drawing.Point(113, 325)
		Me.lblYFirstCellofYear.Name = "lblYFirstCellofYear"
		Me.lblYFirstCellofYear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYFirstCellofYear.Size = New System.Drawing.Size(131, 21)
		Me.lblYFirstCellofYear.TabIndex = 73
		Me.lblYFirstCellofYear.Text = "Cell of First Year:"
		Me.lblYFirstCellofYear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblYFirstCellofMonth
		'
		Me.lblYFirstCellofMonth.BackColor = System.Drawing.Color.Transparent
		Me.lblYFirstCellofMonth.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYFirstCellofMonth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYFirstCellofMonth.Location = New System.Drawing.Point(246, 267)
		Me.lblYFirstCellofMonth.Name = "lblYFirstCellofMonth"
		Me.lblYFirstCellofMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYFirstCellofMonth.Size = New System.Drawing.Size(153, 21)
		Me.lblYFirstCellofMonth.TabIndex = 68
		Me.lblYFirstCellofMonth.Text = "First Cell of Month:"
		Me.lblYFirstCellofMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblYFirstCellofWeekday
		'
		Me.lblYFirstCellofWeekday.BackColor = System.Drawing.Color.Transparent
		Me.lblYFirstCellofWeekday.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYFirstCellofWeekday.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYFirstCellofWeekday.Location = New System.Drawing.Point(246, 151)
		Me.lblYFirstCellofWeekday.Name = "lblYFirstCellofWeekday"
		Me.lblYFirstCellofWeekday.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYFirstCellofWeekday.Size = New System.Drawing.Size(153, 21)
		Me.lblYFirstCellofWeekday.TabIndex = 58
		Me.lblYFirstCellofWeekday.Text = "First Cell of Weekday:"
		Me.lblYFirstCellofWeekday.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblYRowInterval
		'
		Me.lblYRowInterval.BackColor = System.Drawing.Color.Transparent
		Me.lblYRowInterval.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYRowInterval.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYRowInterval.Location = New System.Drawing.Point(246, 64)
		Me.lblYRowInterval.Name = "lblYRowInterval"
		Me.lblYRowInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYRowInterval.Size = New System.Drawing.Size(153, 21)
		Me.lblYRowInterval.TabIndex = 49
		Me.lblYRowInterval.Text = "&Row Interval of Day:"
		Me.lblYRowInterval.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblYColInterval
		'
		Me.lblYColInterval.BackColor = System.Drawing.Color.Transparent
		Me.lblYColInterval.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYColInterval.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYColInterval.Location = New System.Drawing.Point(8, 64)
		Me.lblYColInterval.Name = "lblYColInterval"
		Me.lblYColInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYColInterval.Size = New System.Drawing.Size(131, 21)
		Me.lblYColInterval.TabIndex = 47
		Me.lblYColInterval.Text = "Col &Interval of Day:"
		Me.lblYColInterval.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblYFirstCellofDay
		'
		Me.lblYFirstCellofDay.BackColor = System.Drawing.Color.Transparent
		Me.lblYFirstCellofDay.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYFirstCellofDay.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYFirstCellofDay.Location = New System.Drawing.Point(246, 35)
		Me.lblYFirstCellofDay.Name = "lblYFirstCellofDay"
		Me.lblYFirstCellofDay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYFirstCellofDay.Size = New System.Drawing.Size(153, 21)
		Me.lblYFirstCellofDay.TabIndex = 45
		Me.lblYFirstCellofDay.Text = "First Cell of &Day:"
		Me.lblYFirstCellofDay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblYSheetName
		'
		Me.lblYSheetName.BackColor = System.Drawing.Color.Transparent
		Me.lblYSheetName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYSheetName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYSheetName.Location = New System.Drawing.Point(246, 6)
		Me.lblYSheetName.Name = "lblYSheetName"
		Me.lblYSheetName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYSheetName.Size = New System.Drawing.Size(117, 21)
		Me.lblYSheetName.TabIndex = 41
		Me.lblYSheetName.Text = "&Sheet Name:"
		Me.lblYSheetName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblYMonthName
		'
		Me.lblYMonthName.BackColor = System.Drawing.Color.Transparent
		Me.lblYMonthName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYMonthName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYMonthName.Location = New System.Drawing.Point(26, 296)
		Me.lblYMonthName.Name = "lblYMonthName"
		Me.lblYMonthName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYMonthName.Size = New System.Drawing.Size(116, 21)
		Me.lblYMonthName.TabIndex = 70
		Me.lblYMonthName.Text = "Month Name:"
		Me.lblYMonthName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'tabMCalendar
		'
		Me.tabMCalendar.BackColor = System.Drawing.Color.Transparent
		Me.tabMCalendar.Controls.Add(Me.nudMRowInterval)
		Me.tabMCalendar.Controls.Add(Me.nudMColInterval)
		Me.tabMCalendar.Controls.Add(Me.cboMFirstWeekAtLeastDay)
		Me.tabMCalendar.Controls.Add(Me.txtMFirstCellofWeekNumber)
		Me.tabMCalendar.Controls.Add(Me.chkMOutWeekNumber)
		Me.tabMCalendar.Controls.Add(Me.cboMFirstDayofWeek)
		Me.tabMCalendar.Controls.Add(Me.cboMMultiHolidays)
		Me.tabMCalendar.Controls.Add(Me.chkMOutCalendar)
		Me.tabMCalendar.Controls.Add(Me.cboMMonthName)
		Me.tabMCalendar.Controls.Add(Me.cmdMChangeHoliday)
		Me.tabMCalendar.Controls.Add(Me.cboMWeekdayName)
		Me.tabMCalendar.Controls.Add(Me.txtMFirstCellofHoliday)
		Me.tabMCalendar.Controls.Add(Me.chkMOutHoliday)
		Me.tabMCalendar.Controls.Add(Me.txtMFirstCellofYear)
		Me.tabMCalendar.Controls.Add(Me.chkMOutYear)
		Me.tabMCalendar.Controls.Add(Me.txtMFirstCellofMonth)
		Me.tabMCalendar.Controls.Add(Me.chkMOutMonth)
		Me.tabMCalendar.Controls.Add(Me.txtMFirstCellofWeekday)
		Me.tabMCalendar.Controls.Add(Me.chkMOutWeekday)
		Me.tabMCalendar.Controls.Add(Me.txtMFirstCellofDay)
		Me.tabMCalendar.Controls.Add(Me.txtMSheetName)
		Me.tabMCalendar.Controls.Add(Me.lblMFirstCellofWeekNumber)
		Me.tabMCalendar.Controls.Add(Me.lblMFirstWeekAtLeastDay)
		Me.tabMCalendar.Controls.Add(Me.lblMFirstDayofWeek)
		Me.tabMCalendar.Controls.Add(Me.lblMMultiHolidays)
		Me.tabMCalendar.Controls.Add(Me.lblMMonthName)
		Me.tabMCalendar.Controls.Add(Me.lblMSheetName)
		Me.tabMCalendar.Controls.Add(Me.lblMFirstCellofDay)
		Me.tabMCalendar.Controls.Add(Me.lblMColInterval)
		Me.tabMCalendar.Controls.Add(Me.lblMRowInterval)
		Me.tabMCalendar.Controls.Add(Me.lblMFirstCellofWeekday)
		Me.tabMCalendar.Controls.Add(Me.lblMFirstCellofMonth)
		Me.tabMCalendar.Controls.Add(Me.lblMFirstCellofYear)
		Me.tabMCalendar.Controls.Add(Me.lblMFirstCellofHoliday)
		Me.tabMCalendar.Controls.Add(Me.lblMWeekdayName)
		Me.tabMCalendar.Controls.Add(Me.lblMHolidaySLabel)
		Me.tabMCalendar.Controls.Add(Me.lblMHolidaySample)
		Me.tabMCalendar.Cursor = System.Windows.Forms.Cursors.Default
		Me.tabMCalendar.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HelpProvider1.SetHelpKeyword(Me.tabMCalendar, "50500")
		Me.HelpProvider1.SetHelpNavigator(Me.tabMCalendar, System.Windows.Forms.HelpNavigator.TopicId)
		Me.tabMCalendar.Location = New System.Drawing.Point(4, 22)
		Me.tabMCalendar.Name = "tabMCalendar"
		Me.tabMCalendar.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HelpProvider1.SetShowHelp(Me.tabMCalendar, True)
		Me.tabMCalendar.Size = New System.Drawing.Size(495, 454)
		Me.tabMCalendar.TabIndex = 91
		Me.tabMCalendar.Text = "Monthly Calendar"
		'
		'nudMRowInterval
		'
		Me.nudMRowInterval.Location = New System.Drawing.Point(398, 64)
		Me.nudMRowInterval.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
		Me.nudMRowInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.nudMRowInterval.Name = "nudMRowInterval"
		Me.nudMRowInterval.Size = New System.Drawing.Size(75, 21)
		Me.nudMRowInterval.TabIndex = 11
		Me.nudMRowInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'nudMColInterval
		'
		Me.nudMColInterval.Location = New System.Drawing.Point(142, 64)
		Me.nudMColInterval.Maximum = New Decimal(New Integer() {36, 0, 0, 0})
		Me.nudMColInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.nudMColInterval.Name = "nudMColInterval"
		Me.nudMColInterval.Size = New System.Drawing.Size(75, 21)
		Me.nudMColInterval.TabIndex = 9
		Me.nudMColInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'cboMFirstWeekAtLeastDay
		'
		Me.cboMFirstWeekAtLeastDay.BackColor = System.Drawing.SystemColors.Window
		Me.cboMFirstWeekAtLeastDay.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboMFirstWeekAtLeastDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboMFirstWeekAtLeastDay.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboMFirstWeekAtLeastDay.Location = New System.Drawing.Point(258, 180)
		Me.cboMFirstWeekAtLeastDay.Name = "cboMFirstWeekAtLeastDay"
		Me.cboMFirstWeekAtLeastDay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboMFirstWeekAtLeastDay.Size = New System.Drawing.Size(219, 20)
		Me.cboMFirstWeekAtLeastDay.TabIndex = 21
		'
		'txtMFirstCellofWeekNumber
		'
		Me.txtMFirstCellofWeekNumber.AcceptsReturn = True
		Me.txtMFirstCellofWeekNumber.BackColor = System.Drawing.SystemColors.Window
		Me.txtMFirstCellofWeekNumber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMFirstCellofWeekNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMFirstCellofWeekNumber.Location = New System.Drawing.Point(398, 151)
		Me.txtMFirstCellofWeekNumber.MaxLength = 0
		Me.txtMFirstCellofWeekNumber.Name = "txtMFirstCellofWeekNumber"
		Me.txtMFirstCellofWeekNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMFirstCellofWeekNumber.Size = New System.Drawing.Size(43, 21)
		Me.txtMFirstCellofWeekNumber.TabIndex = 19
		'
		'chkMOutWeekNumber
		'
		Me.chkMOutWeekNumber.BackColor = System.Drawing.SystemColors.Control
		Me.chkMOutWeekNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkMOutWeekNumber.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkMOutWeekNumber.Location = New System.Drawing.Point(10, 151)
		Me.chkMOutWeekNumber.Name = "chkMOutWeekNumber"
		Me.chkMOutWeekNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkMOutWeekNumber.Size = New System.Drawing.Size(169, 21)
		Me.chkMOutWeekNumber.TabIndex = 17
		Me.chkMOutWeekNumber.Text = "Output Week N&umber"
		Me.chkMOutWeekNumber.UseVisualStyleBackColor = False
		'
		'cboMFirstDayofWeek
		'
		Me.cboMFirstDayofWeek.BackColor = System.Drawing.SystemColors.Window
		Me.cboMFirstDayofWeek.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboMFirstDayofWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboMFirstDayofWeek.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboMFirstDayofWeek.Location = New System.Drawing.Point(142, 35)
		Me.cboMFirstDayofWeek.Name = "cboMFirstDayofWeek"
		Me.cboMFirstDayofWeek.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboMFirstDayofWeek.Size = New System.Drawing.Size(81, 20)
		Me.cboMFirstDayofWeek.TabIndex = 5
		'
		'cboMMultiHolidays
		'
		Me.cboMMultiHolidays.BackColor = System.Drawing.SystemColors.Window
		Me.cboMMultiHolidays.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboMMultiHolidays.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboMMultiHolidays.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboMMultiHolidays.Location = New System.Drawing.Point(254, 325)
		Me.cboMMultiHolidays.Name = "cboMMultiHolidays"
		Me.cboMMultiHolidays.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboMMultiHolidays.Size = New System.Drawing.Size(219, 20)
		Me.cboMMultiHolidays.TabIndex = 34
		'
		'chkMOutCalendar
		'
		Me.chkMOutCalendar.BackColor = System.Drawing.SystemColors.Control
		Me.chkMOutCalendar.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkMOutCalendar.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkMOutCalendar.Location = New System.Drawing.Point(8, 6)
		Me.chkMOutCalendar.Name = "chkMOutCalendar"
		Me.chkMOutCalendar.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkMOutCalendar.Size = New System.Drawing.Size(169, 21)
		Me.chkMOutCalendar.TabIndex = 1
		Me.chkMOutCalendar.Text = "Output &Monthly Calendar"
		Me.chkMOutCalendar.UseVisualStyleBackColor = False
		'
		'cboMMonthName
		'
		Me.cboMMonthName.BackColor = System.Drawing.SystemColors.Window
		Me.cboMMonthName.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboMMonthName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboMMonthName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboMMonthName.Location = New System.Drawing.Point(142, 238)
		Me.cboMMonthName.Name = "cboMMonthName"
		Me.cboMMonthName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboMMonthName.Size = New System.Drawing.Size(333, 20)
		Me.cboMMonthName.TabIndex = 26
		'
		'cmdMChangeHoliday
		'
		Me.cmdMChangeHoliday.BackColor = System.Drawing.SystemColors.Control
		Me.cmdMChangeHoliday.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdMChangeHoliday.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdMChangeHoliday.Location = New System.Drawing.Point(424, 354)
		Me.cmdMChangeHoliday.Name = "cmdMChangeHoliday"
		Me.cmdMChangeHoliday.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdMChangeHoliday.Size = New System.Drawing.Size(49, 25)
		Me.cmdMChangeHoliday.TabIndex = 37
		Me.cmdMChangeHoliday.Text = "Chan&ge"
		Me.cmdMChangeHoliday.UseVisualStyleBackColor = False
		'
		'cboMWeekdayName
		'
		Me.cboMWeekdayName.BackColor = System.Drawing.SystemColors.Window
		Me.cboMWeekdayName.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboMWeekdayName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboMWeekdayName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboMWeekdayName.Location = New System.Drawing.Point(142, 122)
		Me.cboMWeekdayName.Name = "cboMWeekdayName"
		Me.cboMWeekdayName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboMWeekdayName.Size = New System.Drawing.Size(333, 20)
		Me.cboMWeekdayName.TabIndex = 16
		'
		'txtMFirstCellofHoliday
		'
		Me.txtMFirstCellofHoliday.AcceptsReturn = True
		Me.txtMFirstCellofHoliday.BackColor = System.Drawing.SystemColors.Window
		Me.txtMFirstCellofHoliday.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMFirstCellofHoliday.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMFirstCellofHoliday.Location = New System.Drawing.Point(398, 296)
		Me.txtMFirstCellofHoliday.MaxLength = 0
		Me.txtMFirstCellofHoliday.Name = "txtMFirstCellofHoliday"
		Me.txtMFirstCellofHoliday.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMFirstCellofHoliday.Size = New System.Drawing.Size(43, 21)
		Me.txtMFirstCellofHoliday.TabIndex = 32
		'
		'chkMOutHoliday
		'
		Me.chkMOutHoliday.BackColor = System.Drawing.SystemColors.Control
		Me.chkMOutHoliday.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkMOutHoliday.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkMOutHoliday.Location = New System.Drawing.Point(8, 296)
		Me.chkMOutHoliday.Name = "chkMOutHoliday"
		Me.chkMOutHoliday.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkMOutHoliday.Size = New System.Drawing.Size(169, 21)
		Me.chkMOutHoliday.TabIndex = 30
		Me.chkMOutHoliday.Text = "Output &Holiday"
		Me.chkMOutHoliday.UseVisualStyleBackColor = False
		'
		'txtMFirstCellofYear
		'
		Me.txtMFirstCellofYear.AcceptsReturn = True
		Me.txtMFirstCellofYear.BackColor = System.Drawing.SystemColors.Window
		Me.txtMFirstCellofYear.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMFirstCellofYear.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMFirstCellofYear.Location = New System.Drawing.Point(398, 267)
		Me.txtMFirstCellofYear.MaxLength = 0
		Me.txtMFirstCellofYear.Name = "txtMFirstCellofYear"
		Me.txtMFirstCellofYear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMFirstCellofYear.Size = New System.Drawing.Size(43, 21)
		Me.txtMFirstCellofYear.TabIndex = 29
		'
		'chkMOutYear
		'
		Me.chkMOutYear.BackColor = System.Drawing.SystemColors.Control
		Me.chkMOutYear.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkMOutYear.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkMOutYear.Location = New System.Drawing.Point(8, 267)
		Me.chkMOutYear.Name = "chkMOutYear"
		Me.chkMOutYear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkMOutYear.Size = New System.Drawing.Size(169, 21)
		Me.chkMOutYear.TabIndex = 27
		Me.chkMOutYear.Text = "Output Y&ear"
		Me.chkMOutYear.UseVisualStyleBackColor = False
		'
		'txtMFirstCellofMonth
		'
		Me.txtMFirstCellofMonth.AcceptsReturn = True
		Me.txtMFirstCellofMonth.BackColor = System.Drawing.SystemColors.Window
		Me.txtMFirstCellofMonth.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMFirstCellofMonth.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMFirstCellofMonth.Location = New System.Drawing.Point(398, 209)
		Me.txtMFirstCellofMonth.MaxLength = 0
		Me.txtMFirstCellofMonth.Name = "txtMFirstCellofMonth"
		Me.txtMFirstCellofMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMFirstCellofMonth.Size = New System.Drawing.Size(43, 21)
		Me.txtMFirstCellofMonth.TabIndex = 24
		'
		'chkMOutMonth
		'
		Me.chkMOutMonth.BackColor = System.Drawing.SystemColors.Control
		Me.chkMOutMonth.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkMOutMonth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkMOutMonth.Location = New System.Drawing.Point(8, 209)
		Me.chkMOutMonth.Name = "chkMOutMonth"
		Me.chkMOutMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkMOutMonth.Size = New System.Drawing.Size(169, 21)
		Me.chkMOutMonth.TabIndex = 22
		Me.chkMOutMonth.Text = "Output Mo&nth"
		Me.chkMOutMonth.UseVisualStyleBackColor = False
		'
		'txtMFirstCellofWeekday
		'
		Me.txtMFirstCellofWeekday.AcceptsReturn = True
		Me.txtMFirstCellofWeekday.BackColor = System.Drawing.SystemColors.Window
		Me.txtMFirstCellofWeekday.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMFirstCellofWeekday.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMFirstCellofWeekday.Location = New System.Drawing.Point(398, 93)
		Me.txtMFirstCellofWeekday.MaxLength = 0
		Me.txtMFirstCellofWeekday.Name = "txtMFirstCellofWeekday"
		Me.txtMFirstCellofWeekday.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMFirstCellofWeekday.Size = New System.Drawing.Size(43, 21)
		Me.txtMFirstCellofWeekday.TabIndex = 14
		'
		'chkMOutWeekday
		'
		Me.chkMOutWeekday.BackColor = System.Drawing.SystemColors.Control
		Me.chkMOutWeekday.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkMOutWeekday.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkMOutWeekday.Location = New System.Drawing.Point(8, 93)
		Me.chkMOutWeekday.Name = "chkMOutWeekday"
		Me.chkMOutWeekday.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkMOutWeekday.Size = New System.Drawing.Size(169, 21)
		Me.chkMOutWeekday.TabIndex = 12
		Me.chkMOutWeekday.Text = "Output Name of &Weekday"
		Me.chkMOutWeekday.UseVisualStyleBackColor = False
		'
		'txtMFirstCellofDay
		'
		Me.txtMFirstCellofDay.AcceptsReturn = True
		Me.txtMFirstCellofDay.BackColor = System.Drawing.SystemColors.Window
		Me.txtMFirstCellofDay.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMFirstCellofDay.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMFirstCellofDay.Location = New System.Drawing.Point(398, 35)
		Me.txtMFirstCellofDay.MaxLength = 0
		Me.txtMFirstCellofDay.Name = "txtMFirstCellofDay"
		Me.txtMFirstCellofDay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMFirstCellofDay.Size = New System.Drawing.Size(43, 21)
		Me.txtMFirstCellofDay.TabIndex = 7
		'
		'txtMSheetName
		'
		Me.txtMSheetName.AcceptsReturn = True
		Me.txtMSheetName.BackColor = System.Drawing.SystemColors.Window
		Me.txtMSheetName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMSheetName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.HelpProvider1.SetHelpKeyword(Me.txtMSheetName, "50500")
		Me.HelpProvider1.SetHelpNavigator(Me.txtMSheetName, System.Windows.Forms.HelpNavigator.TopicId)
		Me.txtMSheetName.Location = New System.Drawing.Point(366, 6)
		Me.txtMSheetName.MaxLength = 0
		Me.txtMSheetName.Name = "txtMSheetName"
		Me.txtMSheetName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HelpProvider1.SetShowHelp(Me.txtMSheetName, True)
		Me.txtMSheetName.Size = New System.Drawing.Size(107, 21)
		Me.txtMSheetName.TabIndex = 3
		'
		'lblMFirstCellofWeekNumber
		'
		Me.lblMFirstCellofWeekNumber.BackColor = System.Drawing.Color.Transparent
		Me.lblMFirstCellofWeekNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMFirstCellofWeekNumber.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMFirstCellofWeekNumber.Location = New System.Drawing.Point(246, 151)
		Me.lblMFirstCellofWeekNumber.Name = "lblMFirstCellofWeekNumber"
		Me.lblMFirstCellofWeekNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMFirstCellofWeekNumber.Size = New System.Drawing.Size(153, 21)
		Me.lblMFirstCellofWeekNumber.TabIndex = 18
		Me.lblMFirstCellofWeekNumber.Text = "First Cell of Week Num:"
		Me.lblMFirstCellofWeekNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblMFirstWeekAtLeastDay
		'
		Me.lblMFirstWeekAtLeastDay.BackColor = System.Drawing.Color.Transparent
		Me.lblMFirstWeekAtLeastDay.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMFirstWeekAtLeastDay.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMFirstWeekAtLeastDay.Location = New System.Drawing.Point(28, 180)
		Me.lblMFirstWeekAtLeastDay.Name = "lblMFirstWeekAtLeastDay"
		Me.lblMFirstWeekAtLeastDay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMFirstWeekAtLeastDay.Size = New System.Drawing.Size(185, 25)
		Me.lblMFirstWeekAtLeastDay.TabIndex = 20
		Me.lblMFirstWeekAtLeastDay.Text = "First Week Contains at least:"
		Me.lblMFirstWeekAtLeastDay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblMFirstDayofWeek
		'
		Me.lblMFirstDayofWeek.BackColor = System.Drawing.Color.Transparent
		Me.lblMFirstDayofWeek.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMFirstDayofWeek.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMFirstDayofWeek.Location = New System.Drawing.Point(8, 35)
		Me.lblMFirstDayofWeek.Name = "lblMFirstDayofWeek"
		Me.lblMFirstDayofWeek.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMFirstDayofWeek.Size = New System.Drawing.Size(130, 21)
		Me.lblMFirstDayofWeek.TabIndex = 4
		Me.lblMFirstDayofWeek.Text = "&First Day of Week:"
		Me.lblMFirstDayofWeek.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblMMultiHolidays
		'
		Me.lblMMultiHolidays.BackColor = System.Drawing.Color.Transparent
		Me.lblMMultiHolidays.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMMultiHolidays.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMMultiHolidays.Location = New System.Drawing.Point(26, 325)
		Me.lblMMultiHolidays.Name = "lblMMultiHolidays"
		Me.lblMMultiHolidays.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMMultiHolidays.Size = New System.Drawing.Size(227, 21)
		Me.lblMMultiHolidays.TabIndex = 33
		Me.lblMMultiHolidays.Text = "Multiple Holidays on the Same Day:"
		Me.lblMMultiHolidays.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblMMonthName
		'
		Me.lblMMonthName.BackColor = System.Drawing.Color.Transparent
		Me.lblMMonthName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMMonthName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMMonthName.Location = New System.Drawing.Point(26, 238)
		Me.lblMMonthName.Name = "lblMMonthName"
		Me.lblMMonthName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMMonthName.Size = New System.Drawing.Size(116, 21)
		Me.lblMMonthName.TabIndex = 25
		Me.lblMMonthName.Text = "Month Name:"
		Me.lblMMonthName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblMSheetName
		'
		Me.lblMSheetName.BackColor = System.Drawing.Color.Transparent
		Me.lblMSheetName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMSheetName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMSheetName.Location = New System.Drawing.Point(246, 6)
		Me.lblMSheetName.Name = "lblMSheetName"
		Me.lblMSheetName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMSheetName.Size = New System.Drawing.Size(121, 21)
		Me.lblMSheetName.TabIndex = 2
		Me.lblMSheetName.Text = "&Sheet Name:"
		Me.lblMSheetName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblMFirstCellofDay
		'
		Me.lblMFirstCellofDay.BackColor = System.Drawing.Color.Transparent
		Me.lblMFirstCellofDay.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMFirstCellofDay.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMFirstCellofDay.Location = New System.Drawing.Point(246, 35)
		Me.lblMFirstCellofDay.Name = "lblMFirstCellofDay"
		Me.lblMFirstCellofDay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMFirstCellofDay.Size = New System.Drawing.Size(153, 21)
		Me.lblMFirstCellofDay.TabIndex = 6
		Me.lblMFirstCellofDay.Text = "First Cell of &Day:"
		Me.lblMFirstCellofDay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblMColInterval
		'
		Me.lblMColInterval.BackColor = System.Drawing.Color.Transparent
		Me.lblMColInterval.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMColInterval.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMColInterval.Location = New System.Drawing.Point(8, 64)
		Me.lblMColInterval.Name = "lblMColInterval"
		Me.lblMColInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMColInterval.Size = New System.Drawing.Size(130, 21)
		Me.lblMColInterval.TabIndex = 8
		Me.lblMColInterval.Text = "Col &Interval of Day:"
		Me.lblMColInterval.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblMRowInterval
		'
		Me.lblMRowInterval.BackColor = System.Drawing.Color.Transparent
		Me.lblMRowInterval.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMRowInterval.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMRowInterval.Location = New System.Drawing.Point(246, 64)
		Me.lblMRowInterval.Name = "lblMRowInterval"
		Me.lblMRowInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMRowInterval.Size = New System.Drawing.Size(153, 21)
		Me.lblMRowInterval.TabIndex = 10
		Me.lblMRowInterval.Text = "&Row Interval of Day:"
		Me.lblMRowInterval.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblMFirstCellofWeekday
		'
		Me.lblMFirstCellofWeekday.BackColor = System.Drawing.Color.Transparent
		Me.lblMFirstCellofWeekday.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMFirstCellofWeekday.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMFirstCellofWeekday.Location = New System.Drawing.Point(246, 93)
		Me.lblMFirstCellofWeekday.Name = "lblMFirstCellofWeekday"
		Me.lblMFirstCellofWeekday.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMFirstCellofWeekday.Size = New System.Drawing.Size(153, 21)
		Me.lblMFirstCellofWeekday.TabIndex = 13
		Me.lblMFirstCellofWeekday.Text = "First Cell of Weekday:"
		Me.lblMFirstCellofWeekday.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblMFirstCellofMonth
		'
		Me.lblMFirstCellofMonth.BackColor = System.Drawing.Color.Transparent
		Me.lblMFirstCellofMonth.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMFirstCellofMonth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMFirstCellofMonth.Location = New System.Drawing.Point(246, 209)
		Me.lblMFirstCellofMonth.Name = "lblMFirstCellofMonth"
		Me.lblMFirstCellofMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMFirstCellofMonth.Size = New System.Drawing.Size(153, 21)
		Me.lblMFirstCellofMonth.TabIndex = 23
		Me.lblMFirstCellofMonth.Text = "First Cell of Month:"
		Me.lblMFirstCellofMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblMFirstCellofYear
		'
		Me.lblMFirstCellofYear.BackColor = System.Drawing.Color.Transparent
		Me.lblMFirstCellofYear.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMFirstCellofYear.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMFirstCellofYear.Location = New System.Drawing.Point(246, 267)
		Me.lblMFirstCellofYear.Name = "lblMFirstCellofYear"
		Me.lblMFirstCellofYear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMFirstCellofYear.Size = New System.Drawing.Size(153, 21)
		Me.lblMFirstCellofYear.TabIndex = 28
		Me.lblMFirstCellofYear.Text = "First Cell of Year:"
		Me.lblMFirstCellofYear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblMFirstCellofHoliday
		'
		Me.lblMFirstCellofHoliday.BackColor = System.Drawing.Color.Transparent
		Me.lblMFirstCellofHoliday.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMFirstCellofHoliday.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMFirstCellofHoliday.Location = New System.Drawing.Point(246, 296)
		Me.lblMFirstCellofHoliday.Name = "lblMFirstCellofHoliday"
		Me.lblMFirstCellofHoliday.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMFirstCellofHoliday.Size = New System.Drawing.Size(153, 21)
		Me.lblMFirstCellofHoliday.TabIndex = 31
		Me.lblMFirstCellofHoliday.Text = "First Cell of Holiday:"
		Me.lblMFirstCellofHoliday.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblMWeekdayName
		'
		Me.lblMWeekdayName.BackColor = System.Drawing.Color.Transparent
		Me.lblMWeekdayName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMWeekdayName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMWeekdayName.Location = New System.Drawing.Point(26, 122)
		Me.lblMWeekdayName.Name = "lblMWeekdayName"
		Me.lblMWeekdayName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMWeekdayName.Size = New System.Drawing.Size(116, 21)
		Me.lblMWeekdayName.TabIndex = 15
		Me.lblMWeekdayName.Text = "Weekday Name:"
		Me.lblMWeekdayName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblMHolidaySLabel
		'
		Me.lblMHolidaySLabel.BackColor = System.Drawing.Color.Transparent
		Me.lblMHolidaySLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMHolidaySLabel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMHolidaySLabel.Location = New System.Drawing.Point(26, 354)
		Me.lblMHolidaySLabel.Name = "lblMHolidaySLabel"
		Me.lblMHolidaySLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMHolidaySLabel.Size = New System.Drawing.Size(116, 21)
		Me.lblMHolidaySLabel.TabIndex = 35
		Me.lblMHolidaySLabel.Text = "Holiday Sample:"
		Me.lblMHolidaySLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblMHolidaySample
		'
		Me.lblMHolidaySample.BackColor = System.Drawing.Color.Transparent
		Me.lblMHolidaySample.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMHolidaySample.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMHolidaySample.Location = New System.Drawing.Point(142, 354)
		Me.lblMHolidaySample.Name = "lblMHolidaySample"
		Me.lblMHolidaySample.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMHolidaySample.Size = New System.Drawing.Size(271, 21)
		Me.lblMHolidaySample.TabIndex = 36
		Me.lblMHolidaySample.Text = "New Year Day"
		Me.lblMHolidaySample.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(263, 501)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
		Me.cmdCancel.TabIndex = 90
		Me.cmdCancel.Text = "&Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(165, 501)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(81, 25)
		Me.cmdOK.TabIndex = 89
		Me.cmdOK.Text = "&OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'tabXLCalendar
		'
		Me.tabXLCalendar.Controls.Add(Me.tabMCalendar)
		Me.tabXLCalendar.Controls.Add(Me.tabYCalendar)
		Me.HelpProvider1.SetHelpKeyword(Me.tabXLCalendar, "50500")
		Me.HelpProvider1.SetHelpNavigator(Me.tabXLCalendar, System.Windows.Forms.HelpNavigator.TopicId)
		Me.HelpProvider1.SetHelpString(Me.tabXLCalendar, "")
		Me.tabXLCalendar.Location = New System.Drawing.Point(8, 10)
		Me.tabXLCalendar.Name = "tabXLCalendar"
		Me.tabXLCalendar.SelectedIndex = 0
		Me.HelpProvider1.SetShowHelp(Me.tabXLCalendar, True)
		Me.tabXLCalendar.Size = New System.Drawing.Size(503, 480)
		Me.tabXLCalendar.TabIndex = 0
		'
		'HelpProvider1
		'
		Me.HelpProvider1.HelpNamespace = "XLCalendar.chm"
		'
		'ParameterForm
		'
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6, 12)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(519, 534)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.tabXLCalendar)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.HelpProvider1.SetHelpKeyword(Me, "50500")
		Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "ParameterForm"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HelpProvider1.SetShowHelp(Me, True)
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Modify Parameters"
		Me.tabYCalendar.ResumeLayout(False)
		Me.tabYCalendar.PerformLayout()
		CType(Me.nudYRowIntervalofMonth, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudYColIntervalofMonth, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudYRowInterval, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudYColInterval, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tabMCalendar.ResumeLayout(False)
		Me.tabMCalendar.PerformLayout()
		CType(Me.nudMRowInterval, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudMColInterval, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tabXLCalendar.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
