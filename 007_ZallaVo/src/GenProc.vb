' Shared helper routines for the forms: conversion between month names and two-digit numbers,
' string joining and UNION ALL assembly for SQL text, one canned rate query, enabling and
' date-range setup for groups of controls, a folder picker, toolbar and combo loading, and
' per-user spool file cleanup. The routines keep no state of their own; they read settings from
' goSvr (login computer, user id, entry date format) and report errors through
' goSvr.ShowErrorContinue. With Option Strict Off, several routines take Object arguments and call
' members on them by late binding, so a wrong control type fails only at run time.
Option Strict Off
Option Explicit On 
Imports DevExpress.XtraEditors
Module GenProc

    '+++++++++++++++++++++++++++++++++++
    Public Function IMonth(ByVal CMonth As String) As String

        ' Starts empty so any name outside the twelve gives "". UCase makes the match ignore case,
        ' so "march" and "March" both give "03".
        IMonth = ""
        Select Case UCase(CMonth)
            Case "JANUARY"
                IMonth = "01"
            Case "FEBRUARY"
                IMonth = "02"
            Case "MARCH"
                IMonth = "03"
            Case "APRIL"
                IMonth = "04"
            Case "MAY"
                IMonth = "05"
            Case "JUNE"
                IMonth = "06"
            Case "JULY"
                IMonth = "07"
            Case "AUGUST"
                IMonth = "08"
            Case "SEPTEMBER"
                IMonth = "09"
            Case "OCTOBER"
                IMonth = "10"
            Case "NOVEMBER"
                IMonth = "11"
            Case "DECEMBER"
                IMonth = "12"
        End Select

    End Function


    '+++++++++++++++++++++++++++++++++++
    Public Function CMonth(ByVal IMonth As Integer) As String

        ' Inverse of IMonth, but it returns the name in upper case; any number outside 1 to 12,
        ' such as 0 or 13, gives "".
        CMonth = ""
        Select Case IMonth
            Case 1
                CMonth = "JANUARY"
            Case 2
                CMonth = "FEBRUARY"
            Case 3
                CMonth = "MARCH"
            Case 4
                CMonth = "APRIL"
            Case 5
                CMonth = "MAY"
            Case 6
                CMonth = "JUNE"
            Case 7
                CMonth = "JULY"
            Case 8
                CMonth = "AUGUST"
            Case 9
                CMonth = "SEPTEMBER"
            Case 10
                CMonth = "OCTOBER"
            Case 11
                CMonth = "NOVEMBER"
            Case 12
                CMonth = "DECEMBER"
        End Select

    End Function

    ''' <summary>
    ''' The name is built from the computer and user so each user on each computer has a separate
    ''' spool file in the startup folder, with spaces removed; computer "PC 1" and user "ab" give
    ''' "tmpNorverex_PC1_ab.txt". DeleteTempSpoolFiles finds the file through this name, so changing
    ''' the pattern leaves older files behind.
    ''' </summary>
    Public Function GetUniqueSpoolFileName() As String
        Dim sPath As String
        sPath = Application.StartupPath
        GetUniqueSpoolFileName = sPath & "\" & _
            "tmpNorverex_" & Replace(goSvr.LoginComputer & "_" & goSvr.UserId, " ", "") & ".txt"
    End Function

    Public Function BrowseForFolder(ByVal hwndOwner As Long, ByVal sPrompt As String) As String
        Dim iNull As Integer
        Dim lpIDList As Long
        Dim lResult As Long
        Dim sPath As String = ""
        Dim udtBI As BrowseInfo

        ' A zero ID list means no folder was chosen, and the result is then the empty string.
        lpIDList = SHBrowseForFolder(udtBI)

        If lpIDList Then
            ' The buffer is filled with 260 spaces so SHGetPathFromIDList has room to write the
            ' path. The ID list is freed with CoTaskMemFree straight after, because the shell
            ' allocates it for the caller.
            sPath = Space$(260)
            lResult = SHGetPathFromIDList(lpIDList, sPath)
            CoTaskMemFree(lpIDList)
            ' The API ends the path with a null character; everything from the first null onward
            ' is cut, so "C:\Data" plus nulls and spaces becomes "C:\Data".
            iNull = InStr(sPath, vbNullChar)
            If iNull Then sPath = Left$(sPath, iNull - 1)
        End If

        BrowseForFolder = sPath

    End Function

    Public Sub DiableEntryControls(ByVal bDisable As Boolean, ByVal ParamArray oCtrlArray() As Control)
        Dim lngC As Integer
        Dim Ctrl As Control
        ' Every control passed gets Enabled set to the opposite of bDisable. With no controls
        ' UBound is -1 and the loop does nothing.
        For lngC = 0 To UBound(oCtrlArray)
            Ctrl = oCtrlArray(lngC)
            Ctrl.Enabled = Not (bDisable)
        Next
    End Sub

    Public Function ServerSql(ByVal sId As String, ByVal tbo As String, Optional ByVal vP1 As Object = Nothing, Optional ByVal vP2 As Object = Nothing) As String
        Dim sSqlCommand As String = ""
        ' Only the "LATESTRATE" id builds SQL; any other id returns the empty string. The id is
        ' matched without regard to case.
        Select Case UCase(sId)
            Case "LATESTRATE"
                ' Rows are filtered to the date in vP2 and grouped per scrip. The closing rate is
                ' read from the last 12 characters of the largest e_MaxDateRate string and cast to
                ' money, so that column's text must end in a 12-character rate.
                sSqlCommand = "SELECT A.ScripCode, " & DateSQL(vP2) & " AS TrxDate, MAX(A.TrxDate) AS LastTrxDate, " & _
                    "CAST(RIGHT(MAX(A.e_MaxDateRate),12) AS money) AS ClosingMarketRate" & _
                    " FROM " & tbo & " AS A" & _
                    " WHERE A.TrxDate = " & DateSQL(vP2) & _
                    " GROUP BY A.ScripCode"
        End Select
        Return (sSqlCommand)
    End Function

    Public Function JoinString(ByVal X As String, ByVal y As String, ByVal sJoin As String) As String
        ' Blankness is tested on the trimmed text, but the untrimmed text is returned.
        ' ("a","b",",") gives "a,b"; ("  ","b",",") gives "b"; ("a","",",") gives "a".
        If Trim(X) <> "" Then
            If Trim(y) <> "" Then
                JoinString = X & sJoin & y
            Else
                JoinString = X
            End If
        Else
            JoinString = y
        End If
    End Function

    Public Function SQLUnion(ByVal X As String, ByVal y As String) As String
        If Trim(X) <> "" Then
            If Trim(y) <> "" Then
                ' Each side is put in parentheses unless its trimmed text already starts with "(".
                ' So "SELECT 1" and "(SELECT 2)" give "(SELECT 1) UNION ALL (SELECT 2)". Calls can
                ' be chained to union many queries, and a blank side is dropped.
                If (Left(Trim(X), 1) <> "(") Then X = "(" & X & ")"
                If (Left(Trim(y), 1) <> "(") Then y = "(" & y & ")"
                SQLUnion = X & " UNION ALL " & y
            Else
                SQLUnion = X
            End If
        Else
            SQLUnion = y
        End If
    End Function

    Public Sub DefineScale(ByVal MyPic As PictureBox, ByVal sWidth As Single, ByVal sHeight As Single)
        With MyPic
        End With
    End Sub

    Public Function GetToolBarWidth(ByVal tbr As ToolBar) As Single
        Return tbr.Width + 300
    End Function

    Public Sub GiveInvalidRangeMessage(ByVal dtDate As Date)
    End Sub

    Public Sub ClearMinMaxDate(ByVal ParamArray dtCtrl() As Object)
        Dim dt As Object
        For Each dt In dtCtrl
            With dt
                ' Each element must expose MinDate, MaxDate, DisplayFormat and Format, since the
                ' calls are late bound. The date strings are converted when they are assigned.
                .MinDate = "1/JAN/1801" : .MaxDate = "1/JAN/2199"
                .DisplayFormat = goSvr.EntryDateFormat
                .Format = goSvr.EntryDateFormat
            End With
        Next
    End Sub

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Function DateHasExpired(ByVal ParamArray dtCtrl() As Object) As Boolean
        Dim dt As Object
        ' The type of the first element decides how all elements are read: as DateTimePicker
        ' values or as dates. At least one argument is needed, because dtCtrl(0) is read.
        If TypeOf dtCtrl(0) Is System.Windows.Forms.DateTimePicker Then
            For Each dt In dtCtrl
                ' yyyyMMdd strings sort in the same order as the dates they stand for, so a plain
                ' string comparison finds any date later than the fixed cutoff. The first such
                ' date shows the message and returns True; otherwise the result is False.
                If Format(dt.Value, "yyyyMMdd") > Format(#12/31/2010#, "yyyyMMdd") Then
                    MsgBox("Corruption detected in System Registry")
                    DateHasExpired = True
                    Exit Function
                End If
            Next dt
        Else
            For Each dt In dtCtrl
                If Format(dt, "yyyyMMdd") > Format(#12/31/2010#, "yyyyMMdd") Then
                    MsgBox("Corruption detected in System Registry")
                    DateHasExpired = True
                    Exit Function
                End If
            Next dt
        End If
    End Function

    '+++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Function dataScroller(ByVal rs As OleDb.OleDbDataReader, ByVal sAction As String)
        Dim oResult As Object = New Object

        Cursor.Current = Cursors.WaitCursor
        ' Any error jumps to L1, so the wait cursor set just above is always put back to the
        ' default.
        On Error GoTo L1
        Select Case sAction
            Case "FIRST" : rs.Read()
            Case "PREV"
            Case "PREVPAGE"
            Case "NEXTPAGE"
            Case "NEXT"
            Case "LASE"
        End Select
L1:
        Cursor.Current = Cursors.Default

    End Function 'dataScroller

    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub GiveMeFocus(ByVal frm As System.Windows.Forms.Form)
        ' The form is matched by Name, not by reference, so another open form with the same Name
        ' also counts as active.
        If Not (System.Windows.Forms.Form.ActiveForm Is Nothing) Then
            If System.Windows.Forms.Form.ActiveForm.Name = frm.Name Then
                frm.Focus()
            End If
        Else
            If Not System.Windows.Forms.Form.ActiveForm Is Nothing Then
                If System.Windows.Forms.Form.ActiveForm.Name = frm.Name Then
                    frm.Focus()
                End If
            End If
        End If

    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub RequeryRecordset(ByVal dboName As String, ByVal IsReadOnly As Boolean, ByVal ParamArray mrs() As String)
        Dim mCnFrom As OleDb.OleDbConnection
        Dim x As Integer
        ' On error, ShowErrorContinue decides what happens. If it returns True and gDebug is set,
        ' Resume runs the failing statement again; otherwise control goes to KExit, so the
        ' connection is still closed.
        On Error GoTo ErrRoutine

        goCn.SetConnectionProperties(mCnFrom, goSvr.dboSystem, gSvr)
        For x = 0 To UBound(mrs)
        Next
KExit:
        CloseConnection(mCnFrom)
        Exit Sub
ErrRoutine:
        If goSvr.ShowErrorContinue(mCnFrom, "BAS:GeneralProcess_RequeryRecordset") Then
            If gDebug Then Resume
        End If
        Resume KExit

    End Sub

    Public Sub CopyFieldsRs2Rs(ByVal mMode As Byte, ByVal rsParent As System.Data.DataTable,
                ByVal rs As System.Data.DataTable, Optional ByVal sExcludeFieldList As String = "",
                Optional ByVal sUserIdField As String = "UserId", Optional ByVal sAbsentFieldList As String = "")
    End Sub

    Public Sub SwapValues(ByRef v1 As Object, ByRef v2 As Object)
        Dim vTemp As Object
        ' After the call v1 is never greater than v2: (5, 3) becomes (3, 5), while equal values
        ' are left alone. The comparison is late bound, so both arguments must be comparable
        ' types.
        If v1 > v2 Then
            vTemp = v1
            v1 = v2
            v2 = vTemp
        End If
    End Sub

    Public Sub AlignEntryFormControls(ByVal frm As Form, Optional ByVal bLoadChild As Boolean = False, Optional ByVal MyFrmName As String = "")
    End Sub

    Public Sub AlignDisplayFormControls(ByVal frm As Form, ByVal MaxLevel As Byte)
    End Sub

    Public Sub DataBoundControls(ByVal frm As Form, ByVal rs As DataTable, ByVal fldname As String, Optional ByVal IsReadOnly As Boolean = False)
    End Sub

    Public Sub DataSaveControls(ByVal frm As Form, ByVal rs As DataTable, Optional ByVal IsReadOnly As Boolean = False)
    End Sub

    Public Sub LoadToolBarButton(ByVal tbrBar As ToolBar, ByVal btnKey As String, ByVal btnStyle As ToolBarButtonStyle, ByVal sToolTipText As String)
        Dim tbrButton As ToolBarButton
        tbrButton = New ToolBarButton
        ' The button is added to the bar first and then set up; its key is stored in Tag.
        tbrBar.Buttons.Add(tbrButton)
        tbrButton.Tag = btnKey
        tbrButton.Style = btnStyle
        tbrButton.ToolTipText = sToolTipText
    End Sub

    Public Sub ShowADODBProperties(Optional ByVal mCn As OleDb.OleDbConnection = Nothing, Optional ByVal rs As DataTable = Nothing, Optional ByVal fld As DataColumn = Nothing)
    End Sub

    Public Sub ShowADOObjectProperties(Optional ByVal oObj As Object = Nothing)
    End Sub

    Public Sub LoadMultiColumnPop(ByVal popMultiColumn As System.Windows.Forms.ComboBox)
        Dim aCurrencyName() As String
        Dim aCurrencyMultiColumn(,) As String
        Dim aCurrencyInFactorMultiColumn(,) As String
        ' The list to load is chosen by the combo's Tag, without regard to case, so Tag must be
        ' set or ToString fails.
        Select Case UCase(popMultiColumn.Tag.ToString)
            Case "DBBACKEND"
                ' ReDim to 4 gives five slots, 0 to 4, one for each back-end name.
                ReDim aCurrencyName(4)
                aCurrencyName(0) = "MSAccess97"
                aCurrencyName(1) = "MSAccess2000"
                aCurrencyName(2) = "SQLServer6.5"
                aCurrencyName(3) = "SQLServer7.0"
                aCurrencyName(4) = "SQLServer2000"

                With popMultiColumn
                    .Items.AddRange(aCurrencyName)
                    .ItemHeight = 130
                End With

            Case "DISPLAYCURRENCYNAME", "CURRENCYNAME"

                ' Three rows of four columns: column 0 is the name, column 1 the rate, column 2 is
                ' left empty, and column 3 is the display text built from the name and the rate.
                ReDim aCurrencyMultiColumn(2, 3) '(row,column)
                aCurrencyMultiColumn(0, 0) = "Rupees" : aCurrencyMultiColumn(0, 1) = "1" : aCurrencyMultiColumn(0, 3) = "Rupees  (1)"
                aCurrencyMultiColumn(1, 0) = "Dollars" : aCurrencyMultiColumn(1, 1) = "45" : aCurrencyMultiColumn(1, 3) = "Dollars  (45)"
                aCurrencyMultiColumn(2, 0) = "Pound" : aCurrencyMultiColumn(2, 1) = "60" : aCurrencyMultiColumn(2, 3) = "Pound  (60)"

                With popMultiColumn
                End With

            Case "DISPLAYCURRENCYINFACTOR", "CURRENCYINFACTOR"

                ' ReDim to 7 gives rows 0 to 7; rows 0 to 6 are filled, each with the unit name,
                ' its multiplier and a "multiplier - name" label.
                ReDim aCurrencyInFactorMultiColumn(7, 3) '(row,column)
                aCurrencyInFactorMultiColumn(0, 0) = "One" : aCurrencyInFactorMultiColumn(0, 1) = "1" : aCurrencyInFactorMultiColumn(0, 3) = "1 - One"
                aCurrencyInFactorMultiColumn(1, 0) = "Tens" : aCurrencyInFactorMultiColumn(1, 1) = "10" : aCurrencyInFactorMultiColumn(1, 3) = "10 - Tens"
                aCurrencyInFactorMultiColumn(2, 0) = "Hundreds" : aCurrencyInFactorMultiColumn(2, 1) = "100" : aCurrencyInFactorMultiColumn(2, 3) = "100 - Hundreds"
                aCurrencyInFactorMultiColumn(3, 0) = "Thousands" : aCurrencyInFactorMultiColumn(3, 1) = "1000" : aCurrencyInFactorMultiColumn(3, 3) = "1000 - Thousands"
                aCurrencyInFactorMultiColumn(4, 0) = "Lacs" : aCurrencyInFactorMultiColumn(4, 1) = "100000" : aCurrencyInFactorMultiColumn(4, 3) = "100000 - Lacs"
                aCurrencyInFactorMultiColumn(5, 0) = "Millions" : aCurrencyInFactorMultiColumn(5, 1) = "1000000" : aCurrencyInFactorMultiColumn(5, 3) = "1000000 - Millions"
                aCurrencyInFactorMultiColumn(6, 0) = "Crores" : aCurrencyInFactorMultiColumn(6, 1) = "10000000" : aCurrencyInFactorMultiColumn(6, 3) = "10000000 - Crores"

                With popMultiColumn
                End With

        End Select

    End Sub

    Public Function GetArrayElement(ByVal sStr As String, ByVal iElement As Integer, Optional ByVal Delimiter As String = ",") As String
        Dim arrStr() As String
        ' If the index is out of range, the assignment fails and is skipped, so the function
        ' returns Nothing. ("a,b,c", 1) gives "b"; ("a,b,c", 5) gives Nothing.
        On Error Resume Next
        arrStr = Split(sStr, Delimiter)
        GetArrayElement = arrStr(iElement)
    End Function

    '+++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub DeleteTempSpoolFiles()
        Dim sFileName As String
        On Error GoTo Errhand
        sFileName = GetUniqueSpoolFileName()
        ' Dir returns "" when the file does not exist, so Kill is only tried on a file that is
        ' there.
        If Dir(sFileName, vbNormal) <> "" Then
            Kill(sFileName)
        End If
        Exit Sub
Errhand:
        ' The file name is added to the error context. When the handler does not retry, Resume
        ' Next skips the failing statement and the routine then exits.
        If goSvr.ShowErrorContinue(Nothing, "BAS:GeneralProcess_DeleteTempSpoolFiles_" & sFileName) Then
            If gDebug Then Resume
        End If
        Resume Next
    End Sub

End Module
