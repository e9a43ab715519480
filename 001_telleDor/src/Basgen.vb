' Shared helpers for a Windows Forms program: they build date literals and date expressions for
' SQL text, validate and reformat dates in controls, split delimited strings, time operations and
' check files. Whether SQL is written for SQL Server (gSvr = 1) or Access (gSvr = 0) is set by the
' global gSvr, and display and entry formats come from goSvr. StartTimer, FinishTimer and ShowTime
' share the StartTime and FinishTime tick values, so StartTimer must run before the first
' FinishTimer. FinishTimer also restarts the clock, so repeated calls measure consecutive laps. A
' second module keeps the database table names as constants.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting.Native
Imports System.Reflection
Public Module Start

    ''' <summary>
    ''' Counts FinishTimer calls; the counter is only incremented here.
    ''' </summary>
    Dim gcTimer As Integer

    ''' <summary>
    ''' Re-entry guard for TextChangeForDate. It holds True (-1) while that routine is rewriting a
    ''' TextBox.
    ''' </summary>
    Dim gcTextDate As Integer
    ''' <summary>
    ''' Re-entry guard for TextChangeForCurrency, used the same way as gcTextDate.
    ''' </summary>
    Dim gcTextCurrency As Integer


#Region "Date or Day related functions"
    ''' <summary>
    ''' Writes the weekday name, with a leading space, into the label and colours Sunday red and
    ''' every other day black.
    ''' </summary>
    Public Sub AssignDayOfDate(ByVal lbl As Label, ByVal dDate As Date)
        With lbl
            .Text = " " & Format(dDate, "dddd")
            ' Format uses the current culture's day names, so this comparison matches only when
            ' day names are produced in English.
            If UCase(Format(dDate, "dddd")) = "SUNDAY" Then
                .ForeColor = Color.Red
            Else
                .ForeColor = Color.Black
            End If
        End With
    End Sub

#End Region


#Region "Constant Strings and Strings"
    ''' <summary>
    ''' Shows a Yes/No box with a critical icon and returns True only when Yes is pressed, so
    ''' closing or pressing No leaves the default False.
    ''' </summary>
    Public Function RemoveConfirmed(Optional ByVal sMess As String = "Want to Remove ?", Optional ByVal sTitle As String = "") As Boolean
        If sTitle = "" Then
            ' An empty title falls back to the package name held by goSvr.
            sTitle = goSvr.PackageName
        End If
        ' DefaultButton2 makes No the focused button, so pressing Enter does not confirm the
        ' removal.
        If MsgBox(sMess, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, sTitle) = MsgBoxResult.Yes Then
            RemoveConfirmed = True
        End If
    End Function
#End Region


