Option Strict Off
Option Explicit On
Imports System.Data.OleDb

Public Class clsServer

#Region "Enumerated Constants"

    'ENUM displays the types of events that get recorded thru LogEvent
    Enum EventTypeEnum
        evtInformation  'Basic information
        evtWarning      'Error trapped
        evtError        'Error not trapped
        evtDelete       'A record was deleted
        evtAdd          'A record was added
        evtEdit         'A record was edited
        evtUser         'User authentication (login, logout)
        evtPrint        'A report or label was printed
        evtDebugSteps
        evtDataMaintainance
        evtBackup
        evtReplication
        ''' <summary>
        ''' evtUBound is an alias of the last member, value 11. Move it when adding an event
        ''' type so it stays the highest value.
        ''' </summary>
        evtUBound = evtReplication
    End Enum

    'PackageCode's displays the Norverex Packages that will be considered for deciding the diff aspects of user access r/w between different packages eg UAdmin, UserMgr Norverex Client
    'It will be used for a combination of Package & User to decide rights.
    Enum PackageCodeEnum
        pcXYZAdmin = 1 'corresponds to User field in tblPackage
        pcUserManager = 2
        pcXYZReporter = 3
    End Enum

    ' ENUM displays the SQL Server names that can be in use.
    Enum svrServerName
        ''' <summary>
        ''' These values, 0 to 10, are matched as literal numbers in ReadEXECommand, GetTBOName
        ''' and GetTableName (Access 0, SQL Server 1, Vfp 4, SQL Express 9). Reordering the
        ''' members changes which back end a number selects.
        ''' </summary>
        svrAccess
        svrSQLServer
        svrSybase
        svrOracle
        svrVfp
        svrMysql
        svrXML
        svrDOSfp
        svrExcel
        svrSQLExpress
        svrDB2

    End Enum

    'ENUM displays the names of security modes possible with this application
    Enum SecurityModeEnum
        secReadOnly = 0
        secReadWrite
    End Enum

    'ENUM displays the different installation folders that can be used for NT.
    Enum svrFolder
        svrFolderDomain = 0
        svrFolderPublicRpt
        svrFolderMyRpt
        svrFolderComingRpt
        svrFolderAvailableRpt
    End Enum
    'ENUM displays the different user types.
    Enum svrUserType
        svrSysAdmin = 0
        svrAdmin
        svrUser
    End Enum

    Enum eFunkeyType
        geOnlyNum = 1
        geNumdotcom = 2
        geNumdotPlusmin = 3
        geNumdotPlusmincom = 4
        ''' <summary>
        ''' geNumCom takes the value 5, one above the previous member.
        ''' </summary>
        geNumCom
    End Enum
    Enum PivotArea
        p_None = 0
        p_RowArea = 1
        p_ColArea = 2
        p_FilterArea = 3
        p_DataArea = 4
    End Enum

#End Region

#Region "Top Level Properties"
    ' The version of this setup - can never be changed.
    Public ReadOnly Property AppVersion() As String
        Get
            ' Reading this property also sets CurrentVersion to 1.00.
            CurrentVersion = CDec("1.00")
            ' An empty format string returns the product version text as it is.
            AppVersion = Format(Application.ProductVersion, "")
        End Get
    End Property

    Public gPrintmode As Integer
    Public RptId As String
    Public DataPath As String
    Public ExSvrName As String
    Public Query As String
    Public MyParaFile As String
    Public myQuery As String
    Public File As String
    Public sdate As String
    Public EDate As String
    Public CompShort As String
    Public dboCompanyShortName As String
    Public MyQueryFile As String
    Public myMainQuery As String
    Public top As String
    Public NItem As String
    Public MyDelFlag As String
    Public Run_Cur As String
    Public FormatTyp As String
    Public ExName As String
    Public DoNotBeep As Boolean
    Public SyncWithGroup As Boolean
    Public IsSuperUser As Boolean
    Public Usernm As String
    Public SendMailFile As String
    Public Smptservername As String
    Public DomainID As String  ' if logged in thru domain will get filled this way

    Public NC_ParaS As String
    Public NC_CountS As Integer

    Public ParaS() As String
    Public ParaValS() As String

    Public instance As String

    Public NC_ParaN As String     ''Taken for a dynamic parameter name = ID, Year, Month etc
    Public NC_CountN As Integer    ''No Of Parameter

    Public ParaN() As String
    Public ParaValN() As String

    Public NC_ParaD As String     ''Taken for a dynamic parameter name = ID, Year, Month etc
    Public NC_CountD As Integer    ''No Of Parameter

    Public ParaD() As String
    Public ParaValD() As String

    ' The color for all open MDI forms.
    Public MDIColor As Byte

    ' The Bad error flag - true if there was an error otherwise false.
    Public HadError As Boolean
    'This will be the error number in case of error required.
    Public ErrorDescription As String
    Public i As Integer

    ' The various ways in which the package suite can be used.
    Public PackageCode As PackageCodeEnum 'secSysAdmin = 0, secFullAccess, secRepReports, secOrderEntry
    ' The name of the package suite
    Public PackageName As String

#End Region

