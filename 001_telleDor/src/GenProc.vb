' Shared helpers for the forms: converting between month names and two-digit month numbers,
' joining text and SQL fragments, naming and deleting a per-user spool file, browsing for a folder
' through shell calls, and small utilities for control state, date ranges and toolbar buttons.
' Most functions are stateless and build their result only from their arguments. The spool and
' date helpers read settings from the global goSvr, and the error handlers pass failures to
' goSvr.ShowErrorContinue. DeleteTempSpoolFiles removes exactly the path that
' GetUniqueSpoolFileName builds, so both depend on the same naming rule.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Data.OleDb
Module GenProc

    'Purpose : This functions returns the equivalent numeric
    '          value of the month.
    Function IMonth(ByVal CMonth As String) As String

        Dim iMonth_Renamed As String

        iMonth_Renamed = ""
        ' UCase makes the match case-insensitive, so "march" and "March" both give "03". Any other
        ' text, including an empty string, returns "".
        Select Case UCase(CMonth)

            Case "JANUARY"
                iMonth_Renamed = "01"

            Case "FEBRUARY"
                iMonth_Renamed = "02"

            Case "MARCH"
                iMonth_Renamed = "03"

            Case "APRIL"
                iMonth_Renamed = "04"

            Case "MAY"
                iMonth_Renamed = "05"

            Case "JUNE"
                iMonth_Renamed = "06"

            Case "JULY"
                iMonth_Renamed = "07"

            Case "AUGUST"
                iMonth_Renamed = "08"

            Case "SEPTEMBER"
                iMonth_Renamed = "09"

            Case "OCTOBER"
                iMonth_Renamed = "10"

            Case "NOVEMBER"
                iMonth_Renamed = "11"

            Case "DECEMBER"
                iMonth_Renamed = "12"

        End Select

        IMonth = iMonth_Renamed

    End Function

    'Purpose : This functions returns the character string
    '          equivalent of the numeric month value passed.
    Function CMonth(ByVal IMonth As Integer) As String

        Dim cMonth_Renamed As String

        cMonth_Renamed = ""

        ' Values outside 1 to 12, including 0, return "". Because the names are upper case,
        ' IMonth(CMonth(n)) gives back n as two digits, e.g. 7 gives "JULY", which gives "07".
        Select Case IMonth

            Case 1
                cMonth_Renamed = "JANUARY"

            Case 2
                cMonth_Renamed = "FEBRUARY"

            Case 3
                cMonth_Renamed = "MARCH"

            Case 4
                cMonth_Renamed = "APRIL"

            Case 5
                cMonth_Renamed = "MAY"

            Case 6
                cMonth_Renamed = "JUNE"

            Case 7
                cMonth_Renamed = "JULY"

            Case 8
                cMonth_Renamed = "AUGUST"

            Case 9
                cMonth_Renamed = "SEPTEMBER"

            Case 10
                cMonth_Renamed = "OCTOBER"

            Case 11
                cMonth_Renamed = "NOVEMBER"

            Case 12
                cMonth_Renamed = "DECEMBER"

        End Select

        CMonth = cMonth_Renamed

    End Function

    'Purpose : This functions returns the Unique Spool File Name
    '          to Avoid Multiuser File Share Error
    Function GetUniqueSpoolFileName() As String

        ' Spaces are removed from the login computer and user id, so each computer and user pair
        ' gets its own file in the startup folder. For example, computer "PC 1" and user "u01"
        ' give a name ending in "_PC1_u01.txt".
        GetUniqueSpoolFileName = System.Windows.Forms.Application.StartupPath & "\tmpNorverex_" & VB.Replace(goSvr.LoginComputer & "_" & goSvr.UserId, " ", "") & ".txt"

    End Function

    Function BrowseForFolder(ByVal hwndOwner As Long, ByVal sPrompt As String) As String

        Dim iNull As Integer
        Dim lpIDList As Long
        Dim lResult As Long
        Dim sPath As String = ""

        Dim udtBI As BrowseInfo

        ' A result of 0 means no folder was chosen, and an empty string is then returned.
        lpIDList = SHBrowseForFolder(udtBI)

        If lpIDList <> 0 Then
            'get the path from the ITEMIDLIST
            lResult = SHGetPathFromIDList(lpIDList, sPath)
            ' The shell allocates the item id list, so it is freed only after the path has been
            ' read from it.
            Call CoTaskMemFree(lpIDList)

            ' The text is cut at its first null character so that only the path remains.
            iNull = InStr(sPath, vbNullChar)
            If iNull Then
                sPath = Left(sPath, iNull - 1)
            End If
        End If
        BrowseForFolder = sPath

    End Function

    Sub DateControlKeyDown(ByVal ctrlDate As Date, ByRef KeyCode As Integer, ByVal Shift As Integer)
    End Sub

    ''' <summary>
    ''' Each control passed gets Enabled = Not bDisable, so passing True disables all of them.
    ''' </summary>
    Sub DiableEntryControls(ByVal bDisable As Boolean, ByVal ParamArray oCtrlArray() As Control)
        Dim i As Integer
        Dim oCtrl As Control

        ' If no controls are passed, UBound is -1 and the loop does not run.
        For i = 0 To VB.UBound(oCtrlArray)
            oCtrl = oCtrlArray(i)
            oCtrl.Enabled = Not bDisable
        Next i
    End Sub

    ''' <summary>
    ''' A side counts as blank after trimming. If either side is blank, the other is returned
    ''' unchanged with no separator. ("A","B",", ") gives "A, B", and ("A"," ",", ") gives "A".
    ''' </summary>
    Function JoinString(ByVal X As String, ByVal y As String, ByVal sJoin As String) As String

        If VB.Trim(X) <> "" Then
            If VB.Trim(y) <> "" Then
                JoinString = X & sJoin & y
            Else
                JoinString = X
            End If
        Else
            JoinString = y
        End If

    End Function

    ''' <summary>
    ''' Blank sides follow the same rule as JoinString. When both sides are present, each is wrapped
    ''' in brackets unless its trimmed text already starts with "(". The result is joined with UNION
    ''' ALL, which keeps duplicate rows. "SELECT 1" and "(SELECT 2)" give "(SELECT 1) UNION ALL
    ''' (SELECT 2)".
    ''' </summary>
    Function SQLUnion(ByVal X As String, ByVal y As String) As String

        If VB.Trim(X) <> "" Then
            If VB.Trim(y) <> "" Then
                If VB.Left(VB.Trim(X), 1) <> "(" Then
                    X = "(" & X & ")"
                End If
                If VB.Left(VB.Trim(y), 1) <> "(" Then
                    y = "(" & y & ")"
                End If
                SQLUnion = X & " UNION ALL " & y
            Else
                SQLUnion = X
            End If
        Else
            SQLUnion = y
        End If

    End Function

    Function GetToolBarWidth(ByVal tbr As ToolBar) As Single

        Dim sTbrWidth As Single

        sTbrWidth = tbr.Width

        ' Returns the toolbar width plus a fixed 300, as a Single.
        GetToolBarWidth = sTbrWidth + 300

    End Function

    ''' <summary>
    ''' The objects are late-bound under Option Strict Off. Each must expose MinDate, MaxDate,
    ''' DisplayFormat and Format, or a runtime error is raised.
    ''' </summary>
    Sub ClearMinMaxDate(ByVal ParamArray dtCtrl() As Object)

        Dim oDate As Object

        For Each oDate In dtCtrl
            oDate.MinDate = "1/JAN/1801"
            oDate.MaxDate = "1/JAN/2199"
            oDate.DisplayFormat = goSvr.EntryDateFormat
            oDate.Format = goSvr.EntryDateFormat
        Next

    End Sub

    ''' <summary>
    ''' The type of dtCtrl(0) decides how every item is read. If it is a DateTimePicker, each item's
    ''' Value is compared; otherwise each item is formatted directly. With no arguments, reading
    ''' dtCtrl(0) raises an error.
    ''' </summary>
    Function DateHasExpired(ByVal ParamArray dtCtrl() As Object) As Boolean

        Dim oDate As Object

        If TypeOf dtCtrl(0) Is DateTimePicker Then
            For Each oDate In dtCtrl
                ' Fixed-width "yyyyMMdd" strings sort in date order, so "20110101" > "20101231" is
                ' true. The first later date shows the message, returns True and stops the loop.
                ' If no date is later, the result stays False.
                If VB.Format(oDate.Value, "yyyyMMdd") > VB.Format(#12/31/2010#, "yyyyMMdd") Then
                    VB.MsgBox("Corruption detected in System Registry")
                    DateHasExpired = True
                    Exit For
                End If
            Next
        Else
            For Each oDate In dtCtrl
                If VB.Format(oDate, "yyyyMMdd") > VB.Format(#12/31/2010#, "yyyyMMdd") Then
                    VB.MsgBox("Corruption detected in System Registry")
                    DateHasExpired = True
                    Exit For
                End If
            Next
        End If


    End Function

    Function dataScroller(ByVal rs As OleDbDataReader, ByVal sAction As String) As Object

        dataScroller = New Object
        ' errL1 is reached both by normal fall-through and on error, so the wait cursor is reset
        ' either way.
        Cursor.Current = Cursors.WaitCursor

        On Error GoTo errL1

        Select Case sAction
            Case "FIRST"
                ' "FIRST" moves the reader to its first row. The returned value is always a new,
                ' empty Object.
                rs.Read()
            Case "PREV"
            Case "PREVPAGE"
            Case "NEXTPAGE"
            Case "NEXT"
            Case "LASE"
        End Select

errL1:
        Cursor.Current = Cursors.Default

    End Function

    'Purpose : - This function when passed a form as an argument
    '            gives focus to this form if the parent form is active
    '            or if another child has focus.

    Sub GiveMeFocus(ByVal frm As Form)

        ' Focus is given only when a different form, compared by Name rather than by reference, is
        ' active.
        If Form.ActiveForm IsNot Nothing Then
            If Form.ActiveForm.Name <> frm.Name Then
                frm.Focus()
            End If
        Else
            If Form.ActiveForm IsNot Nothing Then
                If Form.ActiveForm.Name = frm.Name Then
                    frm.Focus()
                End If
            End If
        End If

    End Sub

    'Purpose : - This subgoutine creates and populates the passed
    '            array of recordsets.
    Sub RequeryRecordset(ByVal dboName As String, ByVal IsReadOnly As Boolean, ByVal ParamArray mrs() As String)

        Dim Count As Integer
        Dim Connection As New OleDbConnection()

        On Error GoTo RequeryErrors
        ' The connection is set up from goSvr.DataPath and gSvr through goCn.
        goCn.SetConnectionProperties(Connection, goSvr.DataPath, gSvr)
        For Count = 0 To VB.UBound(mrs)
        Next

' This point is reached on success and through Resume from the handler, so the connection is
' closed in both cases.
ExitRequery:
        CloseConnection(Connection)
        Exit Sub

RequeryErrors:

        ' If ShowErrorContinue returns True and gDebug is set, Resume retries the failing
        ' statement. Every other path goes to cleanup.
        If goSvr.ShowErrorContinue(Connection, "BAS:GeneralProcess_RequeryRecordset") Then
            If gDebug Then
                Resume
            Else
                Resume ExitRequery
            End If
        Else
            Resume ExitRequery
        End If

    End Sub


    Sub SwapValues(ByRef v1 As Object, ByRef v2 As Object)

        Dim v As Object


        ' The values are compared late-bound, and afterwards v1 <= v2. (5,3) becomes (3,5), and
        ' equal values are left as they are.
        If v1 > v2 Then
            v = v1
            v1 = v2
            v2 = v
        End If

    End Sub

    'Purpose : Add a New Toolbar button at Run-Time.
    Sub LoadToolBarButton(ByVal tbrBar As ToolBar, ByVal btnKey As String, ByVal btnStyle As ToolBarButtonStyle, ByVal sToolTipText As String)

        Dim tbrButton As New ToolBarButton

        ' The button is added first and configured afterwards. The property changes still apply
        ' because tbrButton refers to the same instance.
        tbrBar.Buttons.Add(tbrButton)
        tbrButton.Tag = btnKey
        tbrButton.Style = btnStyle
        tbrButton.ToolTipText = sToolTipText

    End Sub

    'Purpose : This procedure is called for loading PopMulticolumn
    Sub LoadMultiColumnPop(ByVal popMultiColumn As ComboBox)

        Dim sPopArray(,) As String
        Dim bPopArray() As String
        Dim iPopArray(,) As Object

        ' The combo's Tag, compared in upper case, chooses which list is built.
        Select Case UCase(popMultiColumn.Tag)

            Case "DBBACKEND"
                ' ReDim (4) gives indices 0 to 4, so five entries are added in order.
                ReDim bPopArray(4)
                bPopArray(0) = "MSAccess97"
                bPopArray(1) = "MSAccess2000"
                bPopArray(2) = "SQLServer6.5"
                bPopArray(3) = "SQLServer7.0"
                bPopArray(4) = "SQLServer2000"
                With popMultiColumn
                    .Items.AddRange(bPopArray)
                    .ItemHeight = 130
                End With

            Case "DISPLAYCURRENCYNAME", "CURRENCYNAME"
                ReDim sPopArray(2, 3)
                sPopArray(0, 0) = "Rupees"
                sPopArray(0, 1) = "1"
                sPopArray(0, 3) = "Rupees  (1)"
                sPopArray(1, 0) = "Dollars"
                sPopArray(1, 1) = "45"
                sPopArray(1, 3) = "Dollars  (45)"
                sPopArray(2, 0) = "Pound"
                sPopArray(2, 1) = "60"
                sPopArray(2, 3) = "Pound  (60)"
                With popMultiColumn
                End With

            Case "DISPLAYCURRENCYINFACTOR", "CURRENCYINFACTOR"
                ReDim iPopArray(7, 3)
                iPopArray(0, 0) = "One"
                iPopArray(0, 1) = "1"
                iPopArray(0, 3) = "1 - One"
                iPopArray(1, 0) = "Tens"
                iPopArray(1, 1) = "10"
                iPopArray(1, 3) = "10 - Tens"
                iPopArray(2, 0) = "Hundreds"
                iPopArray(2, 1) = "100"
                iPopArray(2, 3) = "100 - Hundreds"
                iPopArray(3, 0) = "Thousands"
                iPopArray(3, 1) = "1000"
                iPopArray(3, 3) = "1000 - Thousands"
                iPopArray(4, 0) = "Lacs"
                iPopArray(4, 1) = "100000"
                iPopArray(4, 3) = "100000 - Lacs"
                iPopArray(5, 0) = "Millions"
                iPopArray(5, 1) = "1000000"
                iPopArray(5, 3) = "1000000 - Millions"
                iPopArray(6, 0) = "Crores"
                iPopArray(6, 1) = "10000000"
                iPopArray(6, 3) = "10000000 - Crores"
                With popMultiColumn
                End With

        End Select

    End Sub

    Function GetArrayElement(ByVal sStr As String, ByVal iElement As Integer, Optional ByVal Delimiter As String = ",") As String

        Dim sArray() As String

        ' An index past the end raises an error that is skipped, so the function returns Nothing
        ' instead of failing. ("a,b,c",1) gives "b", and ("a,b",5) gives Nothing.
        On Error Resume Next
        sArray = Split(sStr, Delimiter)
        GetArrayElement = sArray(iElement)

    End Function

    Sub DeleteTempSpoolFiles()

        Dim sFile As String

        On Error GoTo ErrL0

        sFile = GetUniqueSpoolFileName()

        ' Dir returns "" when the file does not exist, so Kill runs only on an existing file.
        If Dir(sFile) <> "" Then
            Kill(sFile)
        End If

        Exit Sub

ErrL0:
        ' The file name is added to the error context. Resume Next continues after the failing
        ' statement, while debug mode retries that statement.
        If goSvr.ShowErrorContinue(Nothing, "BAS:GeneralProcess_DeleteTempSpoolFiles_" & sFile) Then
            If gDebug Then
                Resume
            Else
                Resume Next
            End If
        Else
            Resume Next
        End If

    End Sub
End Module
