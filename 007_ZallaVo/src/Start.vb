' Shared helpers for a Windows Forms database front end. They build date literals and server-side
' date expressions for SQL Server or Access, chosen by gSvr. They also reformat and check dates
' and numbers typed into controls, split delimited strings, test whether files exist and time
' operations. The timers work as a pair: StartTimer stores GetTickCount in StartTime, and
' FinishTimer reports the interval and then restarts StartTime, so later calls give split times.
' Many helpers depend on goSvr for formats, titles, beeps and error display.
Option Strict Off
Option Explicit On
Module Start
    ''' <summary>
    ''' Counts how many times FinishTimer has run.
    ''' </summary>
    Dim NoOfTimeStop As Integer

    ''' <summary>
    ''' Writes the weekday name, after one leading space, into the label. It turns the label red
    ''' when the upper-cased name is SUNDAY and black otherwise.
    ''' </summary>
    Public Sub AssignDayOfDate(ByVal lbl As System.Windows.Forms.Label, ByVal dDate As Date)
        With lbl
            lbl.Text = " " & CStr(Format(dDate, "dddd"))
            If UCase(Format(dDate, "dddd")) = "SUNDAY" Then
                lbl.ForeColor = System.Drawing.Color.Red
            Else
                lbl.ForeColor = System.Drawing.Color.Black
            End If
        End With
    End Sub
    ''' <summary>
    ''' Beeps, then asks Yes/No with No as the default button, so pressing Enter declines. Only Yes
    ''' sets the result to True; any other answer leaves the default False. A blank title falls back
    ''' to goSvr.PackageName.
    ''' </summary>
    Public Function RemoveConfirmed(Optional ByVal sMess As String = "Want to Remove ?", Optional ByVal sTitle As String = "") As Boolean
        If sTitle = "" Then sTitle = goSvr.PackageName
        goSvr.BeepSound(1)
        If MsgBox(sMess, MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, sTitle) = MsgBoxResult.Yes Then
            RemoveConfirmed = True
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' Day 5 of March is written as '05/Mar/yyyy' for SQL Server or #Mar/05/yyyy# for Access; the
    ''' month is spelled as a name, not a number. Any other server type gets an empty string.
    ''' </summary>
    Public Function DateSQL(ByVal dDate As Date) As String
        DateSQL = ""
        If gSvr = SvrType.sMSSQL Then
            DateSQL = "'" & Format(dDate, "dd/MMM/yyyy") & "'"
        ElseIf gSvr = SvrType.sAccess Then
            DateSQL = "#" & Format(dDate, "MMM/dd/yyyy") & "#"
        End If
    End Function


    Public Function FieldDataType(ByVal FldType As Short) As Byte
        Dim FType As Byte
        Select Case FldType
        End Select
    End Function

    ''' <summary>
    ''' Same pattern as DateSQL but adds a 24-hour time, e.g. '05 Mar yyyy 14:30:00' for SQL Server.
    ''' </summary>
    Public Function LongDateSQL(ByVal dDate As Date) As String
        LongDateSQL = ""
        If gSvr = SvrType.sMSSQL Then
            LongDateSQL = "'" & Format(dDate, "dd MMM yyyy HH:mm:ss") & "'"
        ElseIf gSvr = SvrType.sAccess Then
            LongDateSQL = "#" & Format(dDate, "MMM/dd/yyyy HH:mm:ss") & "#"
        End If
    End Function

    ''' <summary>
    ''' Builds an expression that formats a column on the server to match goSvr.DisplayDateFormat.
    ''' For Access, the display format is passed unchanged to Access's Format function.
    ''' </summary>
    Public Function ServerDateSQL(ByVal sFieldName As String) As String
        ServerDateSQL = ""
        Dim sFormat, sFormatStyle As String
        sFormat = goSvr.DisplayDateFormat

        If gSvr = SvrType.sMSSQL Then
            ' Upper-casing makes the test ignore letter case. The leading letters choose the
            ' CONVERT style, and the char width cuts the result to the date part: dd/MMM gives 113
            ' in 11 chars, dd/MM gives 103 in 10, MMM gives 107 in 12, MM gives 101 in 10, and
            ' anything else gives 113 in 11.
            If UCase(Microsoft.VisualBasic.Left(sFormat, 5)) = "DD/MM" Then
                If UCase(Microsoft.VisualBasic.Left(sFormat, 6)) = "DD/MMM" Then
                    sFormatStyle = 113
                    sFormat = 11
                Else
                    sFormatStyle = 103
                    sFormat = 10
                End If
            Else
                If UCase(Microsoft.VisualBasic.Left(sFormat, 2)) = "MM" Then
                    If UCase(Microsoft.VisualBasic.Left(sFormat, 3)) = "MMM" Then
                        sFormatStyle = 107
                        sFormat = 12
                    Else
                        sFormatStyle = 101
                        sFormat = 10
                    End If
                Else
                    sFormatStyle = 113
                    sFormat = 11
                End If
            End If
            ' sFormat now holds the width, so a column OrdDate with display format dd/MM/yyyy
            ' yields CONVERT(char(10),OrdDate,103).
            ServerDateSQL = "CONVERT(char(" & sFormat & ")," & sFieldName & "," & sFormatStyle & ")"
        ElseIf gSvr = SvrType.sAccess Then
            ServerDateSQL = "Format(" & sFieldName & ", '" & sFormat & "')"
        End If
    End Function

    ''' <summary>
    ''' gclnFile is keyed by the trimmed file name. An existing entry is removed first because
    ''' Collection.Add raises an error on a duplicate key, so re-adding a file replaces it and moves
    ''' it to the end.
    ''' </summary>
    Public Sub AddToCreatedFileList(ByVal txtFileName As String, ByVal Id As Integer, ByVal Description As String)
        If InCollection(gclnFile, Trim(txtFileName)) Then gclnFile.Remove(Trim(txtFileName))
        ' The entry is tab-separated: file name, Id, description and the current time as hh:mm
        ' AM/PM.
        Dim sp As String = Trim(txtFileName) & vbTab & Id & vbTab & Trim(Description) & vbTab & Format(Now, "hh:mm  tt")

        gclnFile.Add(sp, Trim(txtFileName))
    End Sub

    ''' <summary>
    ''' GetComputerName fills a 255-space buffer with the name and its terminator. Trim drops the
    ''' unused trailing spaces, and the final -1 drops the terminator.
    ''' </summary>
    Public Function MyComputerName() As String
        Dim sInfo As String
        Dim lLen As Long
        Dim res As Long
        sInfo = Space(255)
        lLen = Len(sInfo)
        res = GetComputerName(sInfo, lLen)
        MyComputerName = Microsoft.VisualBasic.Left(sInfo, Len(Trim(sInfo)) - 1)
    End Function

    ''' <summary>
    ''' Uses the same buffer-and-trim steps as MyComputerName, here with GetWindowsDirectory.
    ''' </summary>
    Public Function MyWindowsDirectory() As String
        Dim sInfo As String
        Dim lLen As Long
        Dim res As Long
        sInfo = Space(255)
        lLen = Len(sInfo)
        res = GetWindowsDirectory(sInfo, lLen)
        MyWindowsDirectory = Microsoft.VisualBasic.Left(sInfo, Len(Trim(sInfo)) - 1)
    End Function

    ''' <summary>
    ''' Lists the first row's column names and values in message boxes, so an empty table only shows
    ''' "End Of File".
    ''' </summary>
    Public Sub ShowRecord(ByVal rs As DataTable, Optional ByVal sTitle As String = "Record Values")
        Dim I, J, iCtMax As Integer
        Dim K As Byte
        Dim sC(5), sP As String
        Dim df As DataColumn
        If rs.Rows.Count = 0 Then
            MsgBox("End Of File", , sTitle)
            Exit Sub
        End If
        K = 0
        For Each df In rs.Columns
            I = I + 1
            sC(K) = sC(K) & df.ColumnName & "    " & rs.Rows(0)(df).ToString & vbCrLf
            If I > 20 Then
                K = K + 1
                I = 0
            End If
        Next
        I = 0
        For I = 0 To 2
            ' Blank pages are skipped, and the title shows the page number against K + 1 pages.
            If Trim(sC(I)) <> "" Then MsgBox(sC(I), 0, sTitle & "  ( " & I + 1 & " of " & K + 1 & ")")
        Next
    End Sub

    Public Sub AlignEntryFilter(ByVal frm As System.Windows.Forms.Form, Optional ByVal sStyle As String = "Date", Optional ByVal MyId As Boolean = False, Optional ByVal CtrlExtraSize As Integer = 0)
    End Sub

    Public Sub AlignIOEntryControls(ByVal frm As System.Windows.Forms.Form, Optional ByVal ElaTopHeight As Single = 0)
    End Sub

    ''' <summary>
    ''' Returns True only for a non-blank name that Dir finds. A blank name returns False without a
    ''' message.
    ''' </summary>
    Public Function FileExists(ByVal mFileName As String, _
            Optional ByVal sTitle As String = "File Error", _
             Optional ByVal bGiveMessage As Boolean = True) As Boolean
        On Error GoTo Err_Trap
        FileExists = False
Try_Again:
        If Trim(mFileName) <> "" Then
            If Dir(mFileName) = "" Then
                If bGiveMessage Then
                    MsgBox(mFileName & " File does not exists", _
                            vbOKOnly, _
                            sTitle)
                End If
                Exit Function
            End If
            FileExists = True
        End If
        Exit Function
Err_Trap:
        If Err.Number = 71 Then ' Disk Drive not Loaded
            If bGiveMessage Then
                If MsgBox("Drive not Ready " & vbCrLf & "Do you want to Retry ... ", vbCritical + vbYesNo, _
                        sTitle) = vbYes Then
                    ' Resume Try_Again repeats the Dir check from the top. Answering No, or
                    ' running with bGiveMessage False, leaves the result False.
                    Resume Try_Again
                End If
            End If
        ElseIf Err.Number = 52 Then ' Bad File Name or Number
            If bGiveMessage Then
                If MsgBox(Err.Description & vbCrLf & "Do you want to Retry ... ", vbCritical + vbYesNo, _
                          sTitle) = vbYes Then
                    Resume Try_Again
                End If
            End If
        Else
            If bGiveMessage Then
                MsgBox(Err.Number & vbCrLf & Err.Description)
                goSvr.ShowError(Nothing, "Bas:Start_FileOpenError")
            End If
            FileExists = False
        End If
    End Function

    Public Sub GridTextToDate(ByVal GCol As System.Windows.Forms.DataGrid, Optional ByVal sDefaultDate As String = "1-Jan-1901")
        If IsDate(GCol.Text) Then
            Dim sFormat As String
            sFormat = Format(DateValue(GCol.Text), "dd/mm/yyyy")
            Dim cfrDate As Date = ConvertCTOD(sFormat)
        Else
        End If
    End Sub

    Public Sub HandleBusyConnection(ByVal rs As DataTable)
        With rs
            If Not rs.Columns.Count - 1 Then
            End If

        End With
    End Sub

    ''' <summary>
    ''' The divisor counts as zero when rounding to six decimals leaves nothing. For example,
    ''' 0.0000004 formats as ".000000", Val gives 0, and the function returns 0 instead of a huge
    ''' quotient.
    ''' </summary>
    Public Function ZeroDivision(ByVal n1 As Double, ByVal n2 As Double) As Double
        If Val(Format(n2, "#.000000")) = 0 Then
            ZeroDivision = 0
        Else
            ZeroDivision = (n1 / n2)
        End If
    End Function

    ''' <summary>
    ''' Adds 0.5 and truncates to round to whole seconds, then splits them into minutes and seconds.
    ''' For example, 125.6 becomes 126, which is shown as "2 : 06". Numeric strings such as
    ''' FinishTimer's formatted seconds are converted through late binding.
    ''' </summary>
    Public Function ConvertSecToMin(ByVal vTime As Object) As String
        Dim dNewTime As Object = Int(Int((vTime + 0.5)) / 60)
        Dim dSec As Integer = Int(Int((vTime + 0.5))) Mod 60
        ConvertSecToMin = Format(dNewTime, "#####0") & " : " & Format(dSec, "00")
    End Function

    Public Function DoNotValidate() As Integer
        GMessage("")
        Dim ctr As Control

        On Error Resume Next
        If TypeOf ctr Is ToolBar Then
        End If
    End Function

    ''' <summary>
    ''' GetTickCount counts milliseconds, so a gap of 1500 ticks reads "Time Elapsed : 1.5000  Sec".
    ''' The text is kept in LastTimeElapsed and also shown in ctrl when one is given.
    ''' </summary>
    Public Sub FinishTimer(Optional ByVal ctrl As Object = Nothing, Optional ByVal sString As Object = Nothing)
        FinishTime = GetTickCount()
        NoOfTimeStop = NoOfTimeStop + 1
        Dim sS As String
        If IsNothing(sString) Then
            sS = "Time Elapsed : "
        Else
            sS = sString & " : "
        End If
        sS = sS & Format(((FinishTime - StartTime) / 1000), "###0.0000") & "  Sec"
        LastTimeElapsed = sS

        ' The control is late bound; a control without Text or Refresh is skipped silently.
        On Error Resume Next
        If IsNothing(ctrl) Then
        Else
            ctrl.Text = sS
            ctrl.Refresh()
        End If
        On Error GoTo 0
        sS = ConvertSecToMin(Format(((FinishTime - StartTime) / 1000), "###.0000")) & "    m : ss"

        ' Restarting the clock here lets consecutive FinishTimer calls report split times without
        ' another StartTimer call.
        StartTime = GetTickCount()
    End Sub

    Public Sub GMessage(Optional ByVal sMess As String = "", Optional ByVal SendToLog As Boolean = False, Optional ByVal mEventSource As String = "", Optional ByVal mEventType As clsServer.EventTypeEnum = clsServer.EventTypeEnum.evtInformation)
        sMess = Trim(sMess)
    End Sub

    ''' <summary>
    ''' Indexing a Collection with a missing key raises an error. That error jumps to Not_Found,
    ''' which returns False; otherwise the preset True stands. VarType only forces the lookup.
    ''' </summary>
    Public Function InCollection(ByVal cll As Collection, ByVal sId As String) As Boolean
        InCollection = True
        On Error GoTo Not_Found
        Dim xX As Integer
        xX = VarType(cll(sId))
        On Error GoTo 0
        Exit Function
Not_Found:
        On Error GoTo 0
        InCollection = False
    End Function

    ''' <summary>
    ''' The Boolean result is stored as an Integer, so a valid date returns -1 and anything else
    ''' returns 0. Valid text is rewritten in goSvr.EntryDateFormat, and invalid text is cleared.
    ''' </summary>
    Public Function MyIsDate(ByVal ctrl As System.Windows.Forms.Control) As Integer
        MyIsDate = IsDate(ctrl.Text)
        If CBool(MyIsDate) = True Then ' Valid Date specification
            ctrl.Text = Format(DateValue(ctrl.Text), goSvr.EntryDateFormat)
        Else
            ctrl.Text = ""
        End If
    End Function

    Public Sub ValidateDTPickerDate(ByVal oDt As System.Windows.Forms.DateTimePicker, ByVal MinDate As Date, ByVal MaxDate As Date, ByVal DefaultDate As Date)
        On Error GoTo Err_Handler
        ' A Date left at Nothing holds the minimum value, so in that case the default becomes Now
        ' clamped into MinDate..MaxDate.
        If DefaultDate = Nothing Then DefaultDate = Minimum(MaxDate, Maximum(MinDate, Now))

        If (IsDBNull(oDt.Value)) Or Val(oDt.Value) = 0 Then
            oDt.Value = DefaultDate
            Exit Sub
        End If

        If IsDate(oDt.Value) = False Then
            oDt.Value = DefaultDate
            Exit Sub
        End If

        ' yyyyMMdd strings are fixed width, so comparing them as text orders by calendar day and
        ' ignores the time of day.
        If (Format(oDt.Value, "yyyyMMdd") > Format(MaxDate, "yyyyMMdd")) Then
            ' A value past the range is announced with a beep and a message, then replaced by the
            ' default.
            goSvr.BeepSound(1)
            GMessage(oDt.Value & " (" & Format(oDt.Value, goSvr.EntryDateFormat) & ") Should be <= " & Format(MaxDate, goSvr.EntryDateFormat))
            oDt.Value = DefaultDate
            Exit Sub
        End If
        If (Format(oDt.Value, "yyyyMMdd") < Format(MinDate, "yyyyMMdd")) Then
            goSvr.BeepSound(1)
            GMessage(oDt.Value & " (" & Format(oDt.Value, goSvr.EntryDateFormat) & ") Should be >= " & Format(MinDate, goSvr.EntryDateFormat))
            oDt.Value = DefaultDate
            Exit Sub
        End If
        Exit Sub

Err_Handler:
        ' Resume retries the failing line only when the error dialog allows continuing and gDebug
        ' is set.
        If goSvr.ShowErrorContinue(Nothing, "Bas:Start__ValidateDTPickerDate") Then
            If gDebug Then
                Resume
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads fixed positions. With "D", characters 1-2 are the day, 4-5 the month and 7-10 the
    ''' year; any other sFormat swaps the day and month positions. Day 05 and month 03 are rebuilt
    ''' as "05-March-yyyy" before the conversion to Date.
    ''' </summary>
    Public Function ConvertCTOD(ByVal sDateStr As String, Optional ByVal sFormat As String = "D") As Date
        ' Text that fails to parse skips the assignment, so the function returns the minimum Date,
        ' as it does for an empty string.
        On Error Resume Next
        Dim cfrDate As Date = Nothing

        If sDateStr = "" Then
            ConvertCTOD = cfrDate
            Exit Function
        End If

        If sFormat = "D" Then
            cfrDate = Mid(sDateStr, 1, 2) & "-" & _
                    MonthName(CInt(Mid(sDateStr, 4, 2))) & "-" & _
                   Mid(sDateStr, 7, 4)
        Else
            cfrDate = Mid(sDateStr, 4, 2) & "-" & _
                    MonthName(CInt(Mid(sDateStr, 1, 2))) & "-" & _
                    Mid(sDateStr, 7, 4)
        End If

        ConvertCTOD = cfrDate
    End Function

    ''' <summary>
    ''' Returns the n-th field, counting from 1, with defaults of a comma and n = 1. Fields are not
    ''' trimmed. For "a,b,c", n = 2 gives "b", n = 3 gives "c" and n = 4 gives "". With no delimiter
    ''' present, n = 1 returns the whole string and n &gt; 1 returns "".
    ''' </summary>
    Public Function ParseString(ByVal Search As String, Optional ByVal n As Object = Nothing, Optional ByVal Delimiter As Object = Nothing) As String
        Dim mDelimiter As String
        If IsNothing(Delimiter) Then Delimiter = ","
        If IsNothing(n) Then n = 1
        ParseString = Search
        ' Find Delimiter
        Dim i1, i2 As Long
        Dim lDelimLen As Long
        Dim i As Integer
        Dim lMax As Integer
        i1 = InStr(Search, Delimiter)
        If i1 <> 0 Then
            If n = 1 Then
                ParseString = Microsoft.VisualBasic.Left(Search, i1 - 1)
                Exit Function
            End If
            For i = 1 To n - 1
                i2 = InStr(CInt(i1) + 1, Search, Delimiter)
                ' No further delimiter means the text after i1 is the last field. That field is
                ' returned only when it is exactly the one asked for.
                If i2 = 0 Then 'last element
                    If i = n - 1 Then
                        ParseString = Microsoft.VisualBasic.Mid(Search, i1 + 1)
                    Else ' No of Sub String does not exist
                        ParseString = ""
                    End If
                    Exit Function
                End If
                ParseString = Microsoft.VisualBasic.Mid(Search, i1 + 1, i2 - i1 - 1)
                i1 = i2
            Next i
        ElseIf n > 1 Then
            ' no  Delimit
            ParseString = ""
            Exit Function
        End If
    End Function

    Public Sub StartTimer()
        StartTime = GetTickCount()
    End Sub

    ''' <summary>
    ''' Splits sStr into aA using a text (case-insensitive) delimiter match. For example, "a, b ,c"
    ''' gives "a", "b", "c". The first field is trimmed only when no delimiter occurs.
    ''' </summary>
    Public Sub StringToArray(ByVal sStr As String, ByRef aA() As String, Optional ByVal Delimiter As Object = Nothing)
        Dim iPrev, I, K As Integer
        Dim sS As String
        ReDim aA(0)
        If IsNothing(Delimiter) Then Delimiter = ","
        sS = sStr
        iPrev = InStr(1, sS, Delimiter, CompareMethod.Text)
        ' K doubles as a flag: it is non-zero when a delimiter was found, which makes the tail
        ' after the last delimiter get appended below.
        K = iPrev
        If iPrev <> 0 Then
            aA(0) = Microsoft.VisualBasic.Left(sS, iPrev - 1)
            I = iPrev + Len(Delimiter)
            iPrev = InStr(I, sS, Delimiter, CompareMethod.Text)
        Else
            aA(0) = Trim(sS)
        End If
        Do While iPrev <> 0
            K = UBound(aA) + 1
            ReDim Preserve aA(K)
            aA(K) = Trim(Mid(sS, I, iPrev - I))
            I = iPrev + Len(Delimiter)
            iPrev = InStr(I, sS, Delimiter, CompareMethod.Text)
        Loop
        If K <> 0 Then
            K = UBound(aA) + 1
            ReDim Preserve aA(K)
            aA(K) = Trim(Mid(sS, I, Len(sS) - I + 1))
        End If
    End Sub

    Public Sub TextChangeForCurrency(ByVal Text1 As System.Windows.Forms.TextBox, ByVal sFormat As String)
        ' Setting Text raises TextChanged again, so the static flag stops the handler from
        ' re-entering itself. The caret position is saved and restored around the reformat.
        Static bBusy As Integer
        Dim iPos As Integer
        If bBusy Then
            Exit Sub
        End If
        bBusy = True
        iPos = Text1.SelectionStart
        Text1.Text = Format(Text1.Text, sFormat)
        Text1.SelectionStart = iPos
        bBusy = False
    End Sub

    ''' <summary>
    ''' Has its own static guard, separate from the one in TextChangeForCurrency.
    ''' </summary>
    Public Sub TextChangeForDate(ByVal Text1 As System.Windows.Forms.TextBox, ByVal sFormat As String)
        Static bBusy As Integer
        Dim iPos As Integer
        If bBusy Then
            Exit Sub
        End If
        bBusy = True
        iPos = Text1.SelectionStart
        Text1.Text = Format(Text1.Text, sFormat)
        Text1.SelectionStart = iPos
        bBusy = False
    End Sub

    ''' <summary>
    ''' Late bound, so it works on any control that has Text and the selection properties.
    ''' </summary>
    Public Sub MarkAllText(ByVal Ctl As Object)
        Ctl.SelectionStart = 0
        Ctl.SelectionLength = Len(Ctl.Text)
    End Sub
    ''' <summary>
    ''' Compares late bound; on a tie, both Maximum and Minimum return Q2.
    ''' </summary>
    Public Function Maximum(ByVal Q1 As Object, ByVal Q2 As Object) As Object
        If Q1 > Q2 Then Maximum = Q1 Else Maximum = Q2
    End Function
    Public Function Minimum(ByVal Q1 As Object, ByVal Q2 As Object) As Object
        Minimum = IIf(Q1 < Q2, Q1, Q2)
    End Function
    ''' <summary>
    ''' When the text is a plain number, it is replaced by its Val, which drops leading zeros. For
    ''' example, "007" and its Val 7 both pad to "00000007", so "7" is returned. "A1" pads to
    ''' "000000A1" against "00000000", so it stays "A1". The result is upper-cased.
    ''' </summary>
    Public Function PadSpace(ByVal s As Object, Optional ByVal MaxLen As Integer = 8) As String
        PadSpace = ""
        If Trim(s) <> "" And Right("0000000000" & Val(s), MaxLen) = Right("0000000000" & Trim(s), MaxLen) Then
            s = Val(s)
        Else
        End If
        Return UCase(s)
    End Function

    ''' <summary>
    ''' Repeats PF PL times; a zero or negative count gives "".
    ''' </summary>
    Public Function Replicate(ByVal PF As String, ByVal PL As Integer) As String
        Dim I As Integer
        Replicate = ""
        If PL > 0 Then
            For I = 1 To PL
                Replicate = Replicate & PF
            Next I
        End If
        Exit Function
    End Function

    ''' <summary>
    ''' Clears goSvr.HadError and shows the form behind a wait cursor and message. Errors during
    ''' loading are swallowed. If loading set HadError, the form is closed; otherwise it stays
    ''' shown.
    ''' </summary>
    Public Sub ShowForm(ByVal frm As System.Windows.Forms.Form, Optional ByVal ModalType As Object = Nothing)
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        GMessage(" Wait Loading The Form ... ")
        goSvr.HadError = False
        On Error Resume Next
        frm.Show()
        System.Windows.Forms.Cursor.Current = Cursors.Default
        GMessage()
        If Not goSvr.HadError Then
            frm.Show()
            Exit Sub
        End If
        goSvr.HadError = False
        frm.Close()
    End Sub

    ''' <summary>
    ''' Shows the interval from the last StartTime and FinishTime without changing them, then
    ''' appends sString when one is given.
    ''' </summary>
    Public Sub ShowTime(ByVal C As System.Windows.Forms.Control, Optional ByVal sString As Object = Nothing)
        C.Text = Format(((FinishTime - StartTime) / 1000), "####0.0000") & " Secs   " & IIf(IsNothing(sString), "", sString)
        C.Refresh()
    End Sub


End Module