#Region "Company Level Properties"
    ' This property is used to give the pool for all the sub levels to return a value.
    ' Database/System/Report names for the company database and reports

    Public MyCustomerCode As String
    Public MyCustomerName As String
    Public MyCustomerShortName As String
    Public CurrentVersion As Decimal
    Public CountryName As String
    Public MyBackColor As Long

#End Region

#Region "Default Forms Level Properties"
    ' The application's default Database Name that needs to be saved.
    Public dboUser As String
    Public dboSystem As String
    Public dboReport As String
    Public dboLog As String
    Public dboTemp As String
    Public dboTempReport As String
    Public dboTempProcess As String
    Public dboYear As String
    Public dboMonth As String
    Public dboMonthName As String
    Public dboYearMonthID As String

#End Region

#Region "Options Level Properties"
    'These variables decide how events are recorded within this console
    Public EnableLog As Boolean
    Public LogFileName As String
    Public LogMemorySize As Integer 'Max size of file in bytes
    Public LogEventsList As String 'List of string separated by ";" giving the events to be logged
    'activities which have to be logged

#End Region

#Region "Database Level Properties"
#End Region

#Region "User Level Properties"
    ' The User group for the user currently logged in.

    Public UserGroupId As String
    Public UserGroupName As String
    Public GroupSecurityMode As SecurityModeEnum
    ' The user id for the current user logged in.
    Public UserId As Integer
    Public UserName As String
    Public UserFullName As String

    ' The password for the current user logged in.
    Public UserPassword As String

    ' The NT folder from which the current user has been started.
    Public HomeDirectory As String

    ' The computer at which this user has logged in.
    Public LoginComputer As String

    ' The last date/time at which this user logged in.
    Public LastLogInTime As DateTime

    ' The last date/time at which this user logged out.
    Public LastLogOutTime As DateTime

    ' The forecolor that is selected in taskbar for highlighting the background
    ' of all fields when on focus.
    Public UserHiliteForecolor As Long

    ' The forecolor in which data is be displayed in a form for this user.
    Public UserForecolor As Long

    ' The backcolor in which background is be displayed in a form for this user.
    Public UserBackcolor As Long

    ' The date format in which dates are displayed in the reports.
    Public DisplayDateFormat As String

    ' The date format in which dates are entered in the reports.
    Public EntryDateFormat As String

    ' The currency in which all the currencies are shown in the reports.
    ' Used to convert all rowws of right currency column to one currency
    ' to total them up.
    Public DisplayCurrencyName As String

    ' The multiplier used to convert the currecny.
    Public DisplayCurrencyMultFactor As Double

    ' The factor used to divide to convert amount in units, hundreds, thousands etc.
    ' Used to convert all rows to one amount in factor to total them up.
    Public DisplayCurrencyInFactor As Long

    Public CurrencyMultiplier As Double

    Public CompanyCode As String

    Public CompanyName As String

    ' Display Thousand Separators after every three digits from left of decimal.
    Public ThousandSeparator As Boolean

    ' Display the Footer Header of the treeview in the reports.
    Public DisplayTotal As Boolean

    ' Display a running balance in all reports.
    Public DisplayRunBalance As Boolean

    ' For each Key column in report, display columns in the report.
    Public DisplayDetailColumns As Boolean

    ' For each table in report, display key and audit columns
    ' FromUserId, ToUserID, Dateofin, Dateofout for audit and
    ' primary key columns in reports.
    Public DisplayAuditColumns As Boolean

    ' Refresh report's display when grouping or expanding and collapasing is done.
    Public RefreshDisplay As Boolean

    ' Related to gle of user.itm. always used report is for that user. columns ar pk ad auditcolum..if rptItm.ownerUsrId = user.usrId
    Public AlwaysUsedReport As Boolean

#End Region

#Region "Report Design Level Properties"
#End Region

#Region "Permanent global variables to class"

    ' Enable/disable the options currently enabled/disabled in the user's tblUserGroup.
    ' This contains all attributes of the user in the current user group.
    ' Properties relating to Logging.
    Public EventTitle As String
    Public LogToMemory As Boolean
    Public LogToFile As Boolean
    Public LogToDatabase As Boolean
    Public LogEventsError As String
    Public LogEnabled As Boolean
    Public Cargo As String
    Public DesktopResolution As String
    'This flag will be used to indicate whether logging has been initialized or not
    'When a new console is launched, this flag will be set to false by the console. But
    'when the user lauches another console that is automatically logged in, then events that
    'were previously logged have to be ignored and the flag has to be set to true
    ''When this class is created, the flag is set to false and monitored/reset thereafter by the console
    ''to ensure events are logged only once.
    Private LogLineCount As Integer
    Private EventLineId As Integer
    Private LogStartTime As System.DateTime
    Private LogFinishTime As System.DateTime
    Private LogStartSec As Double
    Private LogFinishSec As Double
    Private CurrentProcedure As String

    ' Table related to package (licenses package).
    Private tboPackage As String

    ' Table related to user and user group (users, usergroup).
    Private tboUserGroup As String
    Private tboUserMaster As String

    ' Table related to user for a particular package
    Private tboUserPackage As String

#End Region

#Region "Collection object to store errors when Connection is not provided"
    Private coll As Collection
    Private sObj As String
