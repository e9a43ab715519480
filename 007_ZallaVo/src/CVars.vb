''' <summary>
''' Holds one session's accounting-year and company context, plus the database name each functional
''' area uses, and moves that context between delimited setting strings, database rows and other
''' instances. ScatterUserDefaults splits the " ; "-joined year and company strings of a settings
''' row, while ScatterRsToObj reads the first row of a year or company table. Both year paths end in
''' AssignDefaultDatabases, so a blank database name falls back to dboSystem. CreateCopyOf seeds an
''' instance from a clsServer with an April-to-March year, and ServerSql builds the list and lookup
''' queries over the year and company tables. Clone, FullClone, CopyYearCompany and CopyObject copy
''' state between instances, differing in which fields they take and whether table names are
''' recomputed.
''' </summary>
Public Class CVars
    ''' <summary>
    ''' Spaces are part of the separator, so "2024 ; Main" splits into "2024" and "Main", but
    ''' "2024;Main" stays one field.
    ''' </summary>
    Const mySettingSep As String = " ; "
    '//Company Info
    Public PackageCode As clsServer.PackageCodeEnum
    Public PackageName As String
    Public dboUser As String
    Public dboSystem As String
    Public dboLog As String
    Public dboTemp As String
    Public dboTempReport As String
    Public dboTempProcess As String
    Public dboCustomer As String
    Public dboMaster As String
    Public dboAccount As String
    Public dboReport As String
    Public dboStock As String
    Public dboInward As String
    Public dboStockMIS As String

    ''' <summary>
    ''' Set from the mMode argument of Clone and FullClone, whose default is stmMode.stmNone.
    ''' </summary>
    Public Mode As Byte
    ''' <summary>
    ''' Copied by Clone but not by FullClone or either Copy method.
    ''' </summary>
    Public SettingList As String
    Public AccountingYear As Integer
    Public YearStartDate As Date
    Public YearEndDate As Date
    Public YearName As String
    Public YearLockDate As Date
    ''' <summary>
    ''' Holds only the database-name part of a year setting, in the order Master, Account, Stock,
    ''' Inward, Report, StockMIS, Temp, TempReport, TempProcess, joined with mySettingSep.
    ''' </summary>
    Public DatabaseNameList As String
    Public CompanyCode As Byte
    Public CompanyName As String
    Public CompanyShortName As String
    Public CompanyLockDate As Date

    ''' <summary>
    ''' The three colours are values built by RGB, which puts red in the low byte.
    ''' </summary>
    Public CompanyHiliteForeColor As Integer
    Public CompanyForeColor As Integer
    Public CompanyBackColor As Integer
    Public Cargo As String
    ''' <summary>
    ''' Authorisation and MathSign read only the first item, through late binding; New and
    ''' ScatterUserDefaults leave it empty.
    ''' </summary>
    Private mclnBooks As Collection
    Private tboYear As String
    ''' <summary>
    ''' Set by AssignTableNames and concatenated into the company queries of ServerSql.
    ''' </summary>
    Private tboCompany As String
    Private tboBook As String
    Private tboEDHead As String

#Region "Databases"
    ''' <summary>
    ''' Each database name is also its own key, and On Error Resume Next skips an Add whose key
    ''' already exists. So when dboMaster, dboAccount and dboSystem are all "Sys", "Sys" appears
    ''' once. With bAddTemp False, dboTemp and dboTempReport are left out, and dboTempProcess and
    ''' dboStockMIS are not added in either case.
    ''' </summary>
    Function clnDatabases(Optional ByVal bAddTemp As Boolean = True) As Collection
        Dim mCln As New Collection

        On Error Resume Next
        With mCln
            .Add(dboUser, dboUser)
            .Add(dboSystem, dboSystem)
            .Add(dboLog, dboLog)
            If bAddTemp = True Then
                .Add(dboTemp, dboTemp)
                .Add(dboTempReport, dboTempReport)
            End If
            .Add(dboCustomer, dboCustomer)
            .Add(dboMaster, dboMaster)
            .Add(dboAccount, dboAccount)
            .Add(dboReport, dboReport)
            .Add(dboStock, dboStock)
            .Add(dboInward, dboInward)
        End With
        Return mCln
    End Function

    ''' <summary>
    ''' Trim returns "" for Nothing as well as for spaces, so unset names also fall back to
    ''' dboSystem. dboUser, dboLog and dboCustomer are not touched here.
    ''' </summary>
    Private Sub AssignDefaultDatabases()
        If Trim(dboMaster) = "" Then dboMaster = dboSystem
        If Trim(dboAccount) = "" Then dboAccount = dboSystem
        If Trim(dboStock) = "" Then dboStock = dboSystem
        If Trim(dboInward) = "" Then dboInward = dboSystem
        If Trim(dboReport) = "" Then dboReport = dboSystem
        If Trim(dboStockMIS) = "" Then dboStockMIS = dboSystem
        If Trim(dboTemp) = "" Then dboTemp = dboSystem
        If Trim(dboTempReport) = "" Then dboTempReport = dboSystem
        If Trim(dboTempProcess) = "" Then dboTempProcess = dboSystem
    End Sub

#End Region

#Region "ScatterGather"
    Sub GatherUserSettings(Optional ByVal rs As DataRow = Nothing)
        Dim sBranchSetting As String = ""
        Dim sYearSetting As String = ""
        Dim sCompanySetting As String = ""
        Dim sReceiptBookSetting As String
        Dim sPaymentBookSetting As String
        Dim sJVBookSetting As String
        Dim sDrBookSetting As String
        Dim sCrBookSetting As String
        Dim sTradeBookSetting As String
        sCompanySetting = ""
        sReceiptBookSetting = ""
        sPaymentBookSetting = ""
        sJVBookSetting = ""
        sDrBookSetting = ""
        sCrBookSetting = ""
        sTradeBookSetting = ""

        On Error GoTo ErrLine
        ' With no row there is nothing to write, so the method returns before touching any column.
        If rs Is Nothing Then Exit Sub

        With rs
            .Item("SettingBranch") = sBranchSetting & ""
            .Item("SettingYear") = sYearSetting & ""
            .Item("SettingCompany") = sCompanySetting & ""
            .Item("SettingReceiptBook") = sReceiptBookSetting & ""
            .Item("SettingPaymentBook") = sPaymentBookSetting & ""
            .Item("SettingJVBook") = sJVBookSetting & ""
            .Item("SettingDebitBook") = sDrBookSetting & ""
            .Item("SettingCreditBook") = sCrBookSetting & ""
            .Item("SettingTradeBook") = sTradeBookSetting & ""
        End With

ExitLine:
        Exit Sub
ErrLine:
        ' When the error reporter returns True and gDebug is set, Resume retries the failing line;
        ' otherwise control leaves through ExitLine. The other handlers in this class follow the
        ' same pattern.
        If goSvr.ShowErrorContinue(Nothing, "CLASS:CVars_GatherUserSettings") = True Then
            If gDebug = True Then Resume
        End If
        Resume ExitLine

    End Sub

    Sub ScatterUserDefaults(Optional ByVal rs As DataRow = Nothing)
        Dim sBranchSetting As String = ""
        Dim sYearSetting As String = ""
        Dim sCompanySetting As String = ""
        Dim sReceiptBookSetting As String
        Dim sPaymentBookSetting As String
        Dim sJVBookSetting As String
        Dim sDrBookSetting As String
        Dim sCrBookSetting As String
        Dim sTradeBookSetting As String
        sCompanySetting = ""
        sReceiptBookSetting = ""
        sPaymentBookSetting = ""
        sJVBookSetting = ""
        sDrBookSetting = ""
        sCrBookSetting = ""
        sTradeBookSetting = ""

        On Error GoTo ErrLine
        ' Resume Next here lets a missing column or a DBNull value, which cannot be assigned to a
        ' String, leave that setting as "" instead of aborting.
        On Error Resume Next
        If Not rs Is Nothing Then
            With rs
                sBranchSetting = .Item("SettingBranch")
                sYearSetting = .Item("SettingYear")
                sCompanySetting = .Item("SettingCompany")
                sReceiptBookSetting = .Item("SettingReceiptBook")
                sPaymentBookSetting = .Item("SettingPaymentBook")
                sJVBookSetting = .Item("SettingJVBook")
                sDrBookSetting = .Item("SettingDebitBook")
                sCrBookSetting = .Item("SettingCreditBook")
                sTradeBookSetting = .Item("SettingTradeBook")
            End With
        End If

        On Error GoTo ErrLine
        Dim HoldSetting() As String
        HoldSetting = Split(sBranchSetting, mySettingSep)
        ReDim Preserve HoldSetting(15)

        ' The year setting holds year number, year name, start date, end date and lock date in
        ' fields 0 to 4, then nine database names in 5 to 13. Padding to 18 slots makes a shorter
        ' string yield Nothing rather than an index error.
        HoldSetting = Split(sYearSetting, mySettingSep)
        ReDim Preserve HoldSetting(17)

        ' A blank first field cannot convert to Integer, so control jumps to ErrLine and the
        ' company fields below are not read.
        AccountingYear = HoldSetting(0)
        YearName = HoldSetting(1)
        YearStartDate = CDate(HoldSetting(2))
        YearEndDate = CDate(HoldSetting(3))
        YearLockDate = CDate(HoldSetting(4))
        dboMaster = Trim(HoldSetting(5))
        dboAccount = Trim(HoldSetting(6))
        dboStock = Trim(HoldSetting(7))
        dboInward = Trim(HoldSetting(8))
        dboReport = Trim(HoldSetting(9))
        dboStockMIS = Trim(HoldSetting(10))
        dboTemp = Trim(HoldSetting(11))
        dboTempReport = Trim(HoldSetting(12))
        dboTempProcess = Trim(HoldSetting(13))

        ' Rebuilds the five-field year prefix, then keeps only the rest of sYearSetting after that
        ' many characters. For "2024 ; 2024-25 ; 1/4/2024 ; 31/3/2025 ; 31/3/2025 ; Mst ; Acc",
        ' DatabaseNameList becomes "Mst ; Acc". Math.Max gives "" when the setting is shorter than
        ' the prefix.
        Me.DatabaseNameList = HoldSetting(0) & mySettingSep & HoldSetting(1) & mySettingSep & _
                                HoldSetting(2) & mySettingSep & HoldSetting(3) & mySettingSep & _
                                HoldSetting(4) & mySettingSep

        DatabaseNameList = Microsoft.VisualBasic.Right(sYearSetting, Math.Max(0, Len(sYearSetting) - Len(DatabaseNameList)))

        ' Runs after the names are trimmed, so only fields that are blank after trimming take
        ' dboSystem.
        AssignDefaultDatabases()

        ReDim HoldSetting(0)
        ' Company setting layout: code, name, short name, lock date, then highlight, fore and back
        ' colours.
        HoldSetting = Split(sCompanySetting, mySettingSep)
        ReDim Preserve HoldSetting(15)
        ' Val gives 0 for a blank or non-numeric field; a value above 255 overflows the Byte and
        ' goes to ErrLine.
        CompanyCode = Val(HoldSetting(0))
        CompanyName = HoldSetting(1)
        CompanyShortName = HoldSetting(2)

        CompanyLockDate = MyMain.ReturnDateFromField(HoldSetting(3), "")

        ' Company 0 gets fixed colours instead of the stored fields 4 to 6.
        If CompanyCode = 0 Then
            CompanyHiliteForeColor = RGB(255, 255, 128)
            CompanyForeColor = RGB(255, 255, 255)
            CompanyBackColor = RGB(130, 160, 190)
        Else
            CompanyHiliteForeColor = Val(HoldSetting(4))
            CompanyForeColor = Val(HoldSetting(5))
            CompanyBackColor = Val(HoldSetting(6))
        End If

        ReDim HoldSetting(0)
        ReDim Preserve HoldSetting(15)

        ' While the collection is empty, Authorisation returns False and MathSign returns 0.
        mclnBooks = New Collection


ExitLine:
        Exit Sub
ErrLine:
        If goSvr.ShowErrorContinue(Nothing, "CLASS:CVars_ScatterUserDefaults") = True Then
            If gDebug = True Then Resume
        End If
        Resume ExitLine

    End Sub

#End Region

#Region "SetU"
    ''' <summary>
    ''' Only the first row is read, and sFieldName picks which group of fields it fills. Any other
    ''' name leaves the object unchanged, and an empty table resets that group instead.
    ''' </summary>
    Sub ScatterRsToObj(ByVal rs As DataTable, ByVal sFieldName As String, Optional ByVal mBookDescription As String = Nothing)
        Dim HoldSetting() As String
        Dim mSep As String = mySettingSep

        On Error GoTo ErrLine
        If rs.Rows.Count = 0 Then
            ScatterEmptyRsToObj(sFieldName)
            Exit Sub
        End If

        Select Case sFieldName
            Case "AccountingYear"
                ' Format with "@" turns the value into text first, so Val yields 0 for a null or
                ' non-numeric year.
                AccountingYear = Val(Format(rs.Rows(0)("AccountingYear"), "@"))
                ' The date is turned into a day-month-year string and converted back, so any time
                ' of day is dropped.
                YearStartDate = Format(rs.Rows(0)("StartDate"), "dd/MMM/yy")
                YearEndDate = Format(rs.Rows(0)("EndDate"), "dd/MMM/yy")
                YearLockDate = MyMain.ReturnDateFromField(rs.Rows(0)("YearLockDate"), "")
                ' Unlike the fields that append "", CStr fails on DBNull and sends control to
                ' ErrLine.
                YearName = CStr(rs.Rows(0)("YearName")).Trim()
                Me.DatabaseNameList = Trim(rs.Rows(0)("DatabaseNameList") & "")

                HoldSetting = Split(Me.DatabaseNameList, mSep)
                ' Eleven slots cover the nine names, so a shorter list gives Nothing, which Trim
                ' turns into "" for AssignDefaultDatabases to replace.
                ReDim Preserve HoldSetting(10)
                dboMaster = Trim(HoldSetting(0))
                dboAccount = Trim(HoldSetting(1))
                dboStock = Trim(HoldSetting(2))
                dboInward = Trim(HoldSetting(3))
                dboReport = Trim(HoldSetting(4))
                dboStockMIS = Trim(HoldSetting(5))
                dboTemp = Trim(HoldSetting(6))
                dboTempReport = Trim(HoldSetting(7))
                dboTempProcess = Trim(HoldSetting(8))

                AssignDefaultDatabases()

            Case "CompanyCode"
                ' A DBNull code or one above 255 cannot become a Byte and raises an error.
                CompanyCode = rs.Rows(0)("CompanyCode")
                CompanyName = Trim(rs.Rows(0)("CompanyName") & "")
                CompanyShortName = Trim(rs.Rows(0)("CompanyShortName") & "")
                ' CLng of "" fails, so a null colour column ends the method through ErrLine.
                CompanyHiliteForeColor = CLng(rs.Rows(0)("CompanyHiliteForeColor") & "")
                CompanyForeColor = CLng(rs.Rows(0)("CompanyForeColor") & "")
                CompanyBackColor = CLng(rs.Rows(0)("CompanyBackColor") & "")

        End Select


ExitLine:
        Exit Sub
ErrLine:
        If goSvr.ShowErrorContinue(Nothing, "CLASS:CVars_ScatterRsToObj_" & sFieldName) = True Then
            If gDebug = True Then Resume
        End If
        Resume ExitLine
    End Sub

    ''' <summary>
    ''' Called when the selected table has no rows; dates take the default Date value. Blanked
    ''' database names are not defaulted to dboSystem here.
    ''' </summary>
    Private Sub ScatterEmptyRsToObj(ByVal sFieldName As String)
        Dim dtDummy As Date
        Select Case sFieldName

            Case "AccountingYear"
                AccountingYear = 0
                YearStartDate = dtDummy
                YearEndDate = dtDummy
                dboMaster = ""
                dboAccount = ""
                dboInward = ""
                dboReport = ""
                dboStockMIS = ""
                dboTemp = ""
                dboTempReport = ""
                dboTempProcess = ""

            Case "CompanyCode"
                CompanyCode = 0
                CompanyName = ""
                CompanyShortName = ""
                ' These reset colours (yellow highlight, white text, grey back) differ from those
                ' set by New and ScatterUserDefaults.
                CompanyHiliteForeColor = RGB(255, 255, 0)
                CompanyForeColor = RGB(255, 255, 255)
                CompanyBackColor = RGB(128, 128, 128)

        End Select

    End Sub

    ''' <summary>
    ''' Must run before ServerSql builds "List_CompanyCode" or "GetCompanyInfo", since both
    ''' concatenate tboCompany. The name is looked up against dboSystem, so set dboSystem first.
    ''' </summary>
    Sub AssignTableNames()
        tboCompany = goSvr.GetTableName(dboSystem, "CompanyMaster", 0)
    End Sub

    ''' <summary>
    ''' Run in 2024, this gives AccountingYear 2024, 1 April 2024 to 31 March 2025, YearName "2024 -
    ''' 25", with both lock dates 100 days from now. The year is today's calendar year even before
    ''' April.
    ''' </summary>
    Sub CreateCopyOf(ByVal oSvr As clsServer)
        With oSvr
            dboUser = .dboUser
            dboSystem = .dboSystem
            dboLog = .dboLog
            dboTemp = .dboTemp
            dboTempReport = .dboTempReport
            dboTempProcess = .dboTempProcess

            CompanyCode = 0
            CompanyName = .MyCustomerName
            CompanyShortName = .MyCustomerShortName
            CompanyLockDate = Now.AddDays(100)
            AccountingYear = Year(Now)
            YearStartDate = "1/April/" & AccountingYear
            YearEndDate = "31/March/" & AccountingYear + 1
            ' Right on 2025 takes the last two characters, "25".
            YearName = CStr(AccountingYear) & " - " & Microsoft.VisualBasic.Right(AccountingYear + 1, 2)
            YearLockDate = CompanyLockDate

            Call AssignTableNames()
        End With
    End Sub

    ReadOnly Property MyName() As String
        Get
            MyName = TypeName(Me)
        End Get
    End Property

    ''' <summary>
    ''' Keys other than the two shown return "".
    ''' </summary>
    Function GetValue(ByVal sSett As String) As String
        Dim mRetString As String = ""

        Select Case sSett
            Case "AccountingYear" : mRetString = AccountingYear
            Case "CompanyCode" : mRetString = CompanyCode
        End Select
        GetValue = mRetString
    End Function

    Function GetPopTag(ByVal sSett As String) As String
        Dim mRetString As String = ""

        Select Case sSett
            Case "AccountingYear" : mRetString = "Accounting Year"
            ' The label for the company setting comes from the global gAliasCompany.
            Case "CompanyCode" : mRetString = gAliasCompany
        End Select
        GetPopTag = mRetString
    End Function

    Function SettingRecordset(ByVal mCn As OleDb.OleDbConnection, ByVal sListId As String, Optional ByVal vP1 As String = Nothing) As DataTable
        Dim rs As New DataTable
        Dim ds As New DataSet
        On Error GoTo ErrLine


ExitLine:
        SettingRecordset = rs
        Exit Function
ErrLine:
        ' This handler passes the connection to the error reporter; the others pass Nothing.
        If goSvr.ShowErrorContinue(mCn, "CLASS:CVars_SettingRecordset_List_" & sListId) = True Then
            If gDebug = True Then Resume
        End If
        Resume ExitLine

    End Function

    ''' <summary>
    ''' Returns "" for an unknown or empty id.
    ''' </summary>
    Function ServerSql(ByVal sId As String, Optional ByVal vP1 As String = Nothing, Optional ByVal vP2 As String = Nothing) As String
        Dim sSql As String = ""
        Dim sDisplay As String

        Select Case sId
            Case "List_AccountingYear"
                sDisplay = ", STR(AccountingYear,4) + ' - ' + " & ServerDateSQL("StartDate") & _
                                " + ' To ' + " & ServerDateSQL("EndDate") & " AS MyDisplay"

                ' Users who are not super users see only years from 1999 up to next calendar year;
                ' in 2024 that is 1999 through 2025.
                If Not goSvr.IsSuperUser Then
                    sSql = "SELECT *" & sDisplay & _
                                " FROM " & tboYear & _
                                " WHERE AccountingYear > 1998 " & _
                                "  AND AccountingYear <= " & Year(Now) + 1 & _
                                " ORDER BY AccountingYear"
                Else
                    sSql = "SELECT *" & sDisplay & " FROM " & tboYear & " ORDER BY AccountingYear"
                End If

            Case "List_EDHeadID"
                'This list has no relevance to the year or company setting,
                'so "List_EDHeadID" is used as the Id and not "AccountingYear"
                sDisplay = ", STR(EDHeadID) + ' - ' + EDHeadName AS MyDisplay"
                ' This query names its table directly instead of going through a tbo field.
                sSql = "SELECT * " & sDisplay & _
                            " FROM  EDHead " & _
                            " WHERE SlabEffected = True " & _
                            " ORDER BY EDHeadName"

            Case "List_CompanyCode"
                sDisplay = ", STR(CompanyCode,2) + ' - ' + CompanyName AS MyDisplay"
                sSql = "SELECT *" & sDisplay & _
                            " FROM " & tboCompany & _
                            " ORDER BY CompanyCode"


            Case "GetCompanyInfo"
                ' Filters on the current CompanyCode, so the code must be set before building the
                ' query.
                sSql = "SELECT * FROM " & tboCompany & " WHERE CompanyCode = " & CompanyCode

            Case ""

        End Select
        ServerSql = sSql
    End Function