#Region "Dates in SQL, Format"
    'Returns date value as a date
    Public Function DateSQL(ByVal dDate As Date) As String
        ' Any gSvr value other than 0 or 1 returns this empty string.
        DateSQL = ""
        If gSvr = 1 Then
            ' For 5 March 2024 this yields '05/Mar/2024' for SQL Server and #Mar/05/2024# for
            ' Access; MMM follows the current culture's month abbreviations.
            DateSQL = "'" & Format(dDate, "dd/MMM/yyyy") & "'"
        ElseIf gSvr = 0 Then
            DateSQL = "#" & Format(dDate, "MMM/dd/yyyy") & "#"
        End If

    End Function

    Public Function FieldDataType(ByVal FldType As Short) As Byte
        Select Case FldType

        End Select
    End Function

    ''' <summary>
    ''' Same as DateSQL but keeps the time in 24-hour form, e.g. '05 Mar 2024 14:07:09' for SQL
    ''' Server or #Mar/05/2024 14:07:09# for Access.
    ''' </summary>
    Public Function LongDateSQL(ByVal dDate As Date) As String
        LongDateSQL = ""
        If gSvr = 1 Then
            LongDateSQL = "'" & Format(dDate, "dd MMM yyyy HH:mm:ss") & "'"
        ElseIf gSvr = 0 Then
            LongDateSQL = "#" & Format(dDate, "MMM/dd/yyyy HH:mm:ss") & "#"
        End If

    End Function


    ''' <summary>
    ''' Returns SQL text, not a value: an expression that renders sFieldName as text in the display
    ''' format, to be placed inside a query.
    ''' </summary>
    Public Function ServerDateSQL(ByVal sFieldName As String) As String


        'This for only to be use in Sql Server To format Dates as Given Below
        ServerDateSQL = ""
        Dim sDisplayDateFormat As String
        Dim sDateLen As String
        Dim sFldFormat As String

        sDisplayDateFormat = goSvr.DisplayDateFormat

        ' For SQL Server, the first characters of the display format pick a CONVERT style and a
        ' char length that cuts off the time part. For example, "dd/MMM/yyyy" matches DD/MMM,
        ' giving style 113 truncated to 11 characters ("dd mon yyyy"), so the result is
        ' CONVERT(char(11),OrderDate,113).
        If gSvr = 1 Then
            'If your Database is Sql server then Use This

            If UCase(Left(sDisplayDateFormat, 5)) = "DD/MM" Then
                'DD/MM/YYYY or DD/MMM/YYYY
                If UCase(Left(sDisplayDateFormat, 6)) = "DD/MMM" Then
                    sFldFormat = 113
                    sDateLen = 11
                Else
                    sFldFormat = 103
                    sDateLen = 10
                End If

            ElseIf UCase(Left(sDisplayDateFormat, 2)) = "MM" Then
                ' Month-first formats use style 107 (12 characters, "Mon dd, yyyy") when the month
                ' is spelled as MMM, otherwise style 101 (10 characters, mm/dd/yyyy).
                If UCase(Left(sDisplayDateFormat, 3)) = "MMM" Then
                    sFldFormat = 107
                    sDateLen = 12
                Else
                    sFldFormat = 101
                    sDateLen = 10
                End If
            Else
                ' Formats that start with neither DD/MM nor MM fall back to the day-month-name
                ' style 113.
                sFldFormat = 113
                sDateLen = 11

            End If
            ServerDateSQL = "CONVERT(char(" & sDateLen & ")," & sFieldName & "," & sFldFormat & ")"


        ElseIf gSvr = 0 Then
            'If Your Database is Ms Access Then Use This
            ServerDateSQL = "Format(" & sFieldName & ", '" & sDisplayDateFormat & "')"

        End If
        Exit Function

    End Function
#End Region

#Region "Date and Amount Zero Division"
    ''' <summary>
    ''' Returns 0 instead of raising a division error when the divisor is zero or smaller than half
    ''' a millionth. For example, n2 = 0.0000004 formats as ".000000", Val gives 0, and the result
    ''' is 0.
    ''' </summary>
    Public Function ZeroDivision(ByVal n1 As Double, ByVal n2 As Double) As Double
        If Val(Format(n2, "#.000000")) = 0 Then
            ZeroDivision = 0
        Else
            ZeroDivision = n1 / n2
        End If
    End Function
    ''' <summary>
    ''' Rounds a seconds count to the nearest second and returns "minutes : seconds". Despite its
    ''' name, lSec holds the whole minutes and lMin the leftover seconds. For example, 125.6 rounds
    ''' to 126, giving "2 : 06".
    ''' </summary>
    Public Function ConvertSecToMin(ByVal vTime As Object) As String
        Dim lSec As Object
        Dim lMin As Integer

        lSec = Int(Int(vTime + 0.5) / 60)
        lMin = Int(Int(vTime + 0.5)) Mod 60

        ConvertSecToMin = Format(lSec, "#####0") & " : " & Format(lMin, "00")
    End Function

#End Region

