' Drives a calendar generator for spreadsheet templates (.xls and .xlsx) kept in a template
' folder. The user picks a template, chooses either one year or a month range, edits that
' template's calendar parameters and saves them to an .ini file in the template folder, then
' writes a generated copy to the output folder. Load builds the folder paths, reads the option
' file, sets default dates and fills the template lists. Switching templates resets the shared
' gcalMCalendar and gcalYCalendar to defaults and reloads them from the template's .ini if one
' exists, while MCalendarChanged and YCalendarChanged decide whether Save is enabled. Generation
' validates the dates into shared start and end globals, then hands both calendar objects and the
' two file paths to cal.GenerateCalendar.
Option Strict On
Option Explicit On

Imports Microsoft.Office
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set when the M calendar parameters are not yet in the template's .ini: cleared after a
    ''' successful read or write, and set when the template has no .ini. Being Friend, code outside
    ''' this form can set it too, and SetBtnStatus turns it into the Save button's state.
    ''' </summary>
    Friend MCalendarChanged As Boolean
    Friend YCalendarChanged As Boolean
    ''' <summary>
    ''' Name of the template whose parameters are loaded in the shared calendars. The selection
    ''' handler compares it to skip a repeated selection, and saves under it because the combo text
    ''' already shows the new name by then. Load starts it as "".
    ''' </summary>
    Dim OldTemplateFile As String

    ' ********************************************************************************
    ' ********************************************************************************
    '  <Function Description>
    '   Initialize variables
    ' --------------------------------------------------------------------------------
    '  <Return>
    '   None
    ' --------------------------------------------------------------------------------
    '  <Argument Description>
    '   None
    ' ********************************************************************************
    ' ********************************************************************************
    Public Sub Initialize()

        ' Zero-based month table: index 0 is January and index 11 is December, so a month number m
        ' is read at index m - 1. February is stored as 28.
        gintMonthDays(0) = 31
        gintMonthDays(1) = 28
        gintMonthDays(2) = 31
        gintMonthDays(3) = 30
        gintMonthDays(4) = 31
        gintMonthDays(5) = 30
        gintMonthDays(6) = 31
        gintMonthDays(7) = 31
        gintMonthDays(8) = 30
        gintMonthDays(9) = 31
        gintMonthDays(10) = 30
        gintMonthDays(11) = 31

        ' Each shared calendar, default holiday list, changed holiday list and the holiday table
        ' gets its own Initialize call here, before Load sets the paths or reads any file.
        gcalMCalendar.Initialize()
        gcalYCalendar.Initialize()
        gholDefMHolidayList.Initialize()
        gholDefYHolidayList.Initialize()
        gholChgMHolidayList.Initialize()
        gholChgYHolidayList.Initialize()
        ghtHolidays.Initialize()

    End Sub

    ' ********************************************************************************
    ' ********************************************************************************
    '  <Function Description>
    '   Set the status of button
    ' --------------------------------------------------------------------------------
    '  <Return>
    '   None
    ' --------------------------------------------------------------------------------
    '  <Argument Description>
    '   None
    ' ********************************************************************************
    ' ********************************************************************************
    Private Sub SetBtnStatus()

        ' The three template-dependent buttons follow the combo: enabled only while an item is
        ' selected, and disabled on an empty template folder, where SelectedIndex stays -1.
        If Me.cboTemplateFile.SelectedIndex >= 0 Then
            Me.cmdGenerate.Enabled = True
            Me.cmdOpenTemplate.Enabled = True
            Me.cmdModify.Enabled = True
        Else
            Me.cmdGenerate.Enabled = False
            Me.cmdOpenTemplate.Enabled = False
            Me.cmdModify.Enabled = False
        End If

        ' Either flag enables Save, so a freshly selected template with no .ini can be saved
        ' straight away.
        If MCalendarChanged Or YCalendarChanged Then
            Me.cmdSave.Enabled = True
        Else
            Me.cmdSave.Enabled = False
        End If

    End Sub

    ' ********************************************************************************
    ' ********************************************************************************
    '  <Function Description>
    '   Set date range
    ' --------------------------------------------------------------------------------
    '  <Return>
    '   None
    ' --------------------------------------------------------------------------------
    '  <Argument Description>
    '   None
    ' ********************************************************************************
    ' ********************************************************************************
    Private Sub SetDateRange()

        ' One-year mode shows only the year box and moves it left to 122 to sit after the shorter
        ' "&Year:" label; range mode moves it back to 154 and shows the month boxes, the end
        ' fields and the month count. The & in each label text marks the keyboard mnemonic letter.
        If Me.optOneYear.Checked Then
            Me.lblStartDate.Text = "&Year:"
            Me.nudStartYear.Left = 122
            Me.nudStartMonth.Visible = False
            Me.lblEndDate.Visible = False
            Me.nudEndYear.Visible = False
            Me.nudEndMonth.Visible = False
            Me.lblMonthCnt.Visible = False
        Else
            Me.lblStartDate.Text = "Start &Year and Month:"
            Me.nudStartYear.Left = 154
            Me.nudStartMonth.Visible = True
            Me.lblEndDate.Visible = True
            Me.nudEndYear.Visible = True
            Me.nudEndMonth.Visible = True
            Me.lblMonthCnt.Visible = True
        End If

    End Sub

    ' ********************************************************************************
    ' ********************************************************************************
    '  <Function Description>
    '   Show the total month
    ' --------------------------------------------------------------------------------
    '  <Return>
    '   None
    ' --------------------------------------------------------------------------------
    '  <Argument Description>
    '   None
    ' ********************************************************************************
    ' ********************************************************************************
    Private Sub ShowMonthCount()

        ' Runs on every ValueChanged of the four spinners, including while Load sets them one at a
        ' time, so it can see half-set values. Any conversion or overflow error is swallowed and
        ' the label keeps its previous text.
        Try

            gintStartYear = CShort(nudStartYear.Value)
            gintStartMonth = CShort(nudStartMonth.Value)
            gintEndYear = CShort(nudEndYear.Value)
            gintEndMonth = CShort(nudEndMonth.Value)

            ' Months from start to end inclusive across years. Example: 2024/11 to 2025/2 gives 2
            ' - 11 + 1 + (2025 - 2024) * 12 = 4.
            gintMonthCnt = CShort(gintEndMonth - gintStartMonth + 1 + (gintEndYear - gintStartYear) * 12)

            lblMonthCnt.Text = "Total Months: " & gintMonthCnt

        Catch ex As Exception

        End Try

    End Sub

    ' ********************************************************************************
    ' ********************************************************************************
    '  <Function Description>
    '   Save the parameters for calendar and holiday
    ' --------------------------------------------------------------------------------
    '  <Return>
    '   None
    ' --------------------------------------------------------------------------------
    '  <Argument Description>
    '   File:           The current parameter file
    ' ********************************************************************************
    ' ********************************************************************************
    Private Sub SaveParameterFile(ByRef strTemplateFile As String)

        Dim strTmp As String

        ' The wait cursor covers the file write and is reset at the end whether the write returned
        ' True or False.
        Cursor.Current = Cursors.WaitCursor

        ' The .ini sits in the template folder and is named from PublicFunction.GetBaseName of the
        ' template name plus ".ini".
        strTmp = My.Computer.FileSystem.CombinePath(gstrTemplatePath, PublicFunction.GetBaseName(strTemplateFile) & ".ini")

        ' Flags are cleared and gblnParameterFileExist set only when WriteParameterFile returns
        ' True; on False the flags stay set, so Save remains enabled for another try.
        If File.WriteParameterFile(strTmp, gcalMCalendar, gcalYCalendar) Then

            MCalendarChanged = False
            YCalendarChanged = False

            gblnParameterFileExist = True

            SetBtnStatus()

        End If

        Cursor.Current = Cursors.Default

    End Sub

    ' ********************************************************************************
    ' ********************************************************************************
    '  <Return>
    '   None
    ' --------------------------------------------------------------------------------
    '  <Argument Description>
    '   None
    ' ********************************************************************************
    ' ********************************************************************************
    Private Sub cboTemplateFile_SelectedIndexChanged(ByVal eventSender As System.Object, _
                                        ByVal eventArgs As System.EventArgs) _
                                        Handles cboTemplateFile.SelectedIndexChanged

        Dim resp As MsgBoxResult

        Dim strTmp As String

        ' No selection means no template to load parameters for.
        If Me.cboTemplateFile.SelectedIndex < 0 Then
            Exit Sub
        End If

        ' First, make sure the selection has not changed.
        If OldTemplateFile = Me.cboTemplateFile.Text Then
            Exit Sub
        End If

        ' Check to see if/is current 'name' has been modified.
        ' Verify save if so. Use OldName since name has already
        ' changed.
        If MCalendarChanged Or YCalendarChanged Then
            ' Chr(34) puts the old template name in double quotes. Answering No drops the old
            ' edits, since the shared calendars are reset to defaults just below.
            resp = MsgBox("The parameters for " & Chr(34) & OldTemplateFile _
                            & Chr(34) & " has been changed." & vbCrLf _
                            & "Do you want to save the changes?", _
                            MsgBoxStyle.Question Or MsgBoxStyle.YesNo, My.Application.Info.ProductName)
            If resp = MsgBoxResult.Yes Then
                SaveParameterFile(OldTemplateFile)
            End If
        End If

        ' Reset on every real switch, so a template without an .ini starts from defaults rather
        ' than keeping the previous template's values in the shared calendars.
        File.SetParameterToDefault(gcalMCalendar, gcalYCalendar)

        ' Updated only after any save above, because SaveParameterFile had to receive the previous
        ' name.
        OldTemplateFile = Me.cboTemplateFile.Text

        strTmp = My.Computer.FileSystem.CombinePath(gstrTemplatePath, GetBaseName(OldTemplateFile) & ".ini")

        gblnParameterFileExist = My.Computer.FileSystem.FileExists(strTmp)

        ' With no .ini, both flags are set so Save is enabled and the defaults can be written out
        ' as this template's parameters.
        If gblnParameterFileExist Then
            File.ReadParameterFile(strTmp, gcalMCalendar, gcalYCalendar)
            MCalendarChanged = False
            YCalendarChanged = False
        Else
            MCalendarChanged = True
            YCalendarChanged = True
        End If

        SetBtnStatus()

    End Sub

    ' ********************************************************************************
    ' ********************************************************************************
    '  <Function Description>
    '   Call form of software title
    ' --------------------------------------------------------------------------------
    '  <Return>
    '   None
    ' --------------------------------------------------------------------------------
    '  <Argument Description>
    '   None
    ' ********************************************************************************
    ' ********************************************************************************
    Private Sub cmdAbout_Click(ByVal eventSender As System.Object, _
                                ByVal eventArgs As System.EventArgs) _
                                Handles cmdAbout.Click

        ' Shown modally with no owner form passed.
        Dim frmAbout As New AboutForm

        frmAbout.ShowDialog()

    End Sub

    ' ********************************************************************************
    ' ********************************************************************************
    '  <Function Description>
    '   Close the current form
    ' --------------------------------------------------------------------------------
    '  <Return>
    '   None
    ' --------------------------------------------------------------------------------
    '  <Argument Description>
    '   None
    ' ********************************************************************************
    ' ********************************************************************************
    Private Sub cmdExit_Click(ByVal eventSender As System.Object, _
                                ByVal eventArgs As System.EventArgs) _
                                Handles cmdExit.Click

        ' Closing raises FormClosed, whose handler in this form is empty.
        Me.Close()

    End Sub

    ' ********************************************************************************
    ' ********************************************************************************
    '  <Function Description>
    '   Generate the calendar
    ' --------------------------------------------------------------------------------
    '  <Return>
    '   None
    ' --------------------------------------------------------------------------------
    '  <Argument Description>
    '   None
    ' ********************************************************************************
    ' ********************************************************************************
    Private Sub cmdGenerate_Click(ByVal eventSender As System.Object, _
                                    ByVal eventArgs As System.EventArgs) _
                                    Handles cmdGenerate.Click


        Dim strTemplateFile As String
        Dim strNewFile As String

        ' One-year mode skips the month fields and fixes the range to January through December of
        ' the start year.
        If optOneYear.Checked Then
            If Not IsNumeric(Me.nudStartYear.Value) Then
                MsgBox("Please inupt a year.", MsgBoxStyle.Exclamation, My.Application.Info.ProductName)
                Me.nudStartYear.Focus()
                Exit Sub
            End If
            gintStartYear = CShort(nudStartYear.Value)
            ' A year must be positive; the same check repeats below for the range mode's start and
            ' end years.
            If gintStartYear <= 0 Then
                MsgBox("Please inupt a year.", MsgBoxStyle.Exclamation, My.Application.Info.ProductName)
                Me.nudStartYear.Focus()
                Exit Sub
            End If

            gintEndYear = gintStartYear
            gintStartMonth = 1
            gintEndMonth = 12
        Else
            If Not IsNumeric(Me.nudStartYear.Value) Then
                MsgBox("Please inupt a start year.", MsgBoxStyle.Exclamation, My.Application.Info.ProductName)
                Me.nudStartYear.Focus()
                Exit Sub
            End If
            gintStartYear = CShort(nudStartYear.Value)
            If gintStartYear <= 0 Then
                MsgBox("Please inupt a start year.", MsgBoxStyle.Exclamation, My.Application.Info.ProductName)
                Me.nudStartYear.Focus()
                Exit Sub
            End If

            If Not IsNumeric(Me.nudEndYear.Value) Then
                MsgBox("Please inupt a end year.", MsgBoxStyle.Exclamation, My.Application.Info.ProductName)
                Me.nudEndYear.Focus()
                Exit Sub
            End If
            gintEndYear = CShort(nudEndYear.Value)
            If gintEndYear <= 0 Then
                MsgBox("Please inupt a end year.", MsgBoxStyle.Exclamation, My.Application.Info.ProductName)
                Me.nudEndYear.Focus()
                Exit Sub
            End If

            If Not IsNumeric(Me.nudStartMonth.Value) Then
                MsgBox("Please inupt a start month.", MsgBoxStyle.Exclamation, My.Application.Info.ProductName)
                Me.nudStartMonth.Focus()
                Exit Sub
            End If
            gintStartMonth = CShort(nudStartMonth.Value)
            ' Months must lie in 1..12, for both start and end.
            If gintStartMonth < 1 Or gintStartMonth > 12 Then
                MsgBox("Please inupt a start month.", MsgBoxStyle.Exclamation, My.Application.Info.ProductName)
                Me.nudStartMonth.Focus()
                Exit Sub
            End If

            If Not IsNumeric(Me.nudEndMonth.Value) Then
                MsgBox("Please inupt a end month.", MsgBoxStyle.Exclamation, My.Application.Info.ProductName)
                Me.nudEndMonth.Focus()
                Exit Sub
            End If
            gintEndMonth = CShort(nudEndMonth.Value)
            If gintEndMonth < 1 Or gintEndMonth > 12 Then
                MsgBox("Please inupt a end month.", MsgBoxStyle.Exclamation, My.Application.Info.ProductName)
                Me.nudEndMonth.Focus()
                Exit Sub
            End If

            ' Checks run in order: end year not before start year, then month order within one
            ' year, then a span of at most one year, so a range covers no more than two calendar
            ' years.
            If gintStartYear > gintEndYear Then
                MsgBox("The end year can not less than the start year.", MsgBoxStyle.Exclamation, My.Application.Info.ProductName)
                Me.nudEndYear.Focus()
                Exit Sub
            End If

            ' Example: 2025/5 to 2025/3 is rejected here, while 2024/5 to 2025/3 passes because
            ' the years differ.
            If gintStartYear = gintEndYear And gintStartMonth > gintEndMonth Then
                MsgBox("The end date can not less than the start date.", MsgBoxStyle.Exclamation, My.Application.Info.ProductName)
                Me.nudEndMonth.Focus()
                Exit Sub
            End If

            ' Example: start 2024 with end 2026 is rejected with the message naming 2025 as the
            ' latest end year.
            If gintEndYear - gintStartYear > 1 Then
                MsgBox("The end year can not more than " & CStr(gintStartYear + 1) & " (the start year + 1).", MsgBoxStyle.Exclamation, My.Application.Info.ProductName)
                Me.nudEndYear.Focus()
                Exit Sub
            End If
        End If

        ' Same year: end - start + 1, so 3 to 5 gives 3 and one-year mode gives 12. Different
        ' years can only be start + 1 here, so 11 to 2 gives 2 + 12 - 11 + 1 = 4, the same as
        ' ShowMonthCount's formula.
        If gintStartYear = gintEndYear Then
            gintMonthCnt = CShort(gintEndMonth - gintStartMonth + 1)
        Else
            gintMonthCnt = CShort(gintEndMonth + 12 - gintStartMonth + 1)
        End If

        ' Checked after the dates, so date errors are reported first; SetBtnStatus normally keeps
        ' Generate disabled without a selection.
        If cboTemplateFile.SelectedIndex < 0 Then
            MsgBox("Please select a template.", MsgBoxStyle.Exclamation, My.Application.Info.ProductName)
            Me.cboTemplateFile.Focus()
            Exit Sub
        End If

        strTemplateFile = My.Computer.FileSystem.CombinePath(gstrTemplatePath, cboTemplateFile.Text)

        ' The output name puts the start year in front of the template's file name in the output
        ' folder, e.g. 2025 and "Plan.xlsx" give "2025Plan.xlsx".
        strNewFile = My.Computer.FileSystem.CombinePath(gstrOutputPath, CStr(gintStartYear) & cboTemplateFile.Text)

        Cursor.Current = Cursors.WaitCursor

        ' Both calendar objects go in as currently held, including unsaved edits; the date range
        ' set above stays in the shared globals rather than being passed as arguments.
        Call cal.GenerateCalendar(strTemplateFile, strNewFile, gcalMCalendar, gcalYCalendar)

        Cursor.Current = Cursors.Default


    End Sub

    ' ********************************************************************************
    ' ********************************************************************************
    '  <Function Description>
    '   Display the help file
    ' --------------------------------------------------------------------------------
    '  <Return>
    '   None
    ' --------------------------------------------------------------------------------
    '  <Argument Description>
    '   None
    ' ********************************************************************************
    ' ********************************************************************************
    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, _
                                     ByVal eventArgs As System.EventArgs) _
                                     Handles cmdHelp.Click

        ' Opens the file named by HelpProvider1's HelpNamespace.
        Help.ShowHelp(Me, Me.HelpProvider1.HelpNamespace)

    End Sub

    ' ********************************************************************************
    ' ********************************************************************************
    '  <Function Description>
    '   Display the help file on F1 (Mono's HelpProvider shows only help strings, never
    '   the help file)
    ' --------------------------------------------------------------------------------
    '  <Return>
    '   None
    ' --------------------------------------------------------------------------------
    '  <Argument Description>
    '   None
    ' ********************************************************************************
    ' ********************************************************************************
    Private Sub frmMain_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Handled keeps Windows from sending the F1 on to HelpProvider1 as well.
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Me.HelpProvider1.HelpNamespace)
            e.Handled = True
        End If

    End Sub

    ' ********************************************************************************
    ' ********************************************************************************
    '  <Function Description>
    '   Open the current template
    ' --------------------------------------------------------------------------------
    '  <Return>
    '   None
    ' --------------------------------------------------------------------------------
    '  <Argument Description>
    '   None
    ' ********************************************************************************
    ' ********************************************************************************
    Private Sub cmdOpenTemplate_Click(ByVal eventSender As System.Object, _
                                        ByVal eventArgs As System.EventArgs) _
                                        Handles cmdOpenTemplate.Click

        Try

            ' The path joins the template folder and the combo text.
            Dim strTemplateFile As String = My.Computer.FileSystem.CombinePath(gstrTemplatePath, cboTemplateFile.Text)
            ' Opens the template with the program associated with its file type. Mono's
            ' Process.Start refuses a document, so on Unix xdg-open is given the quoted path.
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                Process.Start("xdg-open", Chr(34) & strTemplateFile & Chr(34))
            Else
                Process.Start(strTemplateFile)
            End If

        Catch ex As Exception

            ' Any failure to start the program, such as a missing file or no associated program,
            ' goes to ErrBox instead of escaping the click handler.
            ErrBox(ex.Message)

        End Try

    End Sub

    ' ********************************************************************************
    ' ********************************************************************************
    '  <Function Description>
    '   Save the current parameters
    ' --------------------------------------------------------------------------------
    '  <Return>
    '   None
    ' --------------------------------------------------------------------------------
    '  <Argument Description>
    '   None
    ' ********************************************************************************
    ' ********************************************************************************
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, _
                                ByVal eventArgs As System.EventArgs) _
                                Handles cmdSave.Click

        ' Saves under the name now shown in the combo, which is the template whose parameters the
        ' selection handler loaded.
        SaveParameterFile(Me.cboTemplateFile.Text)

    End Sub

    ' ********************************************************************************
    ' ********************************************************************************
    '  <Function Description>
    '   Modify the parameters
    ' --------------------------------------------------------------------------------
    '  <Return>
    '   None
    ' --------------------------------------------------------------------------------
    '  <Argument Description>
    '   None
    ' ********************************************************************************
    ' ********************************************************************************
    Private Sub cmdModify_Click(ByVal eventSender As System.Object, _
                                    ByVal eventArgs As System.EventArgs) _
                                    Handles cmdModify.Click

        ' Modal with this form as owner, so this form waits until the dialog closes.
        Dim frmParameter As New ParameterForm

        frmParameter.ShowDialog(Me)
        ' Runs after the dialog closes so Save reflects the change flags as they stand then.
        Me.SetBtnStatus()

    End Sub

    ' ********************************************************************************
    ' ********************************************************************************
    '  <Return>
    '   None
    ' --------------------------------------------------------------------------------
    '  <Argument Description>
    '   None
    ' ********************************************************************************
    ' ********************************************************************************
    Private Sub cmdTips_Click(ByVal eventSender As System.Object, _
                                ByVal eventArgs As System.EventArgs) _
                                Handles cmdTips.Click

        ' Shown modally with no owner form passed.
        Dim frmTips As New TipForm

        frmTips.ShowDialog()

    End Sub

    ''' <summary>
    ''' Each of the four spinners recomputes the month-count label through ShowMonthCount.
    ''' </summary>
    Private Sub nudStartYear_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudStartYear.ValueChanged

        Me.ShowMonthCount()

    End Sub

    Private Sub nudEndYear_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudEndYear.ValueChanged

        Me.ShowMonthCount()

    End Sub

    Private Sub nudStartMonth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudStartMonth.ValueChanged

        Me.ShowMonthCount()

    End Sub

    Private Sub nudEndMonth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudEndMonth.ValueChanged

        Me.ShowMonthCount()

    End Sub

    ''' <summary>
    ''' SetDateRange reads only optOneYear.Checked, so either option button's handler produces the
    ''' same layout.
    ''' </summary>
    Private Sub optOneYear_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOneYear.CheckedChanged

        Me.SetDateRange()

    End Sub

    Private Sub optDateRange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDateRange.CheckedChanged

        Me.SetDateRange()

    End Sub

    ''' <summary>
    ''' Button state catches up with flag changes made while another window had focus.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated

        ' Runs each time this form regains focus.
        Me.SetBtnStatus()

    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


    End Sub

    ' ********************************************************************************
    ' ********************************************************************************
    '  <Function Description>
    '   Initialize
    ' --------------------------------------------------------------------------------
    '  <Return>
    '   None
    ' --------------------------------------------------------------------------------
    '  <Argument Description>
    '   None
    ' ********************************************************************************
    ' ********************************************************************************
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim strTemplateFile As String
        Dim i As Short
        Dim strOptionFile As String

        ' Flags are cleared and OldTemplateFile emptied before anything else, so the first
        ' template selection neither prompts to save nor is skipped as a repeat.
        Me.MCalendarChanged = False
        Me.YCalendarChanged = False
        Me.OldTemplateFile = ""

        ' Shared calendars and holiday lists are reset before the option file is read below.
        Initialize()

        ' All three folders sit under the application directory.
        gstrTemplatePath = My.Application.Info.DirectoryPath & "\template"
        gstrOutputPath = My.Application.Info.DirectoryPath & "\output"
        gstrHolidayPath = My.Application.Info.DirectoryPath & "\holiday"

        ' The option file sits in the application directory and is named after the product name
        ' with ".ini".
        strOptionFile = My.Application.Info.DirectoryPath & "\" & My.Application.Info.ProductName & ".ini"

        File.GetOptionData(strOptionFile)

        ' The template and holiday folders are created if needed before GetFiles lists the
        ' template folder below; the output folder is not created here.
        PublicFunction.MakePathAux(gstrTemplatePath)
        PublicFunction.MakePathAux(gstrHolidayPath)

        ' Setting Checked raises CheckedChanged if the button was unchecked, which runs
        ' SetDateRange and hides the range fields.
        Me.optOneYear.Checked = True
        ' After June the default is next year: in July 2024 it is 2025, in June 2024 it is 2024.
        If Month(Now()) > 6 Then
            Me.nudStartYear.Value = Year(Now()) + 1
        Else
            Me.nudStartYear.Value = Year(Now())
        End If
        ' Each assignment raises ValueChanged when the value differs, running ShowMonthCount on
        ' partly set values.
        Me.nudEndYear.Value = Me.nudStartYear.Value
        Me.nudStartMonth.Value = 1
        Me.nudEndMonth.Value = 12

        ' Only the top level of the template folder is searched, for both wildcards, and only the
        ' file names, without folders, go into lstTemplateFile.
        For Each strTemplateFile In My.Computer.FileSystem.GetFiles( _
                    gstrTemplatePath,
                    Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly,
                    "*.xls",
                    "*.xlsx")
            Me.lstTemplateFile.Items.Add(My.Computer.FileSystem.GetName(strTemplateFile))
        Next strTemplateFile

        ' Copies the list into the combo. An empty folder gives 0 To -1, which runs no times and
        ' leaves the combo empty. No item is selected here, so Load raises no SelectedIndexChanged
        ' and no parameters are read yet.
        For i = 0 To CShort(lstTemplateFile.Items.Count - 1)
            cboTemplateFile.Items.Add(lstTemplateFile.Items.Item(i))
        Next i

        ' With nothing selected and both flags cleared, this disables all four template and Save
        ' buttons.
        SetBtnStatus()

    End Sub

    ' ********************************************************************************
    ' ********************************************************************************
    '  <Return>
    '   None
    ' --------------------------------------------------------------------------------
    '  <Argument Description>
    '   None
    ' ********************************************************************************
    ' ********************************************************************************
    Private Sub frmMain_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown


    End Sub

End Class