#End Region

    ''' <summary>
    ''' Looks up "[Key" without regard to case and returns the trimmed text after it, up to the
    ''' next "]". Returns "" when the key is absent. The first match wins, and a key that is the
    ''' start of a longer key also matches that longer one.
    ''' </summary>
    Private Function ReadCommandParameter(ByVal sCommand As String, ByVal sSearch As String) As String
        Dim i As Integer
        Dim sTemp As String = ""

        ReadCommandParameter = ""
        sSearch = UCase("[" & sSearch)
        sTemp = sCommand
        i = InStr(UCase(sTemp), sSearch)
        If i > 0 Then
            ' Extract just the command followed by sSearch.
            i = i + Len(sSearch) + 1
            sTemp = Mid(sTemp, i, Len(sTemp) - i + 1)
            i = InStr(sTemp, "]")
            ' Without a closing "]" the value runs to the end of the command line.
            If i > 0 Then sTemp = Left(sTemp, i - 1)
            ' A literal "App.Path" in any case is replaced by Application.StartupPath,
            ' keeping whatever follows it.
            i = InStr(UCase(sTemp), UCase("App.Path"))
            If i > 0 Then
                i = i + Len("App.Path")
                sTemp = System.Windows.Forms.Application.StartupPath & Mid(sTemp, i, Len(sTemp) - i + 1)
            End If
            ReadCommandParameter = Trim(sTemp)
        End If

    End Function

    ' Read the command argument passed when the console is launched and set them in properties.
    Public Sub ReadEXECommand(ByRef mySvr As Byte)

        Dim sCommand, sTemp As String
        Dim sPathFile As String = ""
        Dim j As Integer


        Dim sPara As String

        Dim mySvrInt As Byte

        ' mySvr is only the starting back end. A BackEnd key overrides it, and the change is
        ' not written back to the caller.
        mySvrInt = mySvr

        ' An empty command line falls back to the last line of the settings file. Every key
        ' below is read from that one string.
        sCommand = Command()
        If Trim(sCommand) = "" Then sCommand = ReadSysCommand()

        ' Read path from command line. if given then
        sTemp = ReadCommandParameter(sCommand, "BackEnd")
        ' BackEnd is read before Path because the Path branch picks its handling from
        ' mySvrInt. The value also sets the shared gSvr used by GetTableName and GetTBOName.
        If sTemp <> "" Then
            gSvr = Val(sTemp)
            mySvrInt = gSvr
        End If
        ' Read path from command line. if given then
        sTemp = ReadCommandParameter(sCommand, "Path")
        If sTemp <> "" Then
            ' Only back ends 0, 1, 4 and 9 take the path. Back ends 2, 3 and any other value
            ' leave dboSystem and AppPath as they were. These case numbers must match
            ' svrServerName.
            Select Case mySvrInt
                Case 9     'svrSQLExpress
                    dboSystem = sTemp
                    AppPath = sTemp
                Case 0      'svrAccess
                    ' sPathFile is empty, so AddFilePathName returns the trimmed path
                    ' unchanged.
                    sTemp = AddFilePathName(sTemp, sPathFile)
                    dboSystem = sTemp
                    AppPath = dboSystem
                Case 1          'svrSQLServer
                    dboSystem = sTemp
                    AppPath = dboSystem
                Case 2      'svrSybase
                Case 3      'svrOracle
                Case 4      'svrVfp
                    dboSystem = sTemp
                    AppPath = dboSystem
            End Select

        End If
        ' Read path from command line. if given then
        sTemp = ReadCommandParameter(sCommand, "RptId")
        If sTemp <> "" Then
            ' Each key sets both the instance field and an App* value. New copies the App*
            ' values, so an instance created later starts with what was read here.
            RptId = sTemp
            AppRptId = sTemp
        End If
        ' Read path from command line. if given then
        sTemp = ReadCommandParameter(sCommand, "SDate")
        If sTemp <> "" Then
            sdate = sTemp
            AppSDate = sTemp
        End If
        ' Read path from command line. if given then
        sTemp = ReadCommandParameter(sCommand, "EDate")
        If sTemp <> "" Then
            EDate = sTemp
            AppEDate = sTemp
        End If
        ' Read path from command line. if given then
        sTemp = ReadCommandParameter(sCommand, "DataPath")
        If sTemp <> "" Then
            DataPath = sTemp
            AppDataPath = sTemp
        End If
        ' Read path from command line. if given then
        sTemp = ReadCommandParameter(sCommand, "Query")
        If sTemp <> "" Then
            Query = sTemp
            AppQuery = sTemp
        End If
        ' Read path from command line. if given then
        sTemp = ReadCommandParameter(sCommand, "File")
        If sTemp <> "" Then
            File = sTemp
            AppFile = sTemp
        End If
        ' Read path from command line. if given then
        sTemp = ReadCommandParameter(sCommand, "Run_Cur")
        If sTemp <> "" Then
            AppRun_Cur = sTemp
            Run_Cur = sTemp
        End If
        ' Read path from command line. if given then
        sTemp = ReadCommandParameter(sCommand, "MyPara")
        If sTemp <> "" Then
            ' Remove the first and the last character (enclosing quotes).
            sTemp = Mid(sTemp, 2, Len(sTemp) - 2)
            myQuery = sTemp
            AppMyQuery = sTemp
        End If
        ' Read path from command line. if given then
        sTemp = ReadCommandParameter(sCommand, "ParaFile")
        If sTemp <> "" Then
            MyParaFile = sTemp
            AppMyParaFile = sTemp

            ' ReadMyParaCommand returns "", so the MyPara value read above is kept.
            sPara = ReadMyParaCommand(MyParaFile)
            If sPara <> "" Then
                myQuery = sPara
                AppMyQuery = sPara
            End If
        End If
        ' Read path from command line. if given then
        sTemp = ReadCommandParameter(sCommand, "QPath")
        If sTemp <> "" Then
            ' Built from DataPath as it stands at this point, so a DataPath key given on the
            ' command line takes effect here; otherwise the value copied in New is used.
            ' Example: DataPath "C:\D" and QPath "Sales" give "C:\D\Sales.dbf".
            MyQueryFile = DataPath & "\" & sTemp & ".dbf"
            AppMyQueryFile = DataPath & "\" & sTemp & ".dbf"
            myMainQuery = sTemp
            AppMyMainQuery = sTemp
        End If
        ' Read path from command line. if given then
        sTemp = ReadCommandParameter(sCommand, "Top")
        If sTemp <> "" Then
            top = sTemp
            AppTop = sTemp
        End If
        ' Read path from command line. if given then
        sTemp = ReadCommandParameter(sCommand, "NItem")
        If sTemp <> "" Then
            NItem = sTemp
            AppNItem = sTemp
        End If
        ' Read path from command line. if given then
        sTemp = ReadCommandParameter(sCommand, "DelFlag")
        If sTemp <> "" Then
            MyDelFlag = sTemp
            AppMyDelFlag = sTemp
        End If

        ' Search for MDIColor in command line, check if value is 0 to 3, then
        sTemp = ReadCommandParameter(sCommand, "MDIColor")
        If sTemp <> "" Then
            ' Values outside 0 to 3 are ignored and MDIColor keeps its value. Val reads
            ' leading digits, so "2x" counts as 2.
            If Val(sTemp) >= 0 And Val(sTemp) <= 3 Then MDIColor = Val(sTemp)
        End If

        ' Read path from command line. if given then
        sTemp = ReadCommandParameter(sCommand, "DataServerName")
        ' Without the key, the server name is reset to "XYZNT" rather than left as it was.
        If sTemp <> "" Then goCn.DataServerName = Trim(sTemp) Else goCn.DataServerName = "XYZNT"

        ' Read path from command line. if given then
        sTemp = ReadCommandParameter(sCommand, "Database")
        ' All three statements after Then run together. The Else sets only dboUser, so
        ' dboSystem and dboReport keep their earlier values when the key is absent.
        If sTemp <> "" Then dboUser = Trim(sTemp) : dboSystem = dboUser : dboReport = dboUser Else dboUser = "ComUser"

        sTemp = ReadCommandParameter(sCommand, "FormatTyp")
        If sTemp <> "" Then
            AppFormatTyp = sTemp
            FormatTyp = sTemp
        End If

        sTemp = ReadCommandParameter(sCommand, "ExName")
        If sTemp <> "" Then
            AppExname = sTemp
            ExName = sTemp
        End If

        sTemp = ReadCommandParameter(sCommand, "UserName")
        If sTemp <> "" Then UserName = sTemp : AppUsernm = sTemp

        sTemp = ReadCommandParameter(sCommand, "Company")
        If sTemp <> "" Then goSvr.CompanyName = sTemp : AppCompany = sTemp

        ' Read path from command line. if given then
        sTemp = ReadCommandParameter(sCommand, "ExSvrName")
        If sTemp <> "" Then ExSvrName = sTemp : AppExServerName = sTemp


        ' Read path from command line. if given then
        sTemp = ReadCommandParameter(sCommand, "DomainID")
        If sTemp <> "" Then DomainID = sTemp : AppDomainId = sTemp


        ' NC_ParaS = SelectionParameterName like NC_Cust,NC_DCust,NC_Itm,NC_DItm etc 
        '      i.e. String SELECTION Parameter name for both vfp and SQLrl

        ' NC_CountS = No of SELECTION PARAMETERS

        ' ParaS = A string array where ith element is filled with name like NC_CUST
        ' ParaValS = A string array where ith element is filled with values like A001;A0002    


        ' Read No of Parameter, if given then 
        sTemp = ReadCommandParameter(sCommand, "NC_CountS")
        ' The arrays below are sized from AppNPCountS, which keeps its earlier value when this
        ' key is absent.
        If sTemp <> "" Then NC_CountS = Trim(sTemp) : AppNPCountS = sTemp

        ' Read Parameter name
        sTemp = ReadCommandParameter(sCommand, "NC_ParaS")
        If sTemp <> "" Then NC_ParaS = Trim(sTemp) : AppNParaS = Trim(sTemp)

        If goSvr.NC_ParaS <> "" Then
            ' Names are split on "," with no trimming, so "A, B" makes the second key " B" and
            ' its lookup fails. Write the names without spaces.
            ParaS = Split(Trim(goSvr.NC_ParaS), ",")
            AppParaS = Split(Trim(AppNParaS), ",")
        End If

        ' Read No Of Parameter value
        ReDim ParaValS(AppNPCountS - 1)
        ReDim AppParaValS(AppNPCountS - 1)

        For j = 0 To AppNPCountS - 1
            sTemp = ReadCommandParameter(sCommand, goSvr.ParaS(j))
            ParaValS(j) = Trim(sTemp)
            AppParaValS(j) = Trim(sTemp)
        Next


        ' NC_ParaN = NumericParameterName like customerId,ItemId,OrderNo etc. either column name of a table/view or a 
        '             mehtods gotten when a method is executed

        ''Taken for a dynamic parameter name = ID, Year, Month etc  
        ' NC_CountN = No of parameter

        ' ParaN = A string array where ith element is filled with name like CUSTOMERID
        ' ParaValN = A string array where ith element is filled with values like A001;A0002

        Dim k As Integer


        ' Read No of Parameter, if given then 
        sTemp = ReadCommandParameter(sCommand, "NC_CountN")
        If sTemp <> "" Then NC_CountN = Trim(sTemp) : AppNPCountN = sTemp

        ' Read Parameter name
        sTemp = ReadCommandParameter(sCommand, "NC_ParaN")
        If sTemp <> "" Then NC_ParaN = Trim(sTemp) : AppNParaN = Trim(sTemp)

        If goSvr.NC_ParaN <> "" Then
            ParaN = Split(Trim(goSvr.NC_ParaN), ",")
            AppParaN = Split(Trim(AppNParaN), ",")
        End If

        ' Read No Of Parameter value
        ReDim ParaValN(AppNPCountN - 1)
        ReDim AppParaValN(AppNPCountN - 1)

        For k = 0 To AppNPCountN - 1
            sTemp = ReadCommandParameter(sCommand, goSvr.ParaN(k))
            ParaValN(k) = Trim(sTemp)
            AppParaValN(k) = Trim(sTemp)
        Next


        ''Taken for a dynamic parameter name = ID, Year, Month etc  
        ' NC_CountD = No of parameter

        ' ParaD = A string array where ith element is filled with name like CUSTOMERID
        ' ParaValD = A string array where ith element is filled with values like A001;A0002

        Dim m As Integer


        ' Read No of Parameter, if given then 
        sTemp = ReadCommandParameter(sCommand, "NC_CountD")
        If sTemp <> "" Then goSvr.NC_CountD = Trim(sTemp) : AppNPCountD = sTemp

        ' Read Parameter name
        sTemp = ReadCommandParameter(sCommand, "NC_ParaD")
        If sTemp <> "" Then NC_ParaD = Trim(sTemp) : AppNParaD = Trim(sTemp)

        If goSvr.NC_ParaD <> "" Then
            ParaD = Split(Trim(goSvr.NC_ParaD), ",")
            AppParaD = Split(Trim(AppNParaD), ",")
        End If

        ' Read No Of Parameter value
        ReDim ParaValD(AppNPCountD - 1)
        ReDim AppParaValD(AppNPCountD - 1)

        For m = 0 To AppNPCountD - 1
            sTemp = ReadCommandParameter(sCommand, goSvr.ParaD(m))
            ParaValD(m) = Trim(sTemp)
            AppParaValD(m) = Trim(sTemp)
        Next

        sTemp = ReadCommandParameter(sCommand, "instance")
        If sTemp <> "" Then instance = sTemp : AppInstance = sTemp

    End Sub

    ' Read the details from MisRpt.sys file.
    Public Function ReadSysCommand() As String

        ' Only the last line of Data\MisRpt.sys under the startup folder is returned, so the
        ' whole command must sit on that final line. An empty file gives "".
        Dim sPathFile As String
        Dim sTemp As String = ""

        ReadSysCommand = ""

        ' Read Command.Sys File.
        sPathFile = System.Windows.Forms.Application.StartupPath & "\Data\MisRpt.sys"

        Try
            Dim sr As IO.StreamReader
            sr = IO.File.OpenText(sPathFile)
            Do Until sr.Peek = -1
                sTemp = sr.ReadLine
            Loop

            sr.Close()
            ReadSysCommand = sTemp
        Catch ex As IO.FileNotFoundException
            ' A missing file shows a message and returns "". Other I/O errors, such as a
            ' missing Data folder, are not caught here.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "File Not Found")

        End Try

    End Function

    Public Function ReadMyParaCommand(ByVal sFileName As String) As String

        Return ""

    End Function

    Public Function ReturnFilePath(ByVal sPathFile As String) As String

        Dim sPath As String = ""
        Dim sFile As String = ""

        Call SplitFilePathName(sPathFile, sPath, sFile)
        ReturnFilePath = sPath

    End Function


    Public Function AddFilePathName(ByVal sFilePath As String, ByVal sFileName As String) As String

        ' Joins with exactly one "\" unless the folder already ends in one. If either part is
        ' empty, the two trimmed parts are simply concatenated. Example: "C:\Data" and
        ' "Sys.mdb" give "C:\Data\Sys.mdb".
        sFilePath = Trim(sFilePath)
        sFileName = Trim(sFileName)

        If sFilePath = "" Or sFileName = "" Then
            AddFilePathName = sFilePath & sFileName
            Exit Function
        End If

        If Right(sFilePath, 1) = "\" Then
            AddFilePathName = sFilePath & sFileName
        Else
            AddFilePathName = sFilePath & "\" & sFileName
        End If

    End Function

    Public Sub SplitFilePathName(ByVal sPathFile As String, ByRef sPath As String, ByRef sFile As String)

        sPath = ""
        sFile = ""

        ' Splits on "\" only, and the path comes back without its trailing backslash. Example:
        ' "C:\Data\Sys.mdb" leaves sName "Sys.mdb", so iForward = 15 - 7 - 1 = 7, sPath is
        ' "C:\Data" and sFile is "Sys.mdb".
        Dim iForward As Integer
        Dim sName As String = Trim(sPathFile)
        Do
            iForward = InStr(sName, "\")
            If iForward <> 0 Then
                sName = Mid(sName, iForward + 1, Len(sName) - iForward)
            End If
        Loop While iForward <> 0

        ' Fill the path to be in the sPath if a path was provided
        iForward = Len(sPathFile) - Len(sName) - 1
        ' A name with no folder, or with a single leading "\", gives sPath "" and sFile equal
        ' to the name. A trailing "\" gives an empty sFile.
        If iForward > 0 Then
            sPath = Left(sPathFile, iForward)
            ' Fill the file name to be in sFile
            iForward = Len(sPathFile) - Len(sPath) - 1
            If iForward > 0 Then sFile = Mid(sPathFile, Len(sPath) + 2, iForward)
        Else
            ' Assume that just the filename was given.
            sFile = sName
        End If


    End Sub

    ' Log off the user if already logged in.
    Public Sub LogOffUser()
        Dim tcn As OleDbConnection

        On Error GoTo ErrLayer
        goCn.SetConnectionProperties(tcn, dboSystem, gSvr)

        ' The log message is written only when a user was logged in.
        If UserId <> 0 Then GMessage("Logging Off User - " & UserName, False, "", EventTypeEnum.evtInformation)

        UserId = 0
        UserName = ""
        UserFullName = ""
        UserPassword = ""
        ' "None" matches the group name set in New, so a logged-off instance looks like a new
        ' one.
        UserGroupName = "None"

        CloseConnection(tcn)

        Exit Sub
ErrLayer:
        If ShowErrorContinue(tcn, "CLASS:clsServer_LogOffUser") Then
            If gDebug Then Resume
        End If
        Resume Next

    End Sub

    Public Function GetTBOName(ByVal dboName As String, ByVal tbName As String, Optional ByVal mySQLPassthrough As Byte = 0) As String

        ' Returns "" for back ends other than Access (0) and SQL Server (1). Example with
        ' "ComUser" and "Users": Access gives "Users", or "[ComUser].Users" when
        ' mySQLPassthrough is nonzero; SQL Server gives "ComUser.DBO.Users".
        GetTBOName = ""
        Select Case gSvr
            Case 0       'svrAccess
                If mySQLPassthrough = 0 Then GetTBOName = tbName Else GetTBOName = "[" & dboName & "]." & tbName
            Case 1    'svrSQLServer
                GetTBOName = dboName & ".DBO." & tbName
            Case 2       'svrSybase
            Case 3       'svrOracle
            Case 5    'svrMysql
        End Select

        Exit Function

    End Function

    Public Function GetTableName(ByVal dboName As String, ByVal tblName As String, Optional ByVal mySQLPassthrough As Byte = 0) As String
        ' Unlike GetTBOName, this also handles Vfp (4) the same way as Access and SQL Express
        ' (9) with the bare table name. It trims both names for SQL Server. Back ends 2, 3, 5
        ' and any others return "".
        GetTableName = ""

        Select Case gSvr
            Case 0  'svrAccess
                If mySQLPassthrough = 0 Then GetTableName = tblName Else GetTableName = "[" & dboName & "]." & tblName
            Case 1      'svrSQLServer
                GetTableName = Trim(dboName) & ".DBO." & Trim(tblName)
            Case 2  'svrSybase
            Case 3  'svrOracle
            Case 4
                If mySQLPassthrough = 0 Then GetTableName = tblName Else GetTableName = "[" & dboName & "]." & tblName
            Case 5
            Case 9  'svrSQLExpress
                GetTableName = tblName

        End Select

    End Function

    ''' <summary>
    ''' Depends on gSvr and dboUser, so call it after ReadEXECommand has set them.
    ''' </summary>
    Public Sub AssignTableNames()

        ' ************************ User Database Tables ***************************

        tboUserMaster = GetTableName(dboUser, "Users", 0)

    End Sub

    Public Function SystemDatabaseExists() As Boolean

        Dim i As Integer
        Dim fMsgError As Boolean
        Dim fFileExists As Boolean
        Dim sDatabase As String
        Dim sMsg As String = ""

        On Error GoTo ErrLayer

        ' Starts from dboSystem and replaces it only when a path that exists is found.
        sDatabase = dboSystem

        Do
            If sDatabase = "" Then
                ' An empty path on the first pass returns False without showing any message.
                If i = 0 Then
                    sMsg = "Database Path not specified"
                    fMsgError = True
                    Exit Function
                End If
            Else
                If Dir(sDatabase) = "" Then
                    sMsg = "Database " & sDatabase & " does not exists"
                    ' Only the first missing path asks for another one. If the path entered
                    ' also does not exist, the loop ends and that message is shown. An empty
                    ' entry, such as a cancelled InputBox, keeps the prompt going, up to three
                    ' prompts in all.
                    fMsgError = i = 0
                Else
                    dboSystem = sDatabase
                    SystemDatabaseExists = True
                    Exit Function
                End If
            End If

            If fMsgError Then
                sDatabase = InputBox("Enter Path and File Name For System Database", "System Database Not Found", sDatabase)
                i = i + 1
                If i >= 3 Then Exit Do
            Else
                Exit Do
            End If
        Loop

        ' Reached after a failed lookup; the function then returns False.
        MsgBox(sMsg, MsgBoxStyle.Critical, goSvr.PackageName & " - Database Open Error")

        Exit Function
