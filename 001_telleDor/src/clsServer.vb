''' <summary>
''' Holds one session's settings and fills them from a bracketed command string. That string comes
''' from the process command line or, when the command line is blank, from the last line of a system
''' file under the startup folder. ReadEXECommand pulls each key out with ReadCommandParameter and
''' writes the value both into this object's fields and into matching members of the shared Constant
''' object. The constructor copies those Constant members back, so an instance built after parsing
''' starts with the parsed values. The table-name helpers format names for the back end held in
''' gSvr, and the path helpers split and join Windows paths. The error routines build, show or log
''' text from the current Err object, and ShowErrorContinue decides whether an On Error handler
''' retries the failing statement or skips it.
''' </summary>
Public Class clsServer
    Public gPrintmode As Int32
    Public RptId As String
    Public QBSvrName As String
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
    Public Usernm As String
    Public SendMailFile As String
    Public Smptservername As String


    Public Co_id As String

    Public NC_ParaS As String
    Public NC_CountS As Int32
    Public ParaS() As String
    Public ParaValS() As String

    Public NC_ParaN As String
    Public NC_CountN As Int32
    Public ParaN() As String
    Public ParaValN() As String

    Public NC_ParaD As String
    Public NC_CountD As Int32
    Public ParaD() As String
    Public ParaValD() As String

    Public MDIColor As Byte

    Public HadError As Boolean
    Public ErrorDescription As String
    Public i As Integer


    Enum PackageCodeEnum
        pcXYZAdmin = 1
        pcUserManager = 2
        pcXYZReporter = 3
    End Enum

    Public PackageCode As PackageCodeEnum
    Public PackageName As String
    Public MyCustomerCode As String
    Public MyCustomerName As String
    Public MyCustomerShortName As String
    Public CurrentVersion As Decimal
    Public CountryName As String

    Public MyBackColor As Long

    Public dboUser As String
    Public dboSystem As String
    Public dboReport As String
    Public dboLog As String
    Public dboTemp As String
    Public dboTempReport As String
    Public dboTempProcess As String

    Public EnableLog As Boolean
    Public LogFileName As String
    Public LogMemorySize As Int32
    Public LogEventsList As String

    Public UserGroupId As String
    Public UserGroupName As String
    Public Enum SecurityModeEnum
        secReadOnly = 0
        secReadWrite = 1
    End Enum
    Public GroupSecurityMode As SecurityModeEnum

    Public UserId As Int32
    Public UserName As String
    Public UserFullName As String
    Public UserPassword As String
    Public HomeDirectory As String

    Public LoginComputer As String
    Public LastLogInTime As Date
    Public LastLogOutTime As Date

    Public UserHiliteForecolor As Long
    Public UserForecolor As Long
    Public UserBackcolor As Long

    Public DisplayDateFormat As String
    Public EntryDateFormat As String
    Public DisplayCurrencyName As String
    Public DisplayCurrencyMultFactor As Double
    Public DisplayCurrencyInFactor As Long
    Public CurrencyMultiplier As Double

    Public CompanyCode As String
    Public CompanyName As String
    Public ThousandSeparator As Boolean
    Public DisplayTotal As Boolean
    Public DisplayRunBalance As Boolean
    Public DisplayDetailColumns As Boolean
    Public DisplayAuditColumns As Boolean
    Public RefreshDisplay As Boolean
    Public AlwaysUsedReport As Boolean


    Public EventTitle As String
    Public LogToMemory As Boolean
    Public LogToFile As Boolean
    Public LogToDatabase As Boolean
    Public LogEventsError As String
    Public LogEnabled As Boolean

    Public Enum svrServerName
        svrAccess = 0
        svrSQLServer = 1
        svrSybase = 2
        svrOracle = 3
        svrVfp = 4
        svrMysql = 5
        svrXML = 6
        svrDOSfp = 7
        svrExcel = 8
        svrSQLExpress = 9
        svrDB2 = 10
    End Enum

    Enum svrUserType
        svrSysAdmin = 0
        svrAdmin = 1
        svrUser = 2
    End Enum
    Enum svrFolder
        svrFolderDomain = 0
        svrFolderPublicRpt = 1
        svrFolderMyRpt = 2
        svrFolderComingRpt = 3
        svrFolderAvailableRpt = 4
    End Enum
    Enum svrDomainType
        svrSystemDomain = 0
        svrUserDomain = 1
    End Enum
    ''' <summary>
    ''' No member has the value 2; sRptKPI is 3, so code that stores or compares these numbers must
    ''' not assume a contiguous range.
    ''' </summary>
    Enum sRptType
        sRptGrid = 0
        sRptCube = 1
        sRptKPI = 3
    End Enum

    Enum eFunkeyType
        geOnlyNum = 1
        geNumdotcom = 2
        geNumdotPlusmin = 3
        geNumdotPlusmincom = 4
        geNumCom = 5
    End Enum
    Public Cargo As String
    Enum PivotArea
        p_None = 0
        p_RowArea = 1
        p_ColArea = 2
        p_FilterArea = 3
        p_DataArea = 4
    End Enum
    Public DesktopResolution As String

    'Added in 27-Aug-2005
    Enum EventTypeEnum
        evtInformation = 0
        evtWarning = 1
        evtError = 2
        evtDelete = 3
        evtAdd = 4
        evtEdit = 5
        evtUser = 6
        evtPrint = 7
        evtDebugSteps = 8
        evtDataMaintainance = 9
        evtBackup = 10
        evtReplication = 11
        ''' <summary>
        ''' evtUBound repeats the value of the last event type, 11, so it can serve as the upper
        ''' bound when sizing or looping over event types.
        ''' </summary>
        evtUBound = 11
    End Enum
    Private LogLineCount As Integer
    Private EventLineId As Integer
    Private LogStartTime As Date
    Private LogFinishTime As Date
    ''' <summary>
    ''' Environment.TickCount is milliseconds since the system started, read when the instance is
    ''' created; LogFinishSec is initialized after it, so both start equal.
    ''' </summary>
    Private LogStartSec As Double = Environment.TickCount
    Private LogFinishSec As Double = LogStartSec
    Private CurrentProcedure As String
    '=================================================DATA BASE DECLARAION AND INITIALIZE
    Private tboPackage As String
    Private tboUserGroup As String
    Private tboUserMaster As String
    Private tboUserPackage As String

    Public dboYear As String
    Public dboMonth As String
    Public dboMonthName As String
    Public dboYearMonthID As String


    ''' <summary>
    ''' Reading this property also resets CurrentVersion to 1.00 as a side effect; the returned text
    ''' is Application.ProductVersion passed through Format with an empty format string.
    ''' </summary>
    Public ReadOnly Property AppVersion() As String
        Get
            CurrentVersion = CDec("1.00")
            AppVersion = Format(Application.ProductVersion, "")
        End Get
    End Property

    ''' <summary>
    ''' Finds the first "[Key" in sCommand, ignoring case, and returns the text up to the next "]",
    ''' trimmed, or "" when the key is absent. One character after the key name is skipped as the
    ''' separator. Example: in "[Path=App.Path\Data]" the search "[PATH" is found at 1, so reading
    ''' starts at 1+5+1=7 and yields "App.Path\Data". A key that is the start of a longer bracketed
    ''' key would match that one too.
    ''' </summary>
    Private Function ReadCommandParameter(ByVal sCommand As String, ByVal sSearch As String) As String
        Dim myCommand As String
        Dim FoundPos As Integer
        Dim sResult As String

        sResult = ""
        sSearch = UCase("[" & sSearch)
        myCommand = sCommand
        FoundPos = InStr(UCase(myCommand), sSearch)

        If FoundPos > 0 Then
            FoundPos = FoundPos + Len(sSearch) + 1
            myCommand = Mid(myCommand, FoundPos, Len(myCommand) - FoundPos + 1)
            ' Without a closing bracket the value runs to the end of the command string.
            FoundPos = InStr(myCommand, "]")
            If (FoundPos > 0) Then
                myCommand = Left(myCommand, FoundPos - 1)
            End If

            ' The App.Path token is replaced by the application's startup folder and any text
            ' before the token is dropped, so "App.Path\Data" becomes StartupPath & "\Data".
            FoundPos = InStr(UCase(myCommand), UCase("App.Path"))
            If FoundPos > 0 Then
                FoundPos = FoundPos + Len("App.Path")
                myCommand = Application.StartupPath & Mid(myCommand, FoundPos, Len(myCommand) - FoundPos + 1)
            End If

            sResult = Trim(myCommand)
        End If
        ReadCommandParameter = sResult
    End Function
    ''' <summary>
    ''' Keys are read in a fixed order that later steps rely on. BackEnd comes first because Path
    ''' branches on it. DataPath comes before QPath because QPath is built on it. Database comes
    ''' after Path, so it overwrites dboSystem. mySvr is only read, as the back end to use when no
    ''' BackEnd key is given.
    ''' </summary>
    Public Sub ReadEXECommand(ByRef mySvr As Byte)
        Dim cTmp As String
        Dim cCommand As String
        Dim qPath As String

        Dim iTmp As Byte
        Dim DefaultServerName As String = ""

        'Default to currently Mode
        iTmp = mySvr

        ' Command() returns the arguments after the executable name; a blank result falls back to
        ' the last line of the system file.
        cCommand = Command()

        If Trim(cCommand) = "" Then
            'Read Command From System file
            cCommand = ReadSysCommand()
        End If

        cTmp = ReadCommandParameter(cCommand, "BackEnd")
        ' Constant.gSvr is updated as well, so GetTableName and GetTBOName later format names for
        ' the same back end; non-numeric text gives Val 0, the Access case.
        If cTmp <> "" Then Constant.gSvr = Val(cTmp) : iTmp = Constant.gSvr

        cTmp = ReadCommandParameter(cCommand, "Path")
        If cTmp <> "" Then
            ' Access paths go through AddFilePathName with an empty file name, which returns the
            ' trimmed path unchanged. SQL Server and FoxPro store the value as is. Back ends 2 and
            ' 3 and any other value leave dboSystem untouched.
            Select Case iTmp
                Case 0 'AccessDB
                    cTmp = AddFilePathName(cTmp, DefaultServerName)
                    dboSystem = cTmp
                    Constant.AppPath = dboSystem
                Case 1 'MSSQL
                    dboSystem = cTmp
                    Constant.AppPath = dboSystem
                Case 2 'Sybase
                    'currently not yet ready
                Case 3 'ORACLE
                    'currently not yet ready
                Case 4 'FoxPro
                    dboSystem = cTmp
                    Constant.AppPath = dboSystem
                Case Else
                    'DO Nothing
            End Select
        End If

        cTmp = ReadCommandParameter(cCommand, "RptId")
        If cTmp <> "" Then
            RptId = cTmp
            Constant.AppRptId = cTmp
        End If


        cTmp = ReadCommandParameter(cCommand, "SDate")
        If cTmp <> "" Then
            sdate = cTmp
            Constant.AppSDate = cTmp
        End If


        cTmp = ReadCommandParameter(cCommand, "EDate")
        If cTmp <> "" Then
            EDate = cTmp
            Constant.AppEDate = cTmp
        End If

        cTmp = ReadCommandParameter(cCommand, "DataPath")
        If cTmp <> "" Then
            DataPath = cTmp
            Constant.AppDataPath = cTmp
        End If

        'ADDED ON 10 DEC 2009 for excel
        cTmp = ReadCommandParameter(cCommand, "Query")
        If cTmp <> "" Then
            Query = cTmp
            Constant.AppQuery = cTmp
        End If

        'ADDED ON 10 DEC 2009 for access

        cTmp = ReadCommandParameter(cCommand, "File")
        If cTmp <> "" Then
            File = cTmp
            Constant.AppFile = cTmp
        End If

        cTmp = ReadCommandParameter(cCommand, "Run_Cur")
        If cTmp <> "" Then
            Constant.AppRun_Cur = cTmp
            Run_Cur = cTmp
        End If


        '===================DATABASE CLASS FUNCTIONS
        cTmp = ReadCommandParameter(cCommand, "MyPara")
        If cTmp <> "" Then
            ' The first and last characters are dropped, so a value written with one wrapping
            ' character on each side, such as "ABC" in quotes, is stored as ABC.
            cTmp = Mid(cTmp, 2, Len(cTmp) - 2) '= """ABC""" to = "ABC" considering """ABC"""
            myQuery = cTmp
            Constant.AppMyQuery = cTmp
        End If

        cTmp = ReadCommandParameter(cCommand, "ParaFile")
        If cTmp <> "" Then
            MyParaFile = cTmp
            Constant.AppMyParaFile = cTmp
            ' The text read from the parameter file replaces the MyPara value only when the reader
            ' returns non-empty text.
            cTmp = ReadMyParaCommand(MyParaFile)
            If cTmp <> "" Then
                myQuery = cTmp
                Constant.AppMyQuery = cTmp
            End If
        End If

        cTmp = ReadCommandParameter(cCommand, "QPath")
        If cTmp <> "" Then
            qPath = cTmp
            ' Example: DataPath "C:\Rpt" and QPath "Sales" give "C:\Rpt\Sales.dbf" as the query
            ' file, while the bare "Sales" is kept as the main query. Without a DataPath key,
            ' whatever DataPath already held is used.
            qPath = DataPath & "\" & qPath & ".dbf"
            MyQueryFile = qPath
            Constant.AppMyQueryFile = qPath
            myMainQuery = cTmp
            Constant.AppMyMainQuery = cTmp
        End If

        cTmp = ReadCommandParameter(cCommand, "Top")
        If cTmp <> "" Then
            top = cTmp
            Constant.AppTop = cTmp
        End If


        cTmp = ReadCommandParameter(cCommand, "NItem")
        If cTmp <> "" Then
            NItem = cTmp
            Constant.AppNItem = cTmp
        End If

        cTmp = ReadCommandParameter(cCommand, "DelFlag")
        If cTmp <> "" Then
            MyDelFlag = cTmp
            Constant.AppMyDelFlag = cTmp
        End If


        cTmp = ReadCommandParameter(cCommand, "MDIColor")
        If cTmp <> "" Then
            ' Non-numeric text gives Val 0, which is in range and so sets 0; numbers outside 0 to
            ' 3 leave MDIColor as it was.
            If (Val(cTmp) >= 0 And Val(cTmp) <= 3) Then MDIColor = Val(cTmp)
        End If


        '============================================================
        'Change the following Databased Parameters in ComUser Data

        cTmp = ReadCommandParameter(cCommand, "DataServerName")
        If cTmp <> "" Then
            ' Unlike most keys, an absent value still writes a default, so every call resets the
            ' server name.
            Constant.goCn.DataServerName = Trim(cTmp)
        Else
            Constant.goCn.DataServerName = "XYZNT" 'Default computer Name 
        End If

        cTmp = ReadCommandParameter(cCommand, "Database")
        If cTmp <> "" Then
            ' Because this runs after the Path key, a Database value also replaces dboSystem.
            ' Without it, only dboUser gets a default, and dboSystem and dboReport keep their
            ' earlier values.
            dboUser = Trim(cTmp)
            dboSystem = dboUser
            dboReport = dboUser
        Else
            dboUser = "ComUser"
        End If


        cTmp = ReadCommandParameter(cCommand, "FormatTyp")
        If cTmp <> "" Then
            Constant.AppFormatTyp = cTmp
            FormatTyp = cTmp
        End If

        cTmp = ReadCommandParameter(cCommand, "ExName")
        If cTmp <> "" Then
            Constant.AppExname = cTmp
            ExName = cTmp
        End If
        cTmp = ReadCommandParameter(cCommand, "UserName")
        If cTmp <> "" Then
            UserName = cTmp
            Constant.AppUsernm = cTmp
        End If


        cTmp = ReadCommandParameter(cCommand, "Company")
        If cTmp <> "" Then
            ' Company and Co_Id go to the shared Constant.goSvr object rather than to this
            ' instance, so this instance sees them only if it is that object.
            Constant.goSvr.CompanyName = cTmp
            Constant.AppCompany = cTmp
        End If

        cTmp = ReadCommandParameter(cCommand, "Co_Id")

        If cTmp <> "" Then
            Constant.goSvr.Co_id = cTmp
            Constant.AppCo_Id = cTmp
        End If


    End Sub
    ''' <summary>
    ''' Reads every line and keeps only the last one; an empty file yields "". A missing file shows
    ''' a message and also yields "", so every key then falls back to its default or earlier value.
    ''' Other IO exceptions are not caught here and reach the caller.
    ''' </summary>
    Public Function ReadSysCommand() As String
        Dim SysFileName As String
        Dim LineSysString As String
        Dim sCommand As String

        LineSysString = ""
        sCommand = ""

        SysFileName = Application.StartupPath & "\Data\MisRpt.sys"
        Try
            Dim SysInFile As System.IO.StreamReader = System.IO.File.OpenText(SysFileName)

            Do While SysInFile.Peek <> -1
                LineSysString = SysInFile.ReadLine()
            Loop

            SysInFile.Close()

            sCommand = LineSysString

        Catch fex As System.IO.FileNotFoundException
            MsgBox(fex.Message, vbCritical, "File Not Found")
        End Try

        ReadSysCommand = sCommand
    End Function

    Public Function ReadMyParaCommand(ByVal sFileName As String) As String
        Dim sResult As String

        sResult = ""

        ReadMyParaCommand = sResult
    End Function
    ''' <summary>
    ''' Returns the folder part without its trailing backslash, so "C:\Data\a.mdb" gives "C:\Data".
    ''' </summary>
    Public Function ReturnFilePath(ByVal sPathFile As String) As String
        Dim sPath As String
        Dim sFile As String

        Dim MsPath As String
        MsPath = ""
        sPath = ""
        sFile = ""

        SplitFilePathName(sPathFile, sPath, sFile)
        MsPath = sPath

        ReturnFilePath = MsPath
    End Function

    ''' <summary>
    ''' Joins with exactly one backslash: ("C:\Data", "a.mdb") and ("C:\Data\", "a.mdb") both give
    ''' "C:\Data\a.mdb". When either part is blank, the other part comes back trimmed.
    ''' </summary>
    Public Function AddFilePathName(ByVal sFilePath As String, ByVal sFileName As String) As String
        Dim sPath As String

        sFilePath = Trim(sFilePath)
        sFileName = Trim(sFileName)

        If sFilePath = "" Or sFileName = "" Then
            sPath = sFilePath & sFileName
        ElseIf Right(sFilePath, 1) = "\" Then
            sPath = sFilePath & sFileName
        Else
            sPath = sFilePath & "\" & sFileName
        End If

        AddFilePathName = sPath
    End Function

    ''' <summary>
    ''' Splits at the last backslash into folder and file name, both returned through the ByRef
    ''' arguments, which start as "".
    ''' </summary>
    Public Sub SplitFilePathName(ByVal sPathFile As String, ByRef sPath As String, ByRef sFile As String)
        Dim ix As Integer
        Dim sTmpFile As String

        sPath = ""
        sFile = ""

        sTmpFile = Trim(sPathFile)
        Do
            ' Each pass drops everything up to and including the next backslash, so sTmpFile ends
            ' as the text after the last one.
            ix = InStr(sTmpFile, "\")
            If ix <> 0 Then
                sTmpFile = Mid(sTmpFile, ix + 1, Len(sTmpFile) - ix)
            End If
        Loop While ix <> 0

        ' ix is the folder length without the final backslash. For "C:\Data\a.mdb" (13 characters)
        ' with file "a.mdb" (5), ix = 13-5-1 = 7, giving "C:\Data". Then ix = 13-7-1 = 5, and the
        ' file name is read from position 9.
        ix = Len(sPathFile) - Len(sTmpFile) - 1
        If ix > 0 Then
            sPath = Left$(sPathFile, ix)
            ix = Len(sPathFile) - Len(sPath) - 1
            If ix > 0 Then
                sFile = Mid$(sPathFile, Len(sPath) + 2, ix)
            End If
        Else
            sFile = sTmpFile
        End If

    End Sub

    ''' <summary>
    ''' Opens a connection only to log the event, then clears the user's identity fields so the
    ''' session reads as signed out.
    ''' </summary>
    Public Sub LogOffUser()
        'Log off the current user if needed
        On Error GoTo Errhand

        Dim cn As New System.Data.OleDb.OleDbConnection

        'Open ComPoint connection
        Constant.goCn.SetConnectionProperties(cn, DataPath, gSvr)

        ' The message is written only when a user is signed in, so calling this twice logs once.
        If UserId <> 0 Then GMessage("Logging Off User - " & UserName, False, "", EventTypeEnum.evtInformation)


        UserId = 0
        UserName = ""
        UserFullName = ""
        UserPassword = ""
        UserGroupName = "None"

        CloseConnection(cn)

        Exit Sub


' ShowErrorContinue returns True only in debug mode after a Yes answer, so Resume retries the
' failing statement. Otherwise Resume Next carries on with the following statement, and the user
' fields are still cleared after a connection error.
Errhand:
        If ShowErrorContinue(cn, "CLASS:clsServer_LogOffUser") Then
            If gDebug Then Resume
        Else
            Resume Next
        End If


    End Sub

    ''' <summary>
    ''' Example for SQL Server: ("ComUser", "Users") gives "ComUser.DBO.Users". For Access it gives
    ''' "Users", or "[ComUser].Users" when mySQLPassthrough is nonzero. Every other back end, FoxPro
    ''' included, returns "".
    ''' </summary>
    Public Function GetTBOName(ByVal dboName As String, ByVal tbName As String, Optional ByVal mySQLPassthrough As Byte = 0) As String
        'Returns table name as per server
        Dim TmpName As String
        TmpName = ""
        'Default to currently Mode


        Select Case gSvr

            Case svrServerName.svrAccess
                If mySQLPassthrough = 0 Then
                    TmpName = tbName
                Else
                    TmpName = "[" & dboName & "]." & tbName
                End If

            Case svrServerName.svrSQLServer
                TmpName = dboName & ".DBO." & tbName
            Case svrServerName.svrSybase
            Case svrServerName.svrOracle
            Case svrServerName.svrVfp
            Case svrServerName.svrMysql
            Case Else
                'no change
        End Select

        GetTBOName = TmpName
    End Function

    ''' <summary>
    ''' Differs from GetTBOName in three ways: FoxPro uses the same forms as Access, SQL Express
    ''' returns the bare table name, and SQL Server trims both parts. Sybase, Oracle and MySQL
    ''' return "".
    ''' </summary>
    Public Function GetTableName(ByVal dboName As String, ByVal tblName As String, Optional ByVal mySQLPassthrough As Byte = 0) As String
        'mySQLPassThrough 
        '      0 = SQLAdoPt[tblName]
        '      1 = [dboName].[tblName]
        'if SQL Server then FALG is ignored

        Dim TmpName As String
        'Default to currently Mode

        TmpName = ""


        Select Case gSvr
            Case svrServerName.svrAccess
                If mySQLPassthrough = 0 Then
                    TmpName = tblName
                Else
                    TmpName = "[" & dboName & "]." & tblName
                End If

            Case svrServerName.svrSQLServer
                'Required owner name
                TmpName = Trim(dboName) & ".DBO." & Trim(tblName)
            Case svrServerName.svrSybase

            Case svrServerName.svrOracle

            Case svrServerName.svrVfp
                If mySQLPassthrough = 0 Then
                    TmpName = tblName
                Else
                    TmpName = "[" & dboName & "]." & tblName
                End If

            Case svrServerName.svrMysql

            'SqlExpress
            Case svrServerName.svrSQLExpress
                TmpName = tblName

        End Select

        GetTableName = TmpName
    End Function


    ''' <summary>
    ''' The cached name depends on gSvr and dboUser, so this must run after ReadEXECommand has set
    ''' them; otherwise tboUserMaster is formatted for the wrong back end or database.
    ''' </summary>
    Public Sub AssignTableNames()
        'forall variable declare tboXXX ---For Performance
        tboUserMaster = GetTableName(dboUser, "Users", 0)

    End Sub

    Public Function SystemDatabaseExists() As Boolean

        'Checks whether the Database exists for user to continue
        'Note Minimum System parameters are used System.<-- Value Taken from Registration for operation

        On Error GoTo Errhand
        Dim bExists As Boolean
        ' This local i shadows the public field i, so the prompt counter starts at 0 on every
        ' call.
        Dim i As Integer
        Dim sRplString As String

        'Initialization Stage=================================================================================
        sRplString = ""
        'i cannont be > 2 allowed for user purpose if no 
        'minimum of Syatem means report database

        'Main Routine==========================================================================================
        'Check if the variables are set to database name
        '-----------------------------------------------
        'Check for SQL Server
        Dim sTemp As String

        sTemp = dboSystem

Step1:
        ' A blank path on the first check records the reason and enables the prompt. On later
        ' passes the earlier reason is kept, so a cancelled InputBox, which returns "", goes
        ' straight to the next prompt.
        If sTemp = "" Then
            If i = 0 Then sRplString = "Database Path not specified" : bExists = True
            GoTo Step2
        End If

        'Get the proper file
        If Dir(sTemp, FileAttribute.Normal) = "" Then
            'File not found
            sRplString = "Database " & sTemp & " does not exists"
            If i = 0 Then bExists = True
            GoTo Step2
        End If

        ' The accepted path, possibly typed by the user, becomes dboSystem for the rest of the
        ' session.
        dboSystem = sTemp
        SystemDatabaseExists = True
        Exit Function
        '----------------------------------------------------------------

Step2:

        ' i counts prompts. After each entry the path is checked again only while i < 3; once the
        ' limit is reached, the last recorded reason is shown and False is returned.
        If bExists Then
            sTemp = InputBox("Enter Path and File Name For System Database", "System Database Not Found", sTemp)
            i = i + 1
            If i < 3 Then
                GoTo Step1
            Else
                MsgBox(sRplString, MsgBoxStyle.Critical, goSvr.PackageName & " - Database Open Error")
            End If
        Else
            MsgBox(sRplString, MsgBoxStyle.Critical, goSvr.PackageName & " - Database Open Error")
        End If

        SystemDatabaseExists = False
        Exit Function
Errhand:
        If ShowErrorContinue(mCn, "Class:clsServer_SystemDatabaseExists_" & dboSystem) Then
            If gDebug Then Resume
        Else
            SystemDatabaseExists = False
        End If
    End Function

    ''' <summary>
    ''' Checks every given database file and reports all problems in one message box; it returns
    ''' True only when at least one name was given and each one exists.
    ''' </summary>
    Public Function DatabaseExists(ByVal ParamArray aDatabaseName() As String) As Boolean
        Dim bExists As Boolean
        Dim i As Integer
        Dim sRplString As String

        'Initialization Stage=================================================================================

        'Main Routine==========================================================================================
        'Check if the variables are set to database name
        '-----------------------------------------------
        sRplString = ""
        On Error GoTo Errhand

        ' With no arguments, UBound is -1, so the loop below is skipped and the result is False
        ' with "Database Path not specified".
        If UBound(aDatabaseName) < 0 Then
            sRplString = sRplString & vbCrLf & "Database Path not specified"
        Else
            bExists = True
        End If
        Dim j As Integer

        ' Checking continues after a failure, and each problem is numbered from 1. Example:
        ' ("a.mdb", "") with a.mdb present gives "Database Error", then "2. Database Path not
        ' specified", and returns False.
        For j = 0 To UBound(aDatabaseName)
            If aDatabaseName(j) = "" Then
                sRplString = sRplString & vbCrLf & j + 1 & ". Database Path not specified"
                bExists = False
            ElseIf Dir(aDatabaseName(j), FileAttribute.Normal) = "" Then
                sRplString = sRplString & vbCrLf & j + 1 & ". Database " & aDatabaseName(j) & " does not exists"
                bExists = False
            End If
        Next


        If Trim(sRplString) <> "" Then MsgBox("Database Error" & sRplString, MsgBoxStyle.OkOnly, goSvr.PackageName & " - Error")

        DatabaseExists = bExists

        Exit Function
Errhand:
        If ShowErrorContinue(mCn, "Class:clsServer_DatabaseExists" & IIf(j >= 0 And j <= UBound(aDatabaseName), "_" & aDatabaseName(j), "")) Then
            If gDebug Then Resume
        Else
            DatabaseExists = False
        End If
    End Function

    ''' <summary>
    ''' Builds the message with GetError outside collecting mode. It shows the message and records
    ''' it in ErrorDescription only when the text is non-blank, and HadError follows the same test.
    ''' </summary>
    Public Sub ShowError(Optional ByVal MyCn As System.Data.OleDb.OleDbConnection = Nothing, Optional ByVal sSource As String = "")
        Dim ErrMsg As String

        ErrMsg = GetError(MyCn, sSource, False)
        HadError = IIf(Trim(ErrMsg) = "", False, True)

        If Trim(ErrMsg) <> "" Then
            ErrorDescription = ErrMsg
            MsgBox(ErrMsg, MsgBoxStyle.Exclamation, PackageName & " Error")
        End If

    End Sub
    Public Function GetError(Optional ByVal MyCn As System.Data.OleDb.OleDbConnection = Nothing, _
                        Optional ByVal sSource As String = "", Optional ByVal bCollectErrors As Boolean = False) As String
        'Note Logic changed on 27-Aug-2005
        'If LogEnabled then GetError doesn't show any messages it simply log it to database
        'If bCollectErrors=false then error was not collected and closed the collections and initialize it to Nothing
        'if bCollectErrors=true then error is collected and the error string appended with sSource as key
        'While collecting error user should invoke function GetError (,,true) which inturn try to append the error message
        'to the static variable glErrors as a key into glErrors of type Collection
        'if key already exists in glError then error message is not added

        'if MyCn is not nothing then error message is appended with conection used into MyCn
        'if bCollectErrors = true passing MyCn as nothing is responsibility of the calling function


        Dim ErrMsg As String
        Dim strLine As Integer
        Dim sTmpErrMsg As String

        Static sKey As String
        Static glErrors As Collection
        'will preserve its value between calls.

        GetError = ""
        ErrMsg = ""

        ' Without logging, the text is the current Err's source, number and description after a
        ' line break, the same whether or not MyCn is given. Example: source "App", number 5,
        ' description "Bad call" and sSource "Load" give "[Load]" & vbCrLf & "App (5) Bad call".
        If Not LogEnabled Then

            If MyCn Is Nothing Then
                ErrMsg = vbCrLf & Err.Source & " (" & Err.Number & ") " & Err.Description
            ElseIf Trim(ErrMsg) = "" Then
                ErrMsg = vbCrLf & Err.Source & " (" & Err.Number & ") " & Err.Description
            End If


            HadError = IIf(Trim(ErrMsg) = "", False, True)

            If Trim(ErrMsg) <> "" Then
                If Trim(sSource) = "" Then
                    GetError = ErrMsg
                Else
                    GetError = "[" & sSource & "]" & ErrMsg
                End If
            End If

        Else
            ' Only the first line of sSource is kept, and a blank source becomes "Error", so in
            ' logging mode the result always carries a bracketed source prefix.
            If InStr(sSource, vbCrLf) <> 0 Then
                sSource = Left$(sSource, InStr(sSource, vbCrLf) - 1)
            ElseIf Trim(sSource) = "" Then
                sSource = "Error"
            End If

            ' An error raised with Source "UDF_Error" outside collecting mode contributes only its
            ' description, without source and number.
            If Err.Source = "UDF_Error" And bCollectErrors = False Then
                ErrMsg = vbCrLf & Err.Description
            Else

                ' Each call that reaches this point starts a new collection, so glErrors holds
                ' only the current message. Outside collecting mode it is set to Nothing again
                ' before returning.
                If bCollectErrors Then
                    glErrors = New Collection
                    sKey = "[" & sSource & "] "
                ElseIf Err.Source <> "UDF_Error" Then
                    glErrors = New Collection
                    sKey = ""
                End If

                If MyCn Is Nothing Then
                    sTmpErrMsg = Err.Source & " (" & Err.Number & ") " & Err.Description
                    ErrMsg = vbCrLf & sTmpErrMsg

                    glErrors.Add(sTmpErrMsg)
                ElseIf Trim(ErrMsg) = "" Then
                    sTmpErrMsg = Err.Source & " (" & Err.Number & ") " & Err.Description
                    ErrMsg = vbCrLf & sTmpErrMsg
                    glErrors.Add(sTmpErrMsg)
                End If

            End If

            '==========================================

            HadError = IIf(Trim(ErrMsg) = "", False, True)

            If Not bCollectErrors Then
                For strLine = 1 To If(glErrors Is Nothing, 0, glErrors.Count)
                Next
                glErrors = Nothing
            End If

            '==========================================
            If Trim(ErrMsg) <> "" Then
                If Trim(sSource) = "" Then
                    GetError = ErrMsg
                Else
                    GetError = "[" & sSource & "]" & ErrMsg
                End If
            End If

        End If

    End Function
    ''' <summary>
    ''' Outside debug mode this shows the error and returns False. In debug mode it stores the
    ''' message in ErrorDescription and asks Yes or No, returning True only for Yes, which the
    ''' handlers in this class use to Resume the failing statement.
    ''' </summary>
    Public Function ShowErrorContinue(Optional ByVal MyCn As System.Data.OleDb.OleDbConnection = Nothing, _
                            Optional ByVal sSource As String = "") As Boolean
        Dim sMsg As String


        If Not gDebug Then
            Call ShowError(MyCn, sSource)
        Else
            sMsg = GetError(MyCn, sSource, False)
            If Trim(sMsg) <> "" Then
                ErrorDescription = sMsg
                If MsgBox(sMsg, vbQuestion + vbYesNo, "Error : Want to Continue ... ") = vbYes Then ShowErrorContinue = True
            End If
        End If

    End Function

    ''' <summary>
    ''' The box shows the numeric DataRowState first, for example 16 for Modified, followed by the
    ''' matching text.
    ''' </summary>
    Public Sub RecordUpdateStatus(ByVal ds As Data.DataRow)
        Dim rst As DataRowState
        Dim msg As String
        msg = ""

        rst = ds.RowState
        Select Case rst
            Case DataRowState.Added
                msg = "The record is new."
            Case DataRowState.Modified
                msg = "The record was modified."
            Case DataRowState.Deleted
                msg = "The record was deleted."
            Case DataRowState.Unchanged
                msg = "The record was not modified."
            Case DataRowState.Detached
                msg = "The record was not saved because its bookmark is invalid."
        End Select

        MsgBox(rst & vbCrLf & msg, MsgBoxStyle.OkOnly, "Record Update Satus")
    End Sub

    ''' <summary>
    ''' Returns the part after the last backslash, so "C:\Data\a.mdb" gives "a.mdb", and a path
    ''' ending in a backslash gives "".
    ''' </summary>
    Public Function ReturnFileName(ByVal sPathFile As String) As String
        Dim sPath As String
        Dim sFile As String

        Dim MsFileName As String
        MsFileName = ""
        sPath = ""
        sFile = ""

        SplitFilePathName(sPathFile, sPath, sFile)
        MsFileName = sFile

        ReturnFileName = MsFileName
    End Function

    ''' <summary>
    ''' TypeName(Me) yields the runtime class name, "clsServer" or the name of a derived class.
    ''' </summary>
    ReadOnly Property MyName() As String
        Get
            Return TypeName(Me)
        End Get
    End Property
    ''' <summary>
    ''' Copies the App values held by Constant into this instance, so it reflects a command line
    ''' only if ReadEXECommand ran before construction. CompanyCode is fixed at "22", and
    ''' EntryDateFormat defaults to day/month/year.
    ''' </summary>
    Public Sub New()
        MyBase.new()
        ' LogStartTime has not been assigned yet, so both times hold the default Date value.
        LogFinishTime = LogStartTime
        PackageName = Application.ProductName
        dboSystem = Constant.AppPath
        CompanyCode = CStr(22)
        CompanyName = Constant.AppCompany
        ' CompShort has no initializer and nothing sets it before this line, so
        ' dboCompanyShortName starts as Nothing.
        dboCompanyShortName = CompShort
        RptId = Constant.AppRptId
        DataPath = Constant.AppDataPath
        myQuery = Constant.AppMyQuery
        myMainQuery = Constant.AppMyMainQuery
        File = Constant.AppFile
        Query = Constant.AppQuery
        sdate = Constant.AppSDate
        EDate = Constant.AppEDate
        MyParaFile = Constant.AppMyParaFile
        MyQueryFile = Constant.AppMyQueryFile
        top = Constant.AppTop
        NItem = Constant.AppNItem
        Run_Cur = Constant.AppRun_Cur
        FormatTyp = Constant.AppFormatTyp
        ExName = Constant.AppExname
        Co_id = Constant.AppCo_Id
        MyDelFlag = Constant.AppMyDelFlag
        UserName = Constant.AppUsernm
        UserGroupName = "None"
        EntryDateFormat = "DD/MM/YYYY"
    End Sub
End Class