#Region "Validations for Forms"
    Public Function DoNotValidate() As Integer
        GMessage()
        DoNotValidate = 0
        On Error Resume Next
    End Function
    ''' <summary>
    ''' Elapsed time is the GetTickCount difference in milliseconds, shown in seconds with four
    ''' decimals. ctrl is late-bound and needs Text and Refresh. Errors from a control without
    ''' them are ignored.
    ''' </summary>
    Public Sub FinishTimer(Optional ByVal ctrl As Object = Nothing, Optional ByVal sString As Object = Nothing)
        ' FinishTime and StartTime are shared values; StartTimer or the previous FinishTimer call
        ' must have set StartTime.
        FinishTime = GetTickCount()
        gcTimer = gcTimer + 1
        Dim sTemp1 As String

        If IsNothing(sString) = True Then
            sTemp1 = "Time Elapsed : "
        Else
            sTemp1 = sString & " : "
        End If
        sTemp1 = sTemp1 & Format((FinishTime - StartTime) / 1000, "###0.0000") & "  Sec"
        LastTimeElapsed = sTemp1


        On Error Resume Next
        If IsNothing(ctrl) = True Then
        Else
            ctrl.Text = sTemp1
            ctrl.Refresh()
        End If
        On Error GoTo 0
        sTemp1 = ConvertSecToMin((Format((FinishTime - StartTime) / 1000, "###.0000"))) + "    m : ss"
        ' Restarting the clock here makes the next FinishTimer report only the time since this
        ' call.
        StartTime = GetTickCount()
    End Sub
    ''' <summary>
    ''' Trims the message; the remaining parameters are accepted but not read here.
    ''' </summary>
    Public Sub GMessage(Optional ByVal sMess As String = "", Optional ByVal SendToLog As Boolean = False, Optional ByVal mEventSource As String = "", Optional ByVal mEventType As clsServer.EventTypeEnum = clsServer.EventTypeEnum.evtInformation)

        sMess = Trim(sMess)
    End Sub
    'If Date is ok it will format date as mm/dd/yyyy else empty
    Public Function MyIsDate(ByVal ctrl As System.Windows.Forms.Control) As Object
        Dim iIsDate As Integer

        iIsDate = IsDate(ctrl.Text)
        If iIsDate <> 0 Then
            ctrl.Text = Format(DateValue(ctrl.Text), goSvr.EntryDateFormat)
        Else
            ctrl.Text = ""
        End If
        MyIsDate = iIsDate
    End Function
    '--*******************************************************    
    '--Subroutine Name         : ValidateDTPickerDate
    '--Returns                  :     None
    '--**********************************************************
    Public Sub ValidateDTPickerDate(ByVal oDt As DateTimePicker, ByVal MinDate As Date, ByVal MaxDate As Date, ByVal DefaultDate As Date)
        On Error GoTo ErrHndl
        Dim sval As String
        Dim bCleared As Boolean
        Dim Diff As Long


        'Checking if Default date is older than today else set it to today
        If DefaultDate = Nothing Then
            ' Without a default, today is clamped into the range MinDate to MaxDate. For example,
            ' with MaxDate a week ago, the default becomes MaxDate.
            DefaultDate = Minimum(MaxDate, Maximum(MinDate, Now))
        End If

        'If DBNull given do not validate
        If IsDBNull(oDt.Value) Or Val(oDt.Value) = 0 Then

            oDt.Value = DefaultDate

        ElseIf IsDate(oDt.Value) = False Then
            oDt.Value = DefaultDate

        ElseIf Format(oDt.Value, "yyyyMMdd") > Format(MaxDate, "yyyyMMdd") Then


            GMessage(oDt.Value + " (" + Format(oDt.Value, goSvr.EntryDateFormat) + ") Should be <= " + Format(MaxDate, goSvr.EntryDateFormat))

            oDt.Value = DefaultDate

        ElseIf Format(oDt.Value, "yyyyMMdd") < Format(MinDate, "yyyyMMdd") Then

            GMessage(oDt.Value + " (" + Format(oDt.Value, goSvr.EntryDateFormat) + ") Should be >= " + Format(MinDate, goSvr.EntryDateFormat))

            oDt.Value = DefaultDate
        End If
        Exit Sub
ErrHndl:
        ' Resume retries the failing line only when the user chooses to continue and gDebug is
        ' set; otherwise the sub ends.
        If goSvr.ShowErrorContinue(, "Bas:Start__ValidateDTPickerDate") = True Then
            If gDebug = True Then Resume
        End If

    End Sub
#End Region


