Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class ParameterForm
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' DebuggerNonUserCode tells the debugger to step over this constructor by default, the same as
    ''' for the Dispose override below.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' The base Form constructor runs first, so the form already exists when
        ' InitializeComponent is called.
        MyBase.New()

        'Windows フォーム デザイナ用のこの呼び出しが必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加してください。
    End Sub

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Only an explicit Dispose call, where Disposing is True, releases the components
        ' container. During finalization other managed objects may already be finalized, so they
        ' are left alone.
        If Disposing Then
            ' components stays Nothing when nothing was ever placed in it, and this check avoids a
            ' NullReferenceException in that case.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base Dispose runs in both cases, so the Form still releases its own window handle
        ' and child controls.
        MyBase.Dispose(Disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' ToolTip1 is declared without WithEvents, so no Handles clause can bind to its events.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets handlers attach through Handles clauses. Public lets code outside the form
    ''' read and set these controls directly.
    ''' </summary>
    Public WithEvents txtYSecondCellofYear As System.Windows.Forms.TextBox
    Public WithEvents cboYFirstWeekAtLeastDay As System.Windows.Forms.ComboBox
    Public WithEvents txtYFirstCellofWeekNumber As System.Windows.Forms.TextBox
    Public WithEvents chkYOutWeekNumber As System.Windows.Forms.CheckBox
    Public WithEvents cboYFirstDayofWeek As System.Windows.Forms.ComboBox
    Public WithEvents cboYMultiHolidays As System.Windows.Forms.ComboBox
    Public WithEvents chkYOutCalendar As System.Windows.Forms.CheckBox
    Public WithEvents cboLayoutofMonths As System.Windows.Forms.ComboBox
    Public WithEvents txtYSheetName As System.Windows.Forms.TextBox
    Public WithEvents txtYFirstCellofDay As System.Windows.Forms.TextBox
    Public WithEvents chkYOutWeekday As System.Windows.Forms.CheckBox
    Public WithEvents txtYFirstCellofWeekday As System.Windows.Forms.TextBox
    Public WithEvents chkYOutMonth As System.Windows.Forms.CheckBox
    Public WithEvents txtYFirstCellofMonth As System.Windows.Forms.TextBox
    Public WithEvents chkYOutYear As System.Windows.Forms.CheckBox
    Public WithEvents txtYFirstCellofYear As System.Windows.Forms.TextBox
    Public WithEvents chkYOutHoliday As System.Windows.Forms.CheckBox
    Public WithEvents txtYFirstCellofHoliday As System.Windows.Forms.TextBox
    Public WithEvents cboYWeekdayName As System.Windows.Forms.ComboBox
    Public WithEvents cmdYChangeHoliday As System.Windows.Forms.Button
    Public WithEvents cboYMonthName As System.Windows.Forms.ComboBox
    Public WithEvents lblYSecondCellofYear As System.Windows.Forms.Label
    Public WithEvents lblYFirstCellofWeekNumber As System.Windows.Forms.Label
    Public WithEvents lblYFirstWeekAtLeastDay As System.Windows.Forms.Label
    Public WithEvents lblYFirstDayofWeek As System.Windows.Forms.Label
    Public WithEvents lblYMultiHolidays As System.Windows.Forms.Label
    Public WithEvents lblYColIntervalofMonth As System.Windows.Forms.Label
    Public WithEvents lblYRowIntervalofMonth As System.Windows.Forms.Label
    Public WithEvents lblLayoutofMonths As System.Windows.Forms.Label
    Public WithEvents lblYHolidaySample As System.Windows.Forms.Label
    Public WithEvents lblYHolidaySLabel As System.Windows.Forms.Label
    Public WithEvents lblYWeekdayName As System.Windows.Forms.Label
    Public WithEvents lblYFirstCellofHoliday As System.Windows.Forms.Label
    Public WithEvents lblYFirstCellofYear As System.Windows.Forms.Label
    Public WithEvents lblYFirstCellofMonth As System.Windows.Forms.Label
    Public WithEvents lblYFirstCellofWeekday As System.Windows.Forms.Label
    Public WithEvents lblYRowInterval As System.Windows.Forms.Label
    ''' <summary>
    ''' The HelpProvider and NumericUpDown fields are Friend, so only code in the same assembly can
    ''' reach them, unlike the Public controls above.
    ''' </summary>
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    ''' <summary>
    ''' A NumericUpDown holds a Decimal Value bounded by its Minimum and Maximum, so code that uses
    ''' it as a row or column count must convert it to an integer type.
    ''' </summary>
    Friend WithEvents nudMColInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMRowInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudYColInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudYRowInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudYColIntervalofMonth As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudYRowIntervalofMonth As System.Windows.Forms.NumericUpDown
#End Region

    ''' <summary>
    ''' Both flags start False and stay False until code outside this declaration sets them, so an
    ''' unchanged dialog reports nothing to apply.
    ''' </summary>
    Friend MCalendarChanged As Boolean = False
    Friend YCalendarChanged As Boolean = False
    ''' <summary>
    ''' Both strings start as Nothing until something assigns them.
    ''' </summary>
    Private MFirstDayofWeekStr As String
    Private YFirstDayofWeekStr As String
    ''' <summary>
    ''' The last column and row of a sheet: 2^8 columns by 2^16 rows.
    ''' </summary>
    Private Const MINT_MAX_COL As Short = 256
    ''' <summary>
    ''' Integer is needed here because 65536 exceeds Short's maximum of 32767, while the column
    ''' limit of 256 fits in a Short.
    ''' </summary>
    Private Const MINT_MAX_ROW As Integer = 65536
End Class