ErrLayer:

        If ShowErrorContinue(mCn, "Class:clsServer_SystemDatabaseExists_" & dboSystem) Then
            If gDebug Then Resume
        End If

        SystemDatabaseExists = False

    End Function

    ' To check that the databases exist.
    Public Function DatabaseExists(ByVal ParamArray aDatabaseName() As String) As Boolean
        Dim i As Integer
        Dim sMsg As String = ""
        On Error GoTo ErrLayer

        ' With no arguments UBound is -1, so the loop does not run and False is returned with
        ' a message.
        If UBound(aDatabaseName) < 0 Then
            sMsg = vbCrLf & "Database Path not specified"
        Else
            DatabaseExists = True
        End If

        ' Every entry is checked, so one message lists all problems, numbered from 1. Example:
        ' ("a.mdb", "") adds "2. Database Path not specified". Returns True only when every
        ' path exists.
        For i = 0 To UBound(aDatabaseName)
            If aDatabaseName(i) = "" Then
                sMsg = sMsg & vbCrLf & i + 1 & ". Database Path not specified"
                DatabaseExists = False
            ElseIf Dir(aDatabaseName(i)) = "" Then
                sMsg = sMsg & vbCrLf & i + 1 & ". Database " & aDatabaseName(i) & " does not exists"
                DatabaseExists = False
            End If
        Next

        If Trim(sMsg) <> "" Then
            MsgBox("Database Error" & sMsg, , goSvr.PackageName & " - Error")
        End If

        Exit Function