#Region "Function for Dates and Texts"

    'Converts String to date
    Public Function ConvertCTOD(ByVal sDateStr As String, Optional ByVal sFormat As String = "D") As Date
        Dim dDate As Date

        On Error Resume Next
        If sDateStr = "" Then
            ConvertCTOD = dDate
            Exit Function
        End If

        If sFormat = "D" Then
            dDate = Mid(sDateStr, 1, 2) & "-" & MonthName(CInt(Mid(sDateStr, 4, 2))) & "-" & Mid(sDateStr, 7, 4)
        Else
            dDate = Mid(sDateStr, 4, 2) & "-" & MonthName(CInt(Mid(sDateStr, 1, 2))) & "-" & Mid(sDateStr, 7, 4)
        End If

        ConvertCTOD = dDate
    End Function
    ''' <summary>
    ''' Returns the n-th field (1-based, default 1) split on Delimiter (default comma). Positions
    ''' advance one character past each delimiter. For example, "a,b,c" gives "b" for n = 2 and "c"
    ''' for n = 3 (the last field runs to the end), and "" for n = 4. With no delimiter present, n =
    ''' 1 returns the whole string.
    ''' </summary>
    Public Function ParseString(ByVal Search As String, Optional ByVal n As Object = Nothing, Optional ByVal Delimiter As Object = Nothing) As String
        Dim i As Integer
        Dim s As String
        Dim p1 As Long
        Dim p2 As Long

        If IsNothing(Delimiter) Then Delimiter = ","
        If IsNothing(n) Then n = 1

        s = Search

        p1 = InStr(Search, Delimiter)
        If p1 = 0 Then
            If n > 1 Then
                s = ""
            End If
        Else
            If n = 1 Then
                s = Left(Search, p1 - 1)
            Else
                For i = 1 To (n - 1)
                    p2 = InStr(CInt(p1 + 1), Search, Delimiter)

                    If p2 = 0 Then
                        If i = n - 1 Then
                            s = Mid(Search, p1 + 1)
                        Else
                            s = ""
                        End If

                        Exit For
                    Else
                        s = Mid(Search, p1 + 1, p2 - p1 - 1)
                        p1 = p2
                    End If

                Next
            End If
        End If

        ParseString = s
    End Function
    '--Subroutine Name         : StartTimer
    '--Parameters               :     None
    '--Returns                  :     None
    '--**********************************************************
    Public Sub StartTimer()
        StartTime = GetTickCount()
    End Sub
    ''' <summary>
    ''' Fills aA with the pieces of sStr, matching the delimiter without regard to case. The first
    ''' piece is taken with Left and is not trimmed, while later pieces are trimmed. For example,
    ''' "a,b," yields "a", "b" and "". A string without the delimiter yields a single trimmed
    ''' element, and an empty string yields one empty element.
    ''' </summary>
    Public Sub StringToArray(ByVal sStr As String, ByRef aA() As String, Optional ByVal Delimiter As Object = Nothing)
        Dim sTemp As String
        Dim intN1 As Integer
        Dim intN2 As Integer
        Dim intCnt As Integer
        Dim i As Integer

        ReDim aA(0)

        If IsNothing(Delimiter) Then Delimiter = ","


        sTemp = sStr

        intN1 = InStr(1, sTemp, Delimiter, vbTextCompare)
        intCnt = intN1

        If intN1 <> 0 Then
            aA(0) = Left(sTemp, intN1 - 1)
            ' Moving past the full delimiter length keeps multi-character delimiters out of the
            ' following piece.
            i = intN1 + Len(Delimiter)
            intN2 = InStr(i, sTemp, Delimiter, vbTextCompare)
            Do While intN2 <> 0
                intCnt = UBound(aA) + 1
                ReDim Preserve aA(intCnt)
                aA(intCnt) = Trim(Mid(sTemp, i, intN2 - i))
                i = intN2 + Len(Delimiter)
                intN2 = InStr(i, sTemp, Delimiter, vbTextCompare)
            Loop
            If intN1 <> 0 Then
                intCnt = UBound(aA) + 1
                ReDim Preserve aA(intCnt)
                aA(intCnt) = Trim(Mid(sTemp, i, Len(sTemp) - i + 1))
            End If
        Else
            aA(0) = Trim(sTemp)
        End If
    End Sub


#End Region

#Region "Text Field Functions"

#End Region

