<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HolidayForm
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
	Public WithEvents cboHolidayFile As System.Windows.Forms.ComboBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents lblHolidays As System.Windows.Forms.Label
	Public WithEvents lblHolidayFile As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cboHolidayFile = New System.Windows.Forms.ComboBox
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.lblHolidays = New System.Windows.Forms.Label
		Me.lblHolidayFile = New System.Windows.Forms.Label
		Me.lstHolidayFile = New System.Windows.Forms.ListBox
		Me.lvwHoliday = New System.Windows.Forms.ListView
		Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
		Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
		Me.SuspendLayout()
		Me.cboHolidayFile.BackColor = System.Drawing.SystemColors.Window
		Me.cboHolidayFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboHolidayFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboHolidayFile.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboHolidayFile.Location = New System.Drawing.Point(114, 24)
		Me.cboHolidayFile.Name = "cboHolidayFile"
		Me.cboHolidayFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboHolidayFile.Size = New System.Drawing.Size(261, 20)
		Me.cboHolidayFile.TabIndex = 1
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(209, 368)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
		Me.cmdCancel.TabIndex = 6
		Me.cmdCancel.Text = "&Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(109, 368)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(81, 25)
		Me.cmdOK.TabIndex = 5
		Me.cmdOK.Text = "&OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		Me.lblHolidays.BackColor = System.Drawing.Color.Transparent
		Me.lblHolidays.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHolidays.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHolidays.Location = New System.Drawing.Point(24, 56)
		Me.lblHolidays.Name = "lblHolidays"
		Me.lblHolidays.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHolidays.Size = New System.Drawing.Size(345, 21)
		Me.lblHolidays.TabIndex = 2
		Me.lblHolidays.Text = "Holidays &List:"
		Me.lblHolidays.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblHolidayFile.BackColor = System.Drawing.Color.Transparent
		Me.lblHolidayFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHolidayFile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHolidayFile.Location = New System.Drawing.Point(24, 24)
		Me.lblHolidayFile.Name = "lblHolidayFile"
		Me.lblHolidayFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHolidayFile.Size = New System.Drawing.Size(91, 21)
		Me.lblHolidayFile.TabIndex = 0
		Me.lblHolidayFile.Text = "Holiday &File:"
		Me.lblHolidayFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lstHolidayFile.FormattingEnabled = True
		Me.lstHolidayFile.ItemHeight = 12
		Me.lstHolidayFile.Location = New System.Drawing.Point(187, 356)
		Me.lstHolidayFile.Name = "lstHolidayFile"
		Me.lstHolidayFile.Size = New System.Drawing.Size(209, 52)
		Me.lstHolidayFile.TabIndex = 25
		Me.lstHolidayFile.Visible = False
		Me.lvwHoliday.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
		Me.lvwHoliday.FullRowSelect = True
		Me.lvwHoliday.GridLines = True
		Me.lvwHoliday.Location = New System.Drawing.Point(24, 80)
		Me.lvwHoliday.Name = "lvwHoliday"
		Me.lvwHoliday.Size = New System.Drawing.Size(347, 260)
		Me.lvwHoliday.TabIndex = 3
		Me.lvwHoliday.UseCompatibleStateImageBehavior = False
		Me.lvwHoliday.View = System.Windows.Forms.View.Details
		Me.ColumnHeader1.Text = "Date"
		Me.ColumnHeader2.Text = "Weekday"
		Me.ColumnHeader2.Width = 80
		Me.ColumnHeader3.Text = "Name"
		Me.ColumnHeader3.Width = 185
		Me.HelpProvider1.HelpNamespace = "XLCalendar.chm"
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(398, 408)
		Me.Controls.Add(Me.lvwHoliday)
		Me.Controls.Add(Me.cboHolidayFile)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.lblHolidays)
		Me.Controls.Add(Me.lblHolidayFile)
		Me.Controls.Add(Me.lstHolidayFile)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.HelpProvider1.SetHelpKeyword(Me, "060200")
		Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "HolidayForm"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HelpProvider1.SetShowHelp(Me, True)
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Holiday"
		Me.ResumeLayout(False)
	End Sub
	Friend WithEvents lstHolidayFile As System.Windows.Forms.ListBox
	Friend WithEvents lvwHoliday As System.Windows.Forms.ListView
	Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
#End Region 
End Class