ErrLayer:

        If ShowErrorContinue(mCn, "Class:clsServer_DatabaseExists" & IIf(i >= 0 And i <= UBound(aDatabaseName), "_" & aDatabaseName(i), "")) Then
            If gDebug Then Resume
        End If
        DatabaseExists = False

    End Function

    Public Sub ShowError(Optional ByVal MyCn As OleDbConnection = Nothing, Optional ByVal sSource As String = "")

        Dim sObject As String = GetError(MyCn, sSource, False)
        ' HadError is cleared when there is no text, so it reflects only the latest call.
        ' ErrorDescription keeps its previous text in that case.
        HadError = Not (Trim(sObject) = "")

        If Trim(sObject) <> "" Then
            ErrorDescription = sObject
            MsgBox(sObject, MsgBoxStyle.Exclamation, PackageName & " Error")
        End If

    End Sub

    ' Get the error number and description math it with the actual error returned by the data engine.
    Public Function GetError(Optional ByVal MyCn As OleDbConnection = Nothing, Optional ByVal sSource As String = "", Optional ByVal bCollectErrors As Boolean = False) As String
        Dim sError As String = ""
        Dim sMsg As String = ""

        GetError = ""

        ' Reads the current Err object, so call this inside an error handler before Resume or
        ' Err.Clear resets it.
        If Not LogEnabled Then

            'This error msg will always be given whn dbaccess.cls is elligible for errmsg
            If MyCn Is Nothing Then
                ' Both branches build the same text, because sMsg is still empty at this
                ' point. The text always carries Err.Source and Err.Number, so it is not blank
                ' even when Err.Number is 0.
                sMsg = vbCrLf & Err.Source & " (" & Err.Number & ") " & Err.Description
            ElseIf Trim(sMsg) = "" Then
                sMsg = vbCrLf & Err.Source & " (" & Err.Number & ") " & Err.Description
            End If

            Me.HadError = (Trim(sMsg) <> "")

            If Trim(sMsg) <> "" Then
                ' Example: sSource "LoadRpt", Err.Source "Foo", number 5 and description "Bad"
                ' give "[LoadRpt]" & vbCrLf & "Foo (5) Bad".
                If Trim(sSource) = "" Then GetError = sMsg Else GetError = "[" & sSource & "]" & sMsg
            End If

        Else

            ' Only the first line of sSource is kept, and a blank source becomes "Error", so
            ' the result here always has a "[...]" prefix.
            If InStr(sSource, vbCrLf) <> 0 Then sSource = Left(sSource, InStr(sSource, vbCrLf) - 1) Else If Trim(sSource) = "" Then sSource = "Error"

            ' Errors raised with source "UDF_Error" show only their description, without
            ' source and number.
            If Err.Source = "UDF_Error" And Not bCollectErrors Then
                sMsg = vbCrLf & Err.Description
            Else

                ' The collection is replaced on every call, so it holds only the current
                ' error. It is kept after the call only when bCollectErrors is True.
                If bCollectErrors Then
                    coll = New Collection
                    sObj = "[" & sSource & "] "
                ElseIf Err.Source <> "UDF_Error" Then
                    coll = New Collection
                    sObj = ""
                End If

                If MyCn Is Nothing Then
                    sError = Err.Source & " (" & Err.Number & ") " & Err.Description
                    sMsg = vbCrLf & sError
                    coll.Add(sError)
                ElseIf Trim(sMsg) = "" Then
                    sError = Err.Source & " (" & Err.Number & ") " & Err.Description
                    sMsg = vbCrLf & sError
                    coll.Add(sError)
                End If

            End If

            Me.HadError = (Trim(sMsg) <> "")

            If Not bCollectErrors Then
                coll = Nothing
            End If

            If Trim(sMsg) <> "" Then
                If Trim(sSource) = "" Then GetError = sMsg Else GetError = "[" & sSource & "]" & sMsg
            End If

        End If

    End Function

    ' Show the error if there was an error returned by the data engine and ask the user if he wants to stop the process.
    Public Function ShowErrorContinue(Optional ByVal Mycn As OleDbConnection = Nothing, Optional ByVal sSource As String = "") As Boolean
        Dim sObject As String

        ' Returns True only in debug mode when the user answers Yes; the error handlers in
        ' this class then Resume to retry the failing line, otherwise they Resume Next.
        ' Outside debug mode the error is shown and False is returned.
        If Not gDebug Then
            ShowError(Mycn, sSource)
        Else
            sObject = GetError(Mycn, sSource, False)

            If Trim(sObject) <> "" Then
                ErrorDescription = sObject
                If MsgBox(sObject, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Error : Want to Continue ... ") = MsgBoxResult.Yes Then ShowErrorContinue = True
            End If

        End If

    End Function


    ' Tells the status of a record. Whether it is modified, added, not modified or least saved.
    Public Sub RecordUpdateStatus(ByVal ds As DataRow)
        Dim Status As System.Data.DataRowState
        Dim sTemp As String = ""
        Status = ds.RowState

        Select Case Status
            Case System.Data.DataRowState.Added
                sTemp = "The record is new."
            Case System.Data.DataRowState.Modified
                sTemp = "The record was modified."
            Case System.Data.DataRowState.Deleted
                sTemp = "The record was deleted."
            Case System.Data.DataRowState.Unchanged
                sTemp = "The record was not modified."
            Case System.Data.DataRowState.Detached
                sTemp = "The record was not saved because its bookmark is invalid."
        End Select
        ' Status is joined as its number, e.g. 4 for Added or 16 for Modified, followed by the
        ' text.
        MsgBox(Status & vbCrLf & sTemp, , "Record Update Satus")

    End Sub

    Public Function ReturnFileName(ByVal sPathFile As String) As String

        Dim sPath, sFile As String
        sPath = ""
        sFile = ""
        Call SplitFilePathName(sPathFile, sPath, sFile)
        ReturnFileName = sFile

    End Function


    Public ReadOnly Property MyName() As String
        Get
            ' TypeName returns the class name, "clsServer".
            MyName = TypeName(Me)
        End Get
    End Property

    Sub New()

        LogStartSec = Environment.TickCount
        LogFinishSec = LogStartSec
        LogFinishTime = LogStartTime

        PackageName = Application.ProductName

        ' These items used to be in the Report Package's class to be able to save options.
        dboSystem = AppPath
        CompanyCode = CStr(22)
        CompanyName = AppCompany
        dboCompanyShortName = CompShort
        RptId = AppRptId
        DataPath = AppDataPath
        myQuery = AppMyQuery
        myMainQuery = AppMyMainQuery
        File = AppFile
        Query = AppQuery
        sdate = AppSDate
        EDate = AppEDate
        MyParaFile = AppMyParaFile
        MyQueryFile = AppMyQueryFile
        top = AppTop
        NItem = AppNItem
        Run_Cur = AppRun_Cur
        FormatTyp = AppFormatTyp
        ExName = AppExname
        DomainID = AppDomainId
        ExSvrName = AppExServerName
        MyDelFlag = AppMyDelFlag

        ' When exe start, check the paramteer, if UserName passed then taken as its default userName 
        UserName = AppUsernm

        UserGroupName = "None"
        ' Default entry date format until something else sets it.
        EntryDateFormat = "DD/MM/YYYY"

    End Sub

    'Sound the beep a few times
    Public Sub BeepSound(Optional ByVal noOfBeep As Integer = 1)

        Dim i As Integer

        ' DoNotBeep silences every call. A count of 0 or less gives no beep.
        If DoNotBeep Then Exit Sub

        For i = 1 To noOfBeep
            Beep()
        Next i

    End Sub


End Class
