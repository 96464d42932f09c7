' Lets the user replace a monthly or yearly holiday list by picking a file, and shows the chosen
' list in a list view. On load, the global list selected by Define.gintCmdBtn is copied into the
' private HolidayList. Picking a combo entry reloads HolidayList from either a holiday file or the
' template's parameter file, and sets FileChanged. OK copies HolidayList back to the same global
' list and flags the owning ParameterForm only if a file was picked; Cancel discards everything.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class HolidayForm
    Inherits System.Windows.Forms.Form

    'Action Command Constant
    '------------------------
    Const MSTR_TEMPLATE_FILE As String = "(Template)"

    'Local Module Level Variable
    '----------------------------
    Dim FileChanged As Boolean = False

    ''' <summary>
    ''' Working copy of the holiday list: filled in Load, overwritten on each combo selection, and
    ''' written back to the global list only by OK.
    ''' </summary>
    Dim HolidayList As Define.HolidayListStruct

    ''' <summary>
    ''' Linear search of Application.OpenForms by the form's Name property; returns Nothing when no
    ''' open form matches.
    ''' </summary>
    Private Function GetForm(ByVal name As String) As Form
        Dim objForm As Form
        For Each objForm In Application.OpenForms
            If objForm.Name = name Then
                Return objForm
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Rebuilds the list view from scratch with one row per entry: expression, type name, then
    ''' holiday name. Type indexes HolidayWeekName, so it must lie within 0 to 12.
    ''' </summary>
    Private Sub ShowHolidayList(ByRef holHolidayList As Define.HolidayListStruct)
        Dim HolidayWeekName(12) As String
        Dim intIdx As Short
        HolidayWeekName(0) = ""
        HolidayWeekName(1) = "Sunday"
        HolidayWeekName(2) = "Monday"
        HolidayWeekName(3) = "Tuesday"
        HolidayWeekName(4) = "Wednesday"
        HolidayWeekName(5) = "Thursday"
        HolidayWeekName(6) = "Friday"
        HolidayWeekName(7) = "Saturday"
        HolidayWeekName(8) = "Easter"
        lvwHoliday.Items.Clear()
        ' Items is cleared just above, so row intIdx always corresponds to list entry intIdx,
        ' which the SubItems calls rely on.
        For intIdx = 0 To holHolidayList.Count - 1
            ' Types below 8 are weekdays, and their expression is zero-padded to four digits, so
            ' 101 appears as 0101; Easter (type 8) expressions are shown unchanged.
            lvwHoliday.Items.Add(VB.IIf(holHolidayList.list(intIdx).Type < 8, Format(holHolidayList.list(intIdx).Expression, "0000"), holHolidayList.list(intIdx).Expression))
            lvwHoliday.Items(intIdx).SubItems.Add(HolidayWeekName(holHolidayList.list(intIdx).Type))
            lvwHoliday.Items(intIdx).SubItems.Add(holHolidayList.list(intIdx).Name)
        Next intIdx
    End Sub


    ''' <summary>
    ''' Index -1 means nothing is selected, so clearing the selection leaves the list and
    ''' FileChanged untouched.
    ''' </summary>
    Private Sub cboHolidayFile_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboHolidayFile.SelectedIndexChanged
        Dim strHolidayFile As String
        Dim intCalendar As Short
        Dim frmMain As MainForm

        If cboHolidayFile.SelectedIndex >= 0 Then
            If cboHolidayFile.Text = MSTR_TEMPLATE_FILE Then
                'Get Holiday From Parameter File With Same File Name
                frmMain = GetForm("MainForm")
                ' The parameter file sits in the template folder and shares the base name of the
                ' template chosen on MainForm, with .ini appended. MainForm must be open here.
                strHolidayFile = My.Computer.FileSystem.CombinePath(Define.gstrTemplatePath, PublicFunction.GetBaseName(frmMain.cboTemplateFile.Text) & ".ini")
                ' GINT_CMD_CHGMH selects the monthly list and GINT_CMD_CHGYH the yearly one. Any
                ' other value reloads nothing, and the previous list is shown again.
                Select Case Define.gintCmdBtn
                    Case Define.GINT_CMD_CHGMH
                        intCalendar = 1
                        File.GetHolidayFromParaFile(intCalendar, strHolidayFile, HolidayList)
                    Case Define.GINT_CMD_CHGYH
                        intCalendar = 2
                        File.GetHolidayFromParaFile(intCalendar, strHolidayFile, HolidayList)
                End Select
            Else
                ' Any other entry is a file name that Load read from the holiday folder, so it is
                ' resolved against that same folder.
                strHolidayFile = My.Computer.FileSystem.CombinePath(Define.gstrHolidayPath, cboHolidayFile.Text)
                File.ReadHolidayFile(strHolidayFile, HolidayList)
            End If
            ShowHolidayList(HolidayList)
            ' Set after any successful selection, even if the same file is chosen again, so OK
            ' always writes the displayed list back.
            FileChanged = True
        End If
    End Sub
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes back only to the global list this dialog was opened for, matching the Select in Load.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim frmParam As ParameterForm
        Dim intI As Short
        ' Owner must be a ParameterForm, because the changed flags are set on it below.
        frmParam = Owner
        Select Case Define.gintCmdBtn
            Case Define.GINT_CMD_CHGMH
                If FileChanged = True Then
                    ' Count is copied first and then each entry. Slots in the global list beyond
                    ' the new Count keep their old values but fall outside Count.
                    Define.gholChgMHolidayList.Count = HolidayList.Count
                    For intI = 0 To HolidayList.Count - 1
                        Define.gholChgMHolidayList.list(intI).Expression = HolidayList.list(intI).Expression
                        Define.gholChgMHolidayList.list(intI).Type = HolidayList.list(intI).Type
                        Define.gholChgMHolidayList.list(intI).Name = HolidayList.list(intI).Name
                    Next
                    frmParam.MCalendarChanged = True
                End If
            Case Define.GINT_CMD_CHGYH
                If FileChanged = True Then
                    Define.gholChgYHolidayList.Count = HolidayList.Count
                    For intI = 0 To HolidayList.Count - 1
                        Define.gholChgYHolidayList.list(intI).Expression = HolidayList.list(intI).Expression
                        Define.gholChgYHolidayList.list(intI).Type = HolidayList.list(intI).Type
                        Define.gholChgYHolidayList.list(intI).Name = HolidayList.list(intI).Name
                    Next
                    frmParam.YCalendarChanged = True
                End If
        End Select
        Me.Close()
    End Sub
    ''' <summary>
    ''' Load fills lstHolidayFile first and then copies its entries into the combo after the
    ''' optional template entry. As a result, "(Template)", when present, is always the first
    ''' choice.
    ''' </summary>
    Private Sub frmHoliday_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim strName As String
        Dim intI As Short

        For Each strName In My.Computer.FileSystem.GetFiles(Define.gstrHolidayPath, FileIO.SearchOption.SearchTopLevelOnly, "*.*")
            lstHolidayFile.Items.Add(My.Computer.FileSystem.GetName(strName))
        Next strName

        If Define.gblnParameterFileExist = True Then
            cboHolidayFile.Items.Add(MSTR_TEMPLATE_FILE)
        End If
        For intI = 0 To lstHolidayFile.Items.Count - 1
            cboHolidayFile.Items.Add(lstHolidayFile.Items(intI))
        Next intI

        ' Reset before copying, so no entries from an earlier use of the structure remain.
        HolidayList.Initialize()
        Select Case Define.gintCmdBtn
            Case Define.GINT_CMD_CHGMH
                HolidayList.Count = Define.gholChgMHolidayList.Count
                For intI = 0 To Define.gholChgMHolidayList.Count - 1
                    HolidayList.list(intI).Expression = Define.gholChgMHolidayList.list(intI).Expression
                    HolidayList.list(intI).Type = Define.gholChgMHolidayList.list(intI).Type
                    HolidayList.list(intI).Name = Define.gholChgMHolidayList.list(intI).Name
                Next
            Case Define.GINT_CMD_CHGYH
                HolidayList.Count = Define.gholChgYHolidayList.Count
                For intI = 0 To Define.gholChgYHolidayList.Count - 1
                    HolidayList.list(intI).Expression = Define.gholChgYHolidayList.list(intI).Expression
                    HolidayList.list(intI).Type = Define.gholChgYHolidayList.list(intI).Type
                    HolidayList.list(intI).Name = Define.gholChgYHolidayList.list(intI).Name
                Next
        End Select
        ShowHolidayList(HolidayList)
        ' Cleared last, so pressing OK without picking a file leaves the global list and the
        ' ParameterForm flags unchanged.
        FileChanged = False
    End Sub

    ''' <summary>
    ''' Displays the help file on F1: Mono's HelpProvider shows only help strings, never the help
    ''' file. Handled keeps Windows from sending the F1 on to HelpProvider1 as well.
    ''' </summary>
    Private Sub frmHoliday_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Me.HelpProvider1.HelpNamespace)
            e.Handled = True
        End If
    End Sub

End Class
