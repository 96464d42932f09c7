<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents optOneYear As System.Windows.Forms.RadioButton
    Public WithEvents optDateRange As System.Windows.Forms.RadioButton
    Public WithEvents cmdTips As System.Windows.Forms.Button
    Public WithEvents cmdOpenTemplate As System.Windows.Forms.Button
    Public WithEvents cboTemplateFile As System.Windows.Forms.ComboBox
    Public WithEvents cmdModify As System.Windows.Forms.Button
    Public WithEvents cmdAbout As System.Windows.Forms.Button
    Public WithEvents cmdGenerate As System.Windows.Forms.Button
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Public WithEvents lblMonthCnt As System.Windows.Forms.Label
    Public WithEvents lblStartDate As System.Windows.Forms.Label
    Public WithEvents lblEndDate As System.Windows.Forms.Label
    Public WithEvents lblParameter As System.Windows.Forms.Label
    Public WithEvents lblTemplateFile As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.optOneYear = New System.Windows.Forms.RadioButton
        Me.optDateRange = New System.Windows.Forms.RadioButton
        Me.cmdTips = New System.Windows.Forms.Button
        Me.cmdOpenTemplate = New System.Windows.Forms.Button
        Me.cboTemplateFile = New System.Windows.Forms.ComboBox
        Me.cmdModify = New System.Windows.Forms.Button
        Me.cmdAbout = New System.Windows.Forms.Button
        Me.cmdGenerate = New System.Windows.Forms.Button
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdExit = New System.Windows.Forms.Button
        Me.lblMonthCnt = New System.Windows.Forms.Label
        Me.lblStartDate = New System.Windows.Forms.Label
        Me.lblEndDate = New System.Windows.Forms.Label
        Me.lblParameter = New System.Windows.Forms.Label
        Me.lblTemplateFile = New System.Windows.Forms.Label
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.nudStartYear = New System.Windows.Forms.NumericUpDown
        Me.nudEndYear = New System.Windows.Forms.NumericUpDown
        Me.nudStartMonth = New System.Windows.Forms.NumericUpDown
        Me.nudEndMonth = New System.Windows.Forms.NumericUpDown
        Me.lstTemplateFile = New System.Windows.Forms.ListBox
        CType(Me.nudStartYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudEndYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStartMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudEndMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'optOneYear
        '
        Me.optOneYear.BackColor = System.Drawing.SystemColors.Control
        Me.optOneYear.Cursor = System.Windows.Forms.Cursors.Default
        Me.optOneYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOneYear.Location = New System.Drawing.Point(105, 24)
        Me.optOneYear.Name = "optOneYear"
        Me.optOneYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optOneYear.Size = New System.Drawing.Size(113, 21)
        Me.optOneYear.TabIndex = 0
        Me.optOneYear.TabStop = True
        Me.optOneYear.Text = "&One Year"
        Me.optOneYear.UseVisualStyleBackColor = False
        '
        'optDateRange
        '
        Me.optDateRange.BackColor = System.Drawing.SystemColors.Control
        Me.optDateRange.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDateRange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDateRange.Location = New System.Drawing.Point(233, 24)
        Me.optDateRange.Name = "optDateRange"
        Me.optDateRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDateRange.Size = New System.Drawing.Size(113, 21)
        Me.optDateRange.TabIndex = 1
        Me.optDateRange.TabStop = True
        Me.optDateRange.Text = "Date &Range"
        Me.optDateRange.UseVisualStyleBackColor = False
        '
        'cmdTips
        '
        Me.cmdTips.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTips.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTips.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTips.Location = New System.Drawing.Point(194, 240)
        Me.cmdTips.Name = "cmdTips"
        Me.cmdTips.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTips.Size = New System.Drawing.Size(73, 25)
        Me.cmdTips.TabIndex = 17
        Me.cmdTips.Text = "&Tips"
        Me.cmdTips.UseVisualStyleBackColor = False
        '
        'cmdOpenTemplate
        '
        Me.cmdOpenTemplate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOpenTemplate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOpenTemplate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOpenTemplate.Location = New System.Drawing.Point(396, 144)
        Me.cmdOpenTemplate.Name = "cmdOpenTemplate"
        Me.cmdOpenTemplate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOpenTemplate.Size = New System.Drawing.Size(41, 25)
        Me.cmdOpenTemplate.TabIndex = 11
        Me.cmdOpenTemplate.Text = "O&pen"
        Me.cmdOpenTemplate.UseVisualStyleBackColor = False
        '
        'cboTemplateFile
        '
        Me.cboTemplateFile.BackColor = System.Drawing.SystemColors.Window
        Me.cboTemplateFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTemplateFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTemplateFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTemplateFile.Location = New System.Drawing.Point(122, 144)
        Me.cboTemplateFile.Name = "cboTemplateFile"
        Me.cboTemplateFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTemplateFile.Size = New System.Drawing.Size(271, 20)
        Me.cboTemplateFile.TabIndex = 10
        '
        'cmdModify
        '
        Me.cmdModify.BackColor = System.Drawing.SystemColors.Control
        Me.cmdModify.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdModify.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdModify.Location = New System.Drawing.Point(284, 184)
        Me.cmdModify.Name = "cmdModify"
        Me.cmdModify.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdModify.Size = New System.Drawing.Size(73, 25)
        Me.cmdModify.TabIndex = 13
        Me.cmdModify.Text = "&Modify"
        Me.cmdModify.UseVisualStyleBackColor = False
        '
        'cmdAbout
        '
        Me.cmdAbout.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbout.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbout.Location = New System.Drawing.Point(274, 240)
        Me.cmdAbout.Name = "cmdAbout"
        Me.cmdAbout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbout.Size = New System.Drawing.Size(73, 25)
        Me.cmdAbout.TabIndex = 18
        Me.cmdAbout.Text = "&About"
        Me.cmdAbout.UseVisualStyleBackColor = False
        '
        'cmdGenerate
        '
        Me.cmdGenerate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGenerate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGenerate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGenerate.Location = New System.Drawing.Point(114, 240)
        Me.cmdGenerate.Name = "cmdGenerate"
        Me.cmdGenerate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGenerate.Size = New System.Drawing.Size(73, 25)
        Me.cmdGenerate.TabIndex = 16
        Me.cmdGenerate.Text = "&Generate"
        Me.cmdGenerate.UseVisualStyleBackColor = False
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(34, 240)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(73, 25)
        Me.cmdHelp.TabIndex = 15
        Me.cmdHelp.Text = "&Help"
        Me.cmdHelp.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(364, 184)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(73, 25)
        Me.cmdSave.TabIndex = 14
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(354, 240)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(73, 25)
        Me.cmdExit.TabIndex = 19
        Me.cmdExit.Text = "E&xit"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'lblMonthCnt
        '
        Me.lblMonthCnt.BackColor = System.Drawing.Color.Transparent
        Me.lblMonthCnt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMonthCnt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMonthCnt.Location = New System.Drawing.Point(314, 104)
        Me.lblMonthCnt.Name = "lblMonthCnt"
        Me.lblMonthCnt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMonthCnt.Size = New System.Drawing.Size(115, 21)
        Me.lblMonthCnt.TabIndex = 8
        Me.lblMonthCnt.Text = "Total Months: "
        Me.lblMonthCnt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStartDate
        '
        Me.lblStartDate.BackColor = System.Drawing.Color.Transparent
        Me.lblStartDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStartDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStartDate.Location = New System.Drawing.Point(24, 64)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStartDate.Size = New System.Drawing.Size(140, 21)
        Me.lblStartDate.TabIndex = 2
        Me.lblStartDate.Text = "Start &Year and Month:"
        Me.lblStartDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEndDate
        '
        Me.lblEndDate.BackColor = System.Drawing.Color.Transparent
        Me.lblEndDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEndDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEndDate.Location = New System.Drawing.Point(24, 104)
        Me.lblEndDate.Name = "lblEndDate"
        Me.lblEndDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEndDate.Size = New System.Drawing.Size(140, 21)
        Me.lblEndDate.TabIndex = 5
        Me.lblEndDate.Text = "&End Year and Month:"
        Me.lblEndDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblParameter
        '
        Me.lblParameter.BackColor = System.Drawing.Color.Transparent
        Me.lblParameter.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblParameter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblParameter.Location = New System.Drawing.Point(24, 184)
        Me.lblParameter.Name = "lblParameter"
        Me.lblParameter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblParameter.Size = New System.Drawing.Size(91, 21)
        Me.lblParameter.TabIndex = 12
        Me.lblParameter.Text = "Parameters:"
        Me.lblParameter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTemplateFile
        '
        Me.lblTemplateFile.BackColor = System.Drawing.Color.Transparent
        Me.lblTemplateFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTemplateFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTemplateFile.Location = New System.Drawing.Point(24, 144)
        Me.lblTemplateFile.Name = "lblTemplateFile"
        Me.lblTemplateFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTemplateFile.Size = New System.Drawing.Size(91, 21)
        Me.lblTemplateFile.TabIndex = 9
        Me.lblTemplateFile.Text = "Template &File:"
        Me.lblTemplateFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "XLCalendar.chm"
        '
        'nudStartYear
        '
        Me.nudStartYear.Location = New System.Drawing.Point(154, 64)
        Me.nudStartYear.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nudStartYear.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudStartYear.Name = "nudStartYear"
        Me.nudStartYear.Size = New System.Drawing.Size(90, 21)
        Me.nudStartYear.TabIndex = 3
        Me.nudStartYear.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudEndYear
        '
        Me.nudEndYear.Location = New System.Drawing.Point(154, 104)
        Me.nudEndYear.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nudEndYear.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudEndYear.Name = "nudEndYear"
        Me.nudEndYear.Size = New System.Drawing.Size(90, 21)
        Me.nudEndYear.TabIndex = 6
        Me.nudEndYear.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudStartMonth
        '
        Me.nudStartMonth.Location = New System.Drawing.Point(251, 64)
        Me.nudStartMonth.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudStartMonth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudStartMonth.Name = "nudStartMonth"
        Me.nudStartMonth.Size = New System.Drawing.Size(42, 21)
        Me.nudStartMonth.TabIndex = 4
        Me.nudStartMonth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudEndMonth
        '
        Me.nudEndMonth.Location = New System.Drawing.Point(251, 104)
        Me.nudEndMonth.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudEndMonth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudEndMonth.Name = "nudEndMonth"
        Me.nudEndMonth.Size = New System.Drawing.Size(42, 21)
        Me.nudEndMonth.TabIndex = 7
        Me.nudEndMonth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lstTemplateFile
        '
        Me.lstTemplateFile.FormattingEnabled = True
        Me.lstTemplateFile.ItemHeight = 12
        Me.lstTemplateFile.Location = New System.Drawing.Point(122, 271)
        Me.lstTemplateFile.Name = "lstTemplateFile"
        Me.lstTemplateFile.Size = New System.Drawing.Size(261, 52)
        Me.lstTemplateFile.Sorted = True
        Me.lstTemplateFile.TabIndex = 24
        Me.lstTemplateFile.Visible = False
        '
        'MainForm
        '
        Me.AcceptButton = Me.cmdGenerate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(461, 290)
        Me.Controls.Add(Me.lstTemplateFile)
        Me.Controls.Add(Me.nudEndMonth)
        Me.Controls.Add(Me.nudStartMonth)
        Me.Controls.Add(Me.nudEndYear)
        Me.Controls.Add(Me.nudStartYear)
        Me.Controls.Add(Me.optOneYear)
        Me.Controls.Add(Me.optDateRange)
        Me.Controls.Add(Me.cmdTips)
        Me.Controls.Add(Me.cmdOpenTemplate)
        Me.Controls.Add(Me.cboTemplateFile)
        Me.Controls.Add(Me.cmdModify)
        Me.Controls.Add(Me.cmdAbout)
        Me.Controls.Add(Me.cmdGenerate)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.lblMonthCnt)
        Me.Controls.Add(Me.lblStartDate)
        Me.Controls.Add(Me.lblEndDate)
        Me.Controls.Add(Me.lblParameter)
        Me.Controls.Add(Me.lblTemplateFile)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpProvider1.SetHelpKeyword(Me, "030000")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "MainForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XLCalendar"
        CType(Me.nudStartYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudEndYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStartMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudEndMonth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents nudStartYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudEndYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudStartMonth As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudEndMonth As System.Windows.Forms.NumericUpDown
    Friend WithEvents lstTemplateFile As System.Windows.Forms.ListBox
#End Region
End Class