#End Region

#Region "Clone"
    ''' <summary>
    ''' Copies every public field except Mode, which takes mMode, then recomputes tboCompany for the
    ''' copy. The copy keeps the empty book collection from New, and mBookDescription only labels
    ''' error reports.
    ''' </summary>
    Function Clone(Optional ByVal mBookDescription As String = "", Optional ByVal mMode As Byte = stmMode.stmNone) As CVars
        Dim mCVars As New CVars

        On Error GoTo ErrLine
        Dim sTemp As String
        If mBookDescription = "Receipt/Payment" Then sTemp = "Receipt" _
        Else sTemp = mBookDescription

        With mCVars
            .SettingList = SettingList
            .Mode = mMode
            .dboUser = dboUser
            .dboSystem = dboSystem
            .dboLog = dboLog
            .dboTemp = dboTemp
            .dboTempReport = dboTempReport
            .dboTempProcess = dboTempProcess
            .dboCustomer = dboCustomer
            .dboMaster = dboMaster
            .dboAccount = dboAccount
            .dboReport = dboReport
            .dboStock = dboStock
            .dboInward = dboInward
            .dboStockMIS = dboStockMIS

            .AccountingYear = AccountingYear
            .YearStartDate = YearStartDate
            .YearEndDate = YearEndDate
            .YearName = YearName

            .YearLockDate = YearLockDate
            .DatabaseNameList = DatabaseNameList
            .CompanyCode = CompanyCode
            .CompanyName = CompanyName
            .CompanyShortName = CompanyShortName
            .CompanyLockDate = CompanyLockDate
            .CompanyHiliteForeColor = CompanyHiliteForeColor
            .CompanyForeColor = CompanyForeColor
            .CompanyBackColor = CompanyBackColor
            .Cargo = Cargo
            .AssignTableNames()

        End With

        Clone = mCVars
ExitLine:
        Exit Function
ErrLine:
        If goSvr.ShowErrorContinue(Nothing, "CLASS:CVars__Clone_" & mBookDescription) = True Then
            If gDebug = True Then Resume
        End If
        Resume ExitLine

    End Function

    ''' <summary>
    ''' Copies the same fields as Clone except SettingList, and does not run AssignTableNames, so
    ''' the copy's tboCompany stays unset until AssignTableNames runs on it.
    ''' </summary>
    Function FullClone(Optional ByVal mMode As Byte = stmMode.stmNone) As CVars
        Dim mCVars As New CVars
        With mCVars
            .Mode = mMode
            .dboUser = dboUser
            .dboSystem = dboSystem
            .dboLog = dboLog
            .dboTemp = dboTemp
            .dboMaster = dboMaster
            .dboCustomer = dboCustomer
            .dboAccount = dboAccount
            .dboInward = dboInward
            .dboStockMIS = dboStockMIS
            .dboReport = dboReport
            .dboTempReport = dboTempReport
            .dboTempProcess = dboTempProcess
            .dboStock = dboStock
            .AccountingYear = AccountingYear
            .YearName = YearName
            .YearStartDate = YearStartDate
            .YearEndDate = YearEndDate
            .YearLockDate = YearLockDate
            .DatabaseNameList = DatabaseNameList
            .CompanyCode = CompanyCode
            .CompanyName = CompanyName
            .CompanyShortName = CompanyShortName
            .CompanyLockDate = CompanyLockDate
            .CompanyHiliteForeColor = CompanyHiliteForeColor
            .CompanyForeColor = CompanyForeColor
            .CompanyBackColor = CompanyBackColor
            .Cargo = Cargo
        End With
        FullClone = mCVars
    End Function

    ''' <summary>
    ''' Takes another instance's database names, year and company, but keeps this instance's
    ''' dboUser, dboLog, Mode and SettingList, and leaves table names as they are. A Nothing
    ''' argument raises an unhandled NullReferenceException.
    ''' </summary>
    Sub CopyYearCompany(ByVal CopyOfVar As CVars)
        Dim mCVars As CVars = CopyOfVar
        With mCVars
            dboSystem = .dboSystem
            dboTemp = .dboTemp
            dboMaster = .dboMaster
            dboCustomer = .dboCustomer
            dboAccount = .dboAccount
            dboInward = .dboInward
            dboStockMIS = .dboStockMIS
            dboReport = .dboReport
            dboTempReport = .dboTempReport
            dboTempProcess = .dboTempProcess
            dboStock = .dboStock

            AccountingYear = .AccountingYear
            YearName = .YearName
            YearStartDate = .YearStartDate
            YearEndDate = .YearEndDate
            YearLockDate = .YearLockDate
            DatabaseNameList = .DatabaseNameList
            CompanyCode = .CompanyCode
            CompanyName = .CompanyName
            CompanyShortName = .CompanyShortName
            CompanyLockDate = .CompanyLockDate
            CompanyHiliteForeColor = .CompanyHiliteForeColor
            CompanyForeColor = .CompanyForeColor
            CompanyBackColor = .CompanyBackColor
            Cargo = .Cargo

        End With

    End Sub

    ''' <summary>
    ''' Copies only year and company fields, then recomputes tboCompany from this instance's own
    ''' dboSystem.
    ''' </summary>
    Sub CopyObject(ByVal CopyOfVar As CVars)
        Dim mCVars As CVars = CopyOfVar
        With mCVars
            AccountingYear = .AccountingYear
            YearName = .YearName
            YearStartDate = .YearStartDate
            YearEndDate = .YearEndDate
            YearLockDate = .YearLockDate
            DatabaseNameList = .DatabaseNameList
            CompanyCode = .CompanyCode
            CompanyName = .CompanyName
            CompanyShortName = .CompanyShortName
            CompanyLockDate = .CompanyLockDate
            CompanyHiliteForeColor = .CompanyHiliteForeColor
            CompanyForeColor = .CompanyForeColor
            CompanyBackColor = .CompanyBackColor
            Cargo = .Cargo
            AssignTableNames()

        End With

    End Sub
