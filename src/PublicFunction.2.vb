Option Strict On
Option Explicit On
Module PublicFunction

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

        ' Clears any wait cursor left by the caller, such as the one SaveParameterFile sets,
        ' before the box blocks.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        MsgBox("Message: " & strMessage, MsgBoxStyle.Critical, My.Application.Info.ProductName)

    End Sub

    ' ********************************************************************************
    ' ********************************************************************************
    '  <Function Description>
    '   Check the directory is exists of not.  If not, create the directory.
    ' --------------------------------------------------------------------------------
    '  <Return>
    '   Success or failure
    ' --------------------------------------------------------------------------------
    '  <Argument Description>
    '   Path:           The directory name
    ' ********************************************************************************
    ' ********************************************************************************
    Public Function MakePathAux(ByVal strPath As String) As Boolean

        Try

            ' The trailing backslash is added before the loop starts.
            strPath = strPath & "\"

            ' Each pass takes the text before the first backslash, creates that directory if it is
            ' absent, then removes that backslash from the string; the loop ends when no backslash
            ' follows the first one.
            Do While InStr(Left(strPath, InStr(Left(strPath, Len(strPath)), "\")), "\") > 0
                Select Case InStr(Mid(strPath, Len(Left(strPath, InStr(Left(strPath, Len(strPath)), "\"))) + 1), "\")
                    Case Is <= 0
                        Exit Do
                    Case Is > 0
                        If Not My.Computer.FileSystem.DirectoryExists(Left(strPath, InStr(Left(strPath, Len(strPath)), "\") - 1)) Then
                            My.Computer.FileSystem.CreateDirectory(Left(strPath, InStr(Left(strPath, Len(strPath)), "\") - 1))
                        End If
                        strPath = Left(strPath, InStr(Left(strPath, Len(strPath)), "\") - 1) & Mid(strPath, InStr(Left(strPath, Len(strPath)), "\") + 1)
                End Select
            Loop
            ' True also when every directory already existed.
            Return True

        Catch ex As Exception
            ' A failure is shown to the user and returned as False instead of being thrown;
            ' frmMain_Load does not check the result, so loading continues.
            ErrBox(ex.Message)
            Return False
        End Try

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
        Dim strTmp As String

        ' Cuts at the first dot, so "Plan.v2.xlsx" gives "Plan". FileName must contain a dot.
        i = CShort(InStr(CStr(FileName), "."))
        strTmp = Left(CStr(FileName), CInt(i - 1))

        Return strTmp


    End Function

End Module
