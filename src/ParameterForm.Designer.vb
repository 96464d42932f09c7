Partial Class ParameterForm
    Inherits System.Windows.Forms.Form

    Public WithEvents lblYColInterval As System.Windows.Forms.Label
    Public WithEvents lblYFirstCellofDay As System.Windows.Forms.Label
    Public WithEvents lblYSheetName As System.Windows.Forms.Label
    Public WithEvents lblYMonthName As System.Windows.Forms.Label
    Public WithEvents tabYCalendar As System.Windows.Forms.TabPage
    Public WithEvents cboMFirstWeekAtLeastDay As System.Windows.Forms.ComboBox
    Public WithEvents txtMFirstCellofWeekNumber As System.Windows.Forms.TextBox
    Public WithEvents chkMOutWeekNumber As System.Windows.Forms.CheckBox
    Public WithEvents cboMFirstDayofWeek As System.Windows.Forms.ComboBox
    Public WithEvents cboMMultiHolidays As System.Windows.Forms.ComboBox
    Public WithEvents chkMOutCalendar As System.Windows.Forms.CheckBox
    Public WithEvents cboMMonthName As System.Windows.Forms.ComboBox
    Public WithEvents cmdMChangeHoliday As System.Windows.Forms.Button
    Public WithEvents cboMWeekdayName As System.Windows.Forms.ComboBox
    Public WithEvents txtMFirstCellofHoliday As System.Windows.Forms.TextBox
    Public WithEvents chkMOutHoliday As System.Windows.Forms.CheckBox
    Public WithEvents txtMFirstCellofYear As System.Windows.Forms.TextBox
    Public WithEvents chkMOutYear As System.Windows.Forms.CheckBox
    Public WithEvents txtMFirstCellofMonth As System.Windows.Forms.TextBox
    Public WithEvents chkMOutMonth As System.Windows.Forms.CheckBox
    Public WithEvents txtMFirstCellofWeekday As System.Windows.Forms.TextBox
    Public WithEvents chkMOutWeekday As System.Windows.Forms.CheckBox
    Public WithEvents txtMFirstCellofDay As System.Windows.Forms.TextBox
    Public WithEvents txtMSheetName As System.Windows.Forms.TextBox
    Public WithEvents lblMFirstCellofWeekNumber As System.Windows.Forms.Label
    Public WithEvents lblMFirstWeekAtLeastDay As System.Windows.Forms.Label
    Public WithEvents lblMFirstDayofWeek As System.Windows.Forms.Label
    Public WithEvents lblMMultiHolidays As System.Windows.Forms.Label
    Public WithEvents lblMMonthName As System.Windows.Forms.Label
    Public WithEvents lblMSheetName As System.Windows.Forms.Label
    Public WithEvents lblMFirstCellofDay As System.Windows.Forms.Label
    Public WithEvents lblMColInterval As System.Windows.Forms.Label
    Public WithEvents lblMRowInterval As System.Windows.Forms.Label
    Public WithEvents lblMFirstCellofWeekday As System.Windows.Forms.Label
    Public WithEvents lblMFirstCellofMonth As System.Windows.Forms.Label
    Public WithEvents lblMFirstCellofYear As System.Windows.Forms.Label
    Public WithEvents lblMFirstCellofHoliday As System.Windows.Forms.Label
    Public WithEvents lblMWeekdayName As System.Windows.Forms.Label
    Public WithEvents lblMHolidaySLabel As System.Windows.Forms.Label
    Public WithEvents lblMHolidaySample As System.Windows.Forms.Label
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
End Class