#End Region

#Region "ReadOnly "
    ReadOnly Property Authorisation() As Boolean
        Get
            If mclnBooks.Count > 0 Then Authorisation = mclnBooks(1).Authorisation
        End Get
    End Property

    ''' <summary>
    ''' Clamps a date into the year. An unset Date has OADate 0 and means now. For a year of 1 April
    ''' 2024 to 31 March 2025, 10 January 2025 is returned as is, 15 May 2025 gives 31 March 2025,
    ''' and 1 January 2024 gives 1 April 2024.
    ''' </summary>
    ReadOnly Property DefaultYearToday(ByVal MyDate As Date) As Date
        Get
            If MyDate.ToOADate = 0 Then MyDate = Now
            If YearStartDate < MyDate Then
                If YearEndDate > MyDate Then
                    DefaultYearToday = MyDate
                Else
                    DefaultYearToday = YearEndDate
                End If
            Else
                DefaultYearToday = YearStartDate
            End If
        End Get
    End Property

    ReadOnly Property MathSign() As Integer
        Get
            If mclnBooks.Count > 0 Then MathSign = mclnBooks(1).MathSign
        End Get
    End Property

    ''' <summary>
    ''' Returns 0 when there are no books, otherwise MathSign of the first book.
    ''' </summary>
    ReadOnly Property MyMathSign() As Integer
        Get
            If mclnBooks.Count > 0 Then
                MyMathSign = 0
                MyMathSign = Me.MathSign
            End If
        End Get
    End Property

#End Region

#Region "Enumerating_Constants"

    Enum stmMode
        stmNone = 0
        stmAll = 1
    End Enum
#End Region

    ''' <summary>
    ''' Every instance starts with an empty book collection and default colours, so the properties
    ''' that read books can run before any settings are loaded.
    ''' </summary>
    Sub New()

        mclnBooks = New Collection
        CompanyHiliteForeColor = RGB(255, 255, 128)
        CompanyForeColor = RGB(255, 255, 255)
        CompanyBackColor = RGB(0, 128, 192)
    End Sub


End Class