#Region "Function to assign show forms"
    ''' <summary>
    ''' Reformats the box text while typing and puts the caret back at its old position. If this is
    ''' called from a TextChanged handler, the flag stops the Text assignment from running the
    ''' routine again recursively.
    ''' </summary>
    Public Sub TextChangeForDate(ByVal Text1 As TextBox, ByVal sFormat As String)
        If gcTextDate = True Then Exit Sub
        gcTextDate = True
        Dim StrLen As Integer
        Dim tempText As String

        StrLen = Text1.SelectionStart
        tempText = Format(Text1.Text, sFormat)
        Text1.Text = tempText
        Text1.SelectionStart = StrLen
        gcTextDate = False
    End Sub

    ''' <summary>
    ''' Currency counterpart of TextChangeForDate, with its own guard flag so the two can run
    ''' independently.
    ''' </summary>
    Public Sub TextChangeForCurrency(ByVal Text1 As TextBox, ByVal sFormat As String)

        If gcTextCurrency = True Then Exit Sub
        gcTextCurrency = True
        Dim StrLen As Integer
        Dim tempText As String


        StrLen = Text1.SelectionStart
        tempText = Format(Text1.Text, sFormat)
        Text1.Text = tempText
        Text1.SelectionStart = StrLen
        gcTextCurrency = False
    End Sub

#End Region

#Region "Generlal Formating or Function"
    ' this function marks all the text in supplied control through ctl
    Public Sub MarkAllText(ByVal Ctl As Object)
        Ctl.SelectionStart = 0
        Ctl.SelectionLength = Len(Ctl.Text)

    End Sub
    'This Returns Max Value between two given values

    Public Function Maximum(ByVal Q1 As Object, ByVal Q2 As Object) As Object
        If Q1 > Q2 Then
            Maximum = Q1
        Else
            Maximum = Q2
        End If
    End Function
    'This Returns Min Value between two given values
    Public Function Minimum(ByVal Q1 As Object, ByVal Q2 As Object) As Object
        Minimum = IIf(Q1 < Q2, Q1, Q2)
    End Function

    'Converts Sting to Upper caption with padded 0 to sufficient length
    Public Function PadSpace(ByVal s As Object, Optional ByVal MaxLen As Integer = 8) As Object
        Dim SZ As String = ""
        ' Numeric text with leading zeros is reduced to its number when the zero-padded forms
        ' match within MaxLen. For example, "007" becomes 7. Text such as "AB12" fails the match
        ' (Val gives 0) and is only upper-cased.
        If Trim(s) <> "" And (Right("0000000000" & Val(s), MaxLen) = Right("0000000000" & Trim(s), MaxLen)) Then
            s = Val(s)
        End If
        PadSpace = UCase(s)
    End Function
    ''' <summary>
    ''' A count of zero or less returns an empty string.
    ''' </summary>
    Public Function Replicate(ByVal PF As String, ByVal PL As Integer) As String
        Dim i As Integer
        Dim lTemp As String
        lTemp = ""
        If PL > 0 Then
            For i = 1 To PL
                lTemp = lTemp & PF
            Next
        End If
        Replicate = lTemp
    End Function
    Public Sub ShowForm(ByVal frm As Form, Optional ByVal ModalType As Object = Nothing)
        Cursor.Current = Cursors.WaitCursor
        GMessage(" Wait Loading The Form ... ")
        ' The HadError flag is cleared first, so any error raised while the form loads can be
        ' detected afterwards. If the flag was set, the form is closed and the flag reset.
        goSvr.HadError = False
        On Error Resume Next
        frm.Show()
        Cursor.Current = Cursors.Default
        GMessage("")
        If goSvr.HadError = False Then
            frm.Show()
        Else
            goSvr.HadError = False
            frm.Close()
        End If

    End Sub
#End Region

#Region "Time Related Routines"
    ''' <summary>
    ''' Shows the seconds between the shared StartTime and FinishTime, followed by an optional
    ''' label.
    ''' </summary>
    Public Sub ShowTime(ByVal C As System.Windows.Forms.Control, Optional ByVal sString As Object = Nothing)
        C.Text = Format((FinishTime - StartTime) / 1000, "####0.0000") & " Secs   " & IIf(IsNothing(sString), "", sString)
        C.Refresh()
    End Sub

    Public Function MyComputerName() As String
        Dim sString As String
        Dim lRetVal As Long

        ' The API fills a 255-space buffer. Trailing padding is trimmed and one more character is
        ' then removed from the end.
        sString = Space(255)
        lRetVal = GetComputerName(sString, Len(sString))
        MyComputerName = Left(sString, Len(Trim(sString)) - 1)

    End Function
    Public Function MyWindowsDirectory() As String
        Dim sString As String
        Dim lRetVal As Long

        sString = Space(255)
        lRetVal = GetWindowsDirectory(sString, Len(sString))
        MyWindowsDirectory = Left(sString, Len(Trim(sString)) - 1)

    End Function
#End Region

    ''' <summary>
    ''' Shows the first row only, as "name value" lines. Each message block takes 21 columns before
    ''' moving to the next one, and the loop below displays at most the first three blocks.
    ''' </summary>
    Public Sub ShowRecord(ByVal rs As DataTable, Optional ByVal sTitle As String = "Record Values")
        Dim fld As DataColumn
        Dim I As Integer
        Dim sTemp(5) As String
        Dim jj As Byte

        If rs.Rows.Count = 0 Then 'to go out of this 
            MsgBox("End Of File", MsgBoxStyle.OkOnly, sTitle)
            Exit Sub
        End If

        With rs
            For Each fld In .Columns
                I = I + 1
                sTemp(jj) = sTemp(jj) & fld.ColumnName & "    " & .Rows(0)(fld).ToString & vbCrLf
                If I > 20 Then
                    jj = jj + 1
                    I = 0
                End If
            Next
        End With
        I = 0
        Do While I <= 2
            If Trim(sTemp(I)) <> "" Then
                ' The caption shows the block number out of jj + 1 blocks.
                MsgBox(sTemp(I), 0, sTitle & "  ( " & I + 1 & " of " & jj + 1 & ")")
            End If
            I = I + 1
        Loop
    End Sub
