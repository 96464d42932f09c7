' Shared helpers for the program: an error message box, a small tokenizer, file-name and directory
' helpers, and conversion between spreadsheet-style cell references and numeric row and column
' indexes. SkipSpace and strGetWordBySymbol share a 1-based position passed ByRef, so a caller
' reads tokens in turn by calling strGetWordBySymbol again with the same variable until it passes
' the end of the sentence. GetCellId and GetCellAddress are inverses over columns 1 to 256 and
' rows 1 to 65536, where 0 means that part is absent. MakePathAux uses gstrSEP_DIR to split a path
' into its levels.
Option Strict On
Option Explicit On

Friend Module PublicFunction

    ''' <summary>
    ''' The platform separator, held as a one-character string so it can be compared with Right$ and
    ''' found with InStr in MakePathAux.
    ''' </summary>
    Public ReadOnly gstrSEP_DIR As String = System.IO.Path.DirectorySeparatorChar

    ' ********************************************************************************
    ' ********************************************************************************
    '  <Function Description>
    '   Message box for error
    ' --------------------------------------------------------------------------------
    '  <Return>
    '   None
    ' --------------------------------------------------------------------------------
    '  <Argument Description>
    '   Message
    ' ********************************************************************************
    ' ********************************************************************************
    Public Sub ErrBox(ByRef strMessage As String)

        ' The cursor is reset first so a wait cursor set by the caller does not stay over the
        ' modal box.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        MsgBox("Message: " & strMessage, MsgBoxStyle.Critical, My.Application.Info.ProductName)

    End Sub

    ''' <summary>
    ''' Moves lngPos (1-based, as Mid$ counts) past spaces, tabs, LF and CR, stopping on the first
    ''' other character or at Len + 1 when only whitespace remains.
    ''' </summary>
    Public Sub SkipSpace(ByVal strSentence As String, ByRef lngPos As Integer)
        Do While lngPos <= Len(strSentence)
            Select Case Mid$(strSentence, lngPos, 1)
                Case " ", vbTab, vbLf, vbCr
                    If lngPos > Len(strSentence) Then Exit Do
                    lngPos = lngPos + 1
                Case Else
                    Exit Do
            End Select
        Loop
    End Sub

    ''' <summary>
    ''' Returns the next token from lngPos and leaves lngPos on the first character after it, so
    ''' repeated calls walk the sentence; returns "" once only whitespace is left. For "a&lt;=b"
    ''' from 1: "a" (pos 2), then "&lt;=" (pos 4), then "b" (pos 5).
    ''' </summary>
    Public Function strGetWordBySymbol(ByRef strSentence As String, ByRef lngPos As Integer, ByRef blnQuotation As Boolean) As String
        Dim strChar As String
        Dim strTemp As String
        Dim blnInQuotation As Boolean

        Call SkipSpace(strSentence, lngPos)

        strTemp = ""

        blnInQuotation = False

        Do While lngPos <= Len(strSentence)
            strChar = Mid$(strSentence, lngPos, 1)
            Select Case strChar
                Case " ", vbTab, vbLf, vbCr         'whitespace
                    Exit Do
                ' A symbol ends any word being built and leaves lngPos on it, so the next call
                ' returns it. Otherwise one following symbol joins it, giving "<=", "<>" or ">=";
                ' Mid$ past the end yields "" and adds nothing.
                Case "=", "<", ">"
                    If strTemp <> "" Then Exit Do
                    strTemp = strChar
                    lngPos = lngPos + 1
                    strChar = Mid$(strSentence, lngPos, 1)
                    Select Case strChar
                        Case "=", "<", ">"
                            strTemp = strTemp & strChar
                            lngPos = lngPos + 1
                        Case Else
                            'Do Nothing
                    End Select
                    ' Leaving here skips the increment at the bottom of the loop, because lngPos
                    ' was already moved past the token.
                    Exit Do
                Case "(", ")", ","
                    If strTemp <> "" Then Exit Do
                    strTemp = strChar
                    lngPos = lngPos + 1
                    Exit Do
                ' The enclosing quotes are kept only when blnQuotation is True, and a doubled
                ' quote inside stays as both characters, so "it""s" gives it""s or "it""s". The
                ' closing quote is passed by the shared increment below, and the outer loop keeps
                ' appending, so text touching the quotes joins the same token.
                Case """"                   'Find a string in double quotations is handled in a very special way
                    blnInQuotation = True
                    If blnQuotation Then strTemp = strTemp & strChar
                    lngPos = lngPos + 1

                    Do
                        If lngPos > Len(strSentence) Then Exit Do
                        strChar = Mid$(strSentence, lngPos, 1)
                        If Asc(strChar) <> 34 Then
                            strTemp = strTemp & strChar
                            lngPos = lngPos + 1
                        Else
                            If lngPos + 1 <= Len(strSentence) Then
                                If Asc(Mid$(strSentence, lngPos + 1, 1)) = 34 Then
                                    strTemp = strTemp & strChar & strChar
                                    lngPos = lngPos + 2
                                Else
                                    blnInQuotation = False
                                    If blnQuotation Then strTemp = strTemp & strChar
                                End If
                            Else
                                blnInQuotation = False
                                If blnQuotation Then strTemp = strTemp & strChar
                            End If
                        End If
                    Loop While blnInQuotation And lngPos <= Len(strSentence)

                ' Handled like double quotes, with a doubled single quote as the escape.
                Case "'"                    'for single quotations
                    blnInQuotation = True
                    If blnQuotation Then strTemp = strTemp & strChar
                    lngPos = lngPos + 1

                    Do
                        If lngPos > Len(strSentence) Then Exit Do
                        strChar = Mid$(strSentence, lngPos, 1)
                        If Asc(strChar) <> 39 Then
                            strTemp = strTemp & strChar
                            lngPos = lngPos + 1
                        Else
                            If lngPos + 1 <= Len(strSentence) Then
                                If Asc(Mid$(strSentence, lngPos + 1, 1)) = 39 Then
                                    strTemp = strTemp & strChar & strChar
                                    lngPos = lngPos + 2
                                Else
                                    blnInQuotation = False
                                    If blnQuotation Then strTemp = strTemp & strChar
                                End If
                            Else
                                blnInQuotation = False
                                If blnQuotation Then strTemp = strTemp & strChar
                            End If
                        End If
                    Loop While blnInQuotation And lngPos <= Len(strSentence)

                Case "/"                'special handle for CSS commment
                    If Mid$(strSentence, lngPos + 1, 1) = "*" Then
                        If strTemp <> "" Then Exit Do
                        strTemp = "/*"
                        lngPos = lngPos + 2
                        Exit Do
                    Else
                        strTemp = strTemp & "/"
                    End If

                Case Else
                    strTemp = strTemp & strChar
            End Select
            lngPos = lngPos + 1
        Loop

        strGetWordBySymbol = strTemp

    End Function

    ' ********************************************************************************
    ' ********************************************************************************
    '  <Function Description>
    '   Get the file base name
    ' --------------------------------------------------------------------------------
    '  <Return>
    '   The file base name
    ' --------------------------------------------------------------------------------
    '  <Argument Description>
    '   FileName:           Full name of the file
    ' ********************************************************************************
    ' ********************************************************************************
    Public Function GetBaseName(ByVal FileName As String) As String

        Dim i As Short

        ' Takes the text before the first dot, so "a.b.txt" gives "a".
        i = CShort(InStr(FileName, "."))

        Return Left(FileName, i - 1)


    End Function

    ''' <summary>
    ''' Returns True when the directory already exists or every level was created; exceptions from
    ''' the file system go to the caller.
    ''' </summary>
    Public Function MakePathAux(ByVal strDirName As String) As Boolean
        Dim intIndex As Short
        Dim intNextIndex As Short

        Try
            'if directory already exists then return true
            If My.Computer.FileSystem.DirectoryExists(strDirName) Then
                MakePathAux = True
                Exit Function
            End If

            ' The added trailing separator means the last level also ends in a separator, so the
            ' loop below reaches it.
            If Right$(strDirName, 1) <> gstrSEP_DIR Then
                strDirName = strDirName & gstrSEP_DIR
            End If

            MakePathAux = False
            ' The first separator is found and passed before the loop starts, so the part before
            ' it, such as "C:" or the empty root of "/x", is never passed to CreateDirectory.
            intIndex = 0 : intNextIndex = CShort(InStr(intIndex + 1, strDirName, gstrSEP_DIR))
            intIndex = intNextIndex
            ' Each pass finds the next separator and creates the prefix before it if missing,
            ' parents before children. For "C:\a\b" the separators at 3, 5 and 7 create "C:\a",
            ' then "C:\a\b", then InStr returns 0 and the loop ends.
            Do
                intNextIndex = CShort(InStr(intIndex + 1, strDirName, gstrSEP_DIR))
                intIndex = intNextIndex
                If intIndex > 0 Then
                    Dim strTmpPath As String = Left$(strDirName, intNextIndex - 1)
                    If My.Computer.FileSystem.DirectoryExists(strTmpPath) = False Then
                        My.Computer.FileSystem.CreateDirectory(strTmpPath)
                    End If
                End If
            Loop Until intIndex = 0
            MakePathAux = True

        Catch ex As System.Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Parses up to two letters followed by digits, in either case, into a 1-based column and row.
    ''' A missing part gives 0, and "" gives 0 and 0. Any other character or order returns False
    ''' with both outputs left at -1. Out-of-range values set that output to -1 but still return
    ''' True.
    ''' </summary>
    Friend Function GetCellId(ByVal strCell As String, ByRef lngRowId As Integer, ByRef lngColId As Integer) As Boolean
        Dim intPara As Short
        Dim i As Integer
        Dim strColumn As String
        Dim strChar As String
        Dim strRow As String

        strRow = ""
        strColumn = ""
        lngRowId = -1
        lngColId = -1

        i = 1
        ' intPara is the phase: 0 nothing read, 1 letters read, 2 digits read. A letter after a
        ' digit, or a third letter, returns False.
        intPara = 0

        Do While i <= Len(strCell)
            strChar = UCase(Mid$(strCell, i, 1))
            Select Case Asc(strChar)
                Case 48 To 57                   'digit
                    strRow = strRow & strChar
                    If intPara <= 1 Then
                        intPara = 2
                    End If
                Case 65 To 90                  ' A-Z
                    strColumn = strColumn & strChar
                    Select Case intPara
                        Case 1
                            If Len(strColumn) > 2 Then
                                Exit Function
                            End If
                        Case 0
                            intPara = 1
                        Case Else
                            Exit Function
                    End Select
                Case Else
                    Exit Function
            End Select
            i = i + 1
        Loop

        If strRow = "" Then
            lngRowId = 0
        Else
            ' CInt accepts leading zeros, so "A007" gives row 7; a row of "0" gives 0, the same as
            ' no row.
            lngRowId = CInt(strRow)
            If lngRowId > 65536 Then lngRowId = -1
        End If

        If strColumn = "" Then
            lngColId = 0
        Else
            ' Letters count as base-26 digits with A = 1: "AB" gives 1 * 26 + 2 = 28, "IV" gives
            ' 256, and "IW" gives 257 and so -1. One letter can't exceed 26, so only two letters
            ' are range-checked.
            lngColId = Asc(Left$(strColumn, 1)) - 64
            If Len(strColumn) = 2 Then
                lngColId = lngColId * 26 + Asc(Mid$(strColumn, 2, 1)) - 64
                If lngColId > 256 Then lngColId = -1
            End If
        End If

        GetCellId = True

    End Function

    ''' <summary>
    ''' Inverse of GetCellId: a 0 leaves that part out, so (0, 3) gives "C" and (5, 0) gives "5". A
    ''' column outside 0 to 256 returns "". A row outside 0 to 65536 also returns "", even when the
    ''' column was valid.
    ''' </summary>
    Friend Function GetCellAddress(ByVal lngRowId As Integer, ByVal lngColId As Integer) As String
        Dim strAddress As String

        If lngColId = 0 Then
            strAddress = ""
        ElseIf lngColId > 256 Or lngColId < 0 Then
            GetCellAddress = ""
            Exit Function
        ElseIf lngColId > 26 Then
            ' The first letter comes from the quotient (col - 1) \ 26 and the second from the
            ' remainder in 1 to 26. For 52: 51 \ 26 = 1 gives "A" and 52 - 26 = 26 gives "Z", so
            ' "AZ"; for 256 the result is "IV".
            strAddress = Chr((lngColId - 1) \ 26 + 64) & Chr(lngColId - ((lngColId - 1) \ 26) * 26 + 64)
        Else
            strAddress = Chr(lngColId + 64)
        End If

        If lngRowId <> 0 Then
            If lngRowId > 65536 Or lngRowId < 0 Then
                strAddress = ""
            Else
                strAddress = strAddress & CStr(lngRowId)
            End If
        End If

        GetCellAddress = strAddress

    End Function

End Module