#Region "File Exists Or Not"

    Public Function FileExists(ByVal mFileName As String, Optional ByVal sTitle As String = "File Error", Optional ByVal bGiveMessage As Boolean = True) As Boolean
        On Error GoTo ErrTrap
        FileExists = False

        ' A blank name returns False without any message.
        If Trim(mFileName) = "" Then
            Exit Function
        End If

        ' Dir returns "" when no normal file matches, so the result is False and a message is
        ' shown only when bGiveMessage is set.
        If Dir(mFileName, FileAttribute.Normal) = "" Then
            If bGiveMessage = True Then MsgBox(mFileName & " File does not exists", MsgBoxStyle.OkOnly, sTitle)
            Exit Function
        End If

        FileExists = True
        Exit Function

ErrTrap:
        If Err.Number = 71 Then 'drive not ready
            ' Answering Yes resumes the Dir call that failed, so the check is tried again until it
            ' succeeds or the user declines.
            If bGiveMessage = True Then If MsgBox("Drive not Ready " & vbCrLf & "Do you want to Retry ... ", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, sTitle) = MsgBoxResult.Yes Then Resume
            Exit Function
        ElseIf Err.Number = 52 Then 'bad file name
            If bGiveMessage = True Then If MsgBox(Err.Description & vbCrLf & "Do you want to Retry ... ", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, sTitle) = MsgBoxResult.Yes Then Resume
            Exit Function
        Else
            If bGiveMessage = True Then
                MsgBox(Err.Number & vbCrLf & Err.Description)
                goSvr.ShowError(, "Bas:Start_FileOpenError")
            End If
            FileExists = False
        End If
    End Function
#End Region

    ''' <summary>
    ''' Parses the grid text as a date and passes it through ConvertCTOD in day-first form.
    ''' </summary>
    Public Sub GridTextToDate(ByVal GCol As DataGrid, Optional ByVal sDefaultDate As String = "1-Jan-1901")
        Dim dMyDate As Date

        If IsDate(GCol.Text) Then
            dMyDate = ConvertCTOD(Format(DateValue(GCol.Text), "dd/MM/yyyy"))

        Else

        End If

    End Sub

    Public Sub HandleBusyConnection(ByVal rs As DataTable)
        With rs
            If ((.Columns.Count - 1) = -1) Then


            End If

        End With
    End Sub


#Region "Common Table Properties size in permanent storage"

#End Region

#Region "Common Routines to be called from multiple Classes"

#End Region

End Module

''' <summary>
''' Names of the database tables, so SQL text refers to each table through one constant.
''' </summary>
Public Module TableId

#Region "Declarations"
    Public Const T_USERS As String = "Users"
    Public Const T_DOMAINMASTER As String = "DomainMaster"
    Public Const T_DATASERVER As String = "DataServer"
    Public Const T_QUERYSTORE As String = "query_info_master"
    Public Const T_RPTARIGHTS As String = "ARights"
    Public Const T_RPTGROUPS As String = "RptGroups"
    Public Const T_RPTURIGHTS As String = "RptURights"
    Public Const T_RPTSTYLES As String = "RptStyles"
    Public Const T_USERMASTER As String = "UserMaster"
    Public Const T_USERRIGHTSMASTER As String = "UserRightsMaster"
    Public Const T_QUERY_COLUMNS As String = "query_columns"
    Public Const T_RPTBAND As String = "RptBand"
    Public Const T_RPTCOLUMN As String = "RptColumn"
    Public Const T_RPTCOMMENTS As String = "RptCommnets"
    Public Const T_RPTLEVEL As String = "RptLevel"
    Public Const T_RPTMAIN As String = "RptMain"
    Public Const T_RPTMIS_SUMMARY As String = "RptMIS_Summary"
    Public Const T_RPTPARA As String = "RptPara"
    Public Const T_RPTREQUEST As String = "RptRequest"
    Public Const T_RPTSTYLECONDITIONS As String = "RptStyleConditions"
#End Region

End Module
