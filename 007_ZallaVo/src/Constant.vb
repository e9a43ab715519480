''' <summary>
''' Holds process-wide state shared by the application's forms and modules: numeric codes for form
''' launch modes, grid modes, field types and toolbar sets, Win32 API declarations, and public
''' variables that one part of the program sets and another reads. Every member is a module-level
''' Public, so values such as the last search text, the report parameters and the connection objects
''' live for the whole process and are seen by every caller. A writer must therefore assign them
''' before a reader uses them. The codes are plain Byte or Integer constants compared by value, so
''' their numbers must stay distinct within each group.
''' </summary>
Public Module Constant
    ''' <summary>
    ''' Report column alignment codes run 1 to 3 and none is 0, so an unset Integer (0) can be told
    ''' apart from a chosen alignment.
    ''' </summary>
    Public Const RPTALIGNLEFT = 1
    Public Const RPTALIGNCENTER = 2
    Public Const RPTALIGNRIGHT = 3
    Public Const i = 0
    Public SearchStr As String
    '*******  Uses In FormSearch and clsClntGrid/ClsEmpGrid   ******' 
    Public strTxtLastSearch As String
    ''' <summary>
    ''' Kept at module level with strTxtLastSearch so the last search text and its field outlive the
    ''' form that ran the search.
    ''' </summary>
    Public strFldLastSearch As String
    Public gPrintmode As Integer
    Public mystrLeaveName As String '***** Used in Inventory Form
    Public mystrLeaveAdjDays As Single
    Public mystrPhoto As String '**** Used in Employee Form
    Public mCn As OleDb.OleDbConnection
    Public gsBankName, gstrToday As String
    Public m As Integer
    Public strSysdir As String
    Public gstrusercd As String

    ''' <summary>
    ''' GetKeyState reports a key as of the last message read, while GetAsyncKeyState reads it at
    ''' the moment of the call; in both, the high bit of the result is set while the key is down.
    ''' </summary>
    Public Declare Function GetKeyState Lib "user32" Alias "GetKeyState" (ByVal nVirtKey As Long) As Integer
    Public Declare Function GetAsyncKeyState Lib "user32" Alias "GetAsyncKeyState" (ByVal vKey As Long) As Integer
    Public Declare Function SetKeyboardState Lib "user32" Alias "SetKeyboardState" (ByVal lppbKeyState() As Byte) As Long
    Public Declare Sub SetWindowPos Lib "user32" (ByVal hwnd As Long, ByVal hWndInsertAfter As Long, ByVal X As Long, ByVal Y As Long, ByVal cx As Long, ByVal cy As Long, ByVal wFlags As Long)
    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Long)
    ''' <summary>
    ''' nSize is passed ByRef: the caller sets it to the buffer length and reads back the length of
    ''' the name written, so lpBuffer must already hold that many characters.
    ''' </summary>
    Public Declare Function GetComputerName Lib "kernel32" Alias "GetComputerNameA" (ByVal lpBuffer As String, ByRef nSize As Integer) As Long
    Public Declare Function GetInputState Lib "user32" Alias "GetInputState" () As Long
    ''' <summary>
    ''' The caller must set dwLength to the structure's size before the call; the other fields are
    ''' filled in on return.
    ''' </summary>
    Public Declare Sub GlobalMemoryStatus Lib "kernel32" Alias "GlobalMemoryStatus" (ByRef lpBuffer As MEMORYSTATUS)
    ''' <summary>
    ''' Both directory calls write into a pre-sized String buffer, MAX_PATH being the usual length,
    ''' and return the count of characters written, which is used to trim the buffer.
    ''' </summary>
    Public Declare Function GetSystemDirectory Lib "kernel32" Alias "GetSystemDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Long) As Long
    Public Declare Function GetWindowsDirectory Lib "kernel32" Alias "GetWindowsDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Long) As Long
    ''' <summary>
    ''' GetTickCount and timeGetTime both count milliseconds since system start in 32 bits, so they
    ''' wrap after about 49.7 days; subtract two readings rather than compare them.
    ''' </summary>
    Public Declare Function GetTickCount Lib "kernel32" () As Long
    Public Declare Function OSTimeGetTime Lib "WINMM.DLL" Alias "timeGetTime" () As Long

    ' *****  Variables used in Query Studio  *****
    Public AppPath As String
    Public AppRptId As String
    Public AppDataPath As String
    Public AppQuery As String
    Public AppMyMainQuery As String
    Public AppMyQuery As String
    Public AppSDate As String
    Public AppEDate As String
    Public AppMyParaFile As String
    Public AppFile As String
    Public AppMyQueryFile As String
    Public AppTop As String
    Public AppNItem As String
    Public strSql As String
    Public AppMyDelFlag As String
    Public AppRun_Cur As String
    Public AppFormatTyp As String
    Public AppExname As String
    Public AppExServerName As String
    Public AppUsernm As String
    Public AppCompany As String
    Public AppDomainId As String
    ''' <summary>
    ''' Parameters come in three parallel groups suffixed S, N and D; each pairs a count and a
    ''' string with a names array and a values array indexed alike.
    ''' </summary>
    Public AppNPCountS As Integer
    Public AppNParaS As String
    Public AppParaS() As String
    Public AppParaValS() As String
    Public AppNPCountN As Integer
    Public AppNParaN As String
    Public AppParaN() As String
    Public AppParaValN() As String
    Public AppNPCountD As Integer
    Public AppNParaD As String
    Public AppParaD() As String
    Public AppParaValD() As String
    Public AppInstance As String

    Private Structure Column
        Private width As Integer
        Private Align As Integer
        Private Heading As String
    End Structure

    Public Const BIF_RETURNONLYFSDIRS = 1
    Public Const MAX_PATH = 260
    Public Const SWP_NOMOVE = 2
    Public Const SWP_NOSIZE = 1
    Public Const SWP_NOACTIVATE = 16
    Public Const SWP_SHOWWINDOW = 64
    ''' <summary>
    ''' 2 Or 1 Or 64 Or 16 = 83: SetWindowPos keeps the window's position and size, shows it and
    ''' does not activate it; pass HWND_TOPMOST or HWND_NOTOPMOST as hWndInsertAfter to pin or unpin
    ''' it.
    ''' </summary>
    Public Const flags = SWP_NOMOVE Or SWP_NOSIZE Or SWP_SHOWWINDOW Or SWP_NOACTIVATE
    Public Const HWND_TOPMOST = -1
    Public Const HWND_NOTOPMOST = -2
    ''' <summary>
    ''' &amp;H14F is 335, the combo-box message that opens the drop-down list when wParam is True
    ''' and closes it when False.
    ''' </summary>
    Public Const CB_SHOWDROPDOWN = &H14F

    Public Const UDF_ERROR As String = "UDF_Error"
    Public Const BASE_YEAR As Integer = 1980
    Public Const C_OpeningBalance As String = " Opening Balance"
    Public Const C_PrevVoucherTotal As String = " Prev. Voucher Total"
    Public Const C_PackageExpiryMessage As String = "Corruption detected in System Registry"
    Public GsSvName As String

    ''' <summary>
    ''' Frees shell-allocated memory, such as the item list returned by SHBrowseForFolder, once
    ''' SHGetPathFromIDList has read the path from it.
    ''' </summary>
    Public Declare Sub CoTaskMemFree Lib "ole32.dll" (ByVal hMem As Long)
    ' *****   Modes in which a Form can be launched    *****
    Public Const FORM_DISPLAY As Byte = 0       ' Used for Master and Info Screens
    Public Const FORM_DISPLAYPROCESS As Byte = 1       ' Used for Master and Info Screens
    Public Const FORM_BROWSE As Byte = 2       ' The Default Mode for all Bulk Edit Screens
    Public Const FORM_ENTRY As Byte = 3       ' Submode of Browse Mode for new/edit Rows
    Public Const FORM_PROCESS As Byte = 4       ' Only Change mode, no new or delete allowed
    ''' <summary>
    ''' FORM_MDI and FORM_MODAL say how the window is shown, not what editing it allows, unlike
    ''' codes 0 to 4.
    ''' </summary>
    Public Const FORM_MDI As Byte = 5       ' Launch Form in MDI Mode
    Public Const FORM_MODAL As Byte = 6       ' Launch Form in MODAL Mode

    ' *****    Grid Modes *****  
    Public Const N_DISPLAY As Byte = 1        'Display Only, Scrolling Allowed, No Edit/Save/New/Delete
    'Grid    Resets ....
    Public Const N_EDIT As Byte = 2           'Each individual field can be edited by user
    'and has to Manually Saved
    Public Const N_NEW As Byte = 3            'Save, New and Delete Allowed, Edit Start All by default
    ''' <summary>
    ''' Grid modes start at 1, so no grid mode uses 0, unlike the form modes which start there.
    ''' </summary>
    Public Const N_DELETE As Byte = 4         'Delete

    ' *****  Field Attributes *****
    Public Const fldText As Byte = 0          'Text  
    ''' <summary>
    ''' Field type codes run 0 to 5 and are matched by value, so a new type needs an unused number.
    ''' </summary>
    Public Const fldNumber As Byte = 1        'Number
    Public Const fldCurrency As Byte = 2      'Csng, 0.1 Decimal, >= 0
    Public Const fldDate As Byte = 3
    Public Const fldBinary As Byte = 4
    Public Const fldBoolean As Byte = 5
    Public gDebug As Boolean
    Public IsSuperUser As Boolean

    Public Const N_MAIN As Byte = 0
    Public Const N_DETAIL As Byte = 1
    ''' <summary>
    ''' N_ALL is 10, not the sum of N_MAIN and N_DETAIL, so a test for it must compare directly
    ''' rather than combine the other two.
    ''' </summary>
    Public Const N_ALL As Byte = 10

    '*****  ToolBar Sets passed as Arguments to Form_load
    Public Const TB_NONE As Byte = 100        ' No ToolBars
    '     * BEWARE : While Creating New ToolBar Sets
    '       Add New Flags to gfOperative in Form1_Load
    Public Const TB_DEFAULT As Byte = 0
    ''' <summary>
    ''' Real toolbar sets run 0 to 18, so TB_NONE at 100 can never match one.
    ''' </summary>
    Public Const TB_ENTRYDISPLAY As Byte = 1
    Public Const TB_ENTRYEDIT As Byte = 2
    Public Const TB_ENTRYNEW As Byte = 3
    Public Const TB_ENTRYDELETE As Byte = 4
    Public Const TB_DISPLAY As Byte = 5
    Public Const TB_RPTLIST As Byte = 6        '   +
    Public Const TB_RPTGRID As Byte = 7        'Not Used  
    Public Const TB_RPTDESIGN As Byte = 8      '   |       ||
    Public Const TB_RPTRTF As Byte = 9         '   +       ||
    Public Const TB_RPTPREVIEW As Byte = 10    '   +      TB_LIST
    Public Const TB_TREEDISPLAY As Byte = 11
    Public Const TB_TREEEDIT As Byte = 12
    Public Const TB_RIGHTSDISPLAY As Byte = 13
    Public Const TB_RIGHTSEDIT As Byte = 14
    Public Const TB_GRAPH As Byte = 15
    Public Const TB_BROWSETABLE As Byte = 16
    Public Const TB_EVENTVIEW As Byte = 17
    Public Const TB_RTFVIEW As Byte = 18
    '*** Form Sizes
    Public Const NumberPixels As Byte = 90
    Public Const TextPixels As Byte = 105
    '*** Rounding Off
    Public Const rndCurrency = 2

    Public Const LowestCIYear = 1981
    Public Const MyMenuDisabledMsg = "Access Denied"
    Public Const MyCancelEditMsg = "Want to Cancel Editing ?"

    ' ** Export Excel
    Public Const exportNotDone As Byte = 0        ' In Progress
    Public Const exportDone As Byte = 1           ' Exported Successfully
    Public Const exportDoneModified As Byte = 2   ' Exported with layout changes after export
    Public Const PreviewPrinter = "Epson FX-1050"
    Public Const TempFileNameForPrint = "tmpNorverex"

    ' *** Login Constants
    Public Const WAIT_SECONDS As Byte = 2 ' Number of second for Showing Backround Form
    Public gSvr As Byte
    Public gFmtCur As String
    ''' <summary>
    ''' Object references stay Nothing until some code assigns them, so readers must run after that
    ''' assignment.
    ''' </summary>
    Public goSvr As clsServer
    Public goCn As clsCn
    ''' <summary>
    ''' Declared with upper bound 5, the array has six elements, indexes 0 to 5.
    ''' </summary>
    Public sGVar(5) As String
    ''' <summary>
    ''' Created when the module initializes, so it exists before any code adds to it.
    ''' </summary>
    Public gclnFile As New Collection
    Public gdVar As CVars
    Public iGHeads() As Integer
    Public grs As DataTable

    ''' <summary>
    ''' Returns a pointer to the chosen folder's item list, or zero when the dialog is cancelled;
    ''' ulFlags may carry BIF_RETURNONLYFSDIRS to allow only file-system folders.
    ''' </summary>
    Public Declare Function SHBrowseForFolder Lib "shell32" (lpbi As BrowseInfo) As Long   'Folder Open Box
    ''' <summary>
    ''' lpBuffer must be pre-filled to MAX_PATH characters, since the path is written into it in
    ''' place.
    ''' </summary>
    Public Declare Function SHGetPathFromIDList Lib "shell32" (ByVal pidList As Long, ByVal lpBuffer As String) As Long
    ''' <summary>
    ''' Appends lpString2 to lpString1 in place, so lpString1 must already have room for both.
    ''' </summary>
    Public Declare Function lstrcat Lib "kernel32" Alias "lstrcatA" (ByVal lpString1 As String, ByVal lpString2 As String) As Long
    ''' <summary>
    ''' Sending this message with wParam 0 stops a control repainting and with 1 resumes it, which
    ''' brackets bulk updates.
    ''' </summary>
    Public Const WM_SETREDRAW = 11
    ''' <summary>
    ''' Letter key codes match uppercase ASCII, so a code k is a letter when KEY_A &lt;= k &lt;=
    ''' KEY_Z, e.g. 77 is M.
    ''' </summary>
    Public Const KEY_A = 65
    Public Const KEY_Z = 90
    ''' <summary>
    ''' Declared without a type, these are Object and can hold any timing value.
    ''' </summary>
    Public StartTime
    Public FinishTime
    Public LastTimeElapsed As String
    Public gSaveRetry As Boolean               ' for save re-tries in case of errors
    Public strmsgbox As String

    ''' <summary>
    ''' Field order mirrors the shell's folder-browse structure, so reordering or resizing a field
    ''' changes what the shell reads.
    ''' </summary>
    Public Structure BrowseInfo
        Private hwndOwner As Long
        Private pIDLRoot As Long
        Private pszDisplayName As Long
        Private lpszTitle As Long
        Private ulFlags As Long
        Private lpfnCallback As Long
        Private lParam As Long
        Private iImage As Long
    End Structure
    '******************************************************
    ' ****************************************************
    Enum PrnCmdTypeEnum
        prnTypeCmd = 0
        prnCopyCmd = 1
        prnNetworkCmd = 2
    End Enum
    Private Structure PrinterSetting
        Private Name As String
        Private Font As String
        Private Quality As String
        Private Numofcopies As Integer
    End Structure

    ' ****************************************************
    Public Structure MEMORYSTATUS
        ''' <summary>
        ''' dwLength comes first because the call checks it; the UIntPtr fields widen with the
        ''' process pointer size to match the native size fields.
        ''' </summary>
        Public dwLength As Integer
        Public dwMemoryLoad As Integer
        Public dwTotalPhys As UIntPtr
        Public dwAvailPhys As UIntPtr
        Public dwTotalPageFile As UIntPtr
        Public dwAvailPageFile As UIntPtr
        Public dwTotalVirtual As UIntPtr
        Public dwAvailVirtual As UIntPtr
    End Structure

    Public ColName As String
    Public StrSearch As String
    Public ColOp As String
    Public ColColor As String
    Public ColValue As String
#Region " ----------------- ENCRYPT / DECRYPT Para   ----------------- "
    ''' <summary>
    ''' Public rather than Const, so it can be reassigned at run time and every later reader sees
    ''' the new value.
    ''' </summary>
    Public KeyPass As String = "YOUR_KEY_PASS"

#End Region

#Region "----------------- COLORS in UI Applications Section between 0 Bo 255  ----------------- "

    Public gRecordsAffected As Long  '' number of rows affected in the last SQL query
    Public gSQLPassthrough As Byte

    Public gAliasCompany As String

    Public hotKeyEmployee As Integer
    Public hotKeyAccount As Integer
    Public hotKeyJump As Integer
    Public hotKeyRepeatNarration As Integer
    Public gDateHeight As Single
    Public gDateWidth As Single
    Public gFilterHeight As Single
    Public gMessageHeight As Single

    Public MDIScaleHeight As Single
    Public MDIScaleWidth As Single


    ''' <summary>
    ''' Colors are packed as red + green*256 + blue*65536 with each channel 0 to 255, e.g. pure
    ''' green is 65280.
    ''' </summary>
    Public clrFrmBack As Long
    Public clrSlightGreen As Long
    Public clrGreen As Long

    Public clrSlightPink As Long
    Public clrSlightBlue As Long
    Public clrSlightGrey As Long
    Public clrRed As Long

    Public clrMyBackGroud As Long
    Public clrBuy As Long
    Public clrSell As Long
    Public clrBuyBack As Long
    Public clrSellBack As Long
    Public clrLossBack As Long
    Public clrLossFore As Long
    Public clrShortDel As Long
    Public clrDebit As Long
    Public clrCredit As Long
    Public clrInward As Long
    Public clrOutward As Long
    Public clrNormal As Long
    Public clrHiliteBar As Long
    Public clrOther As Long
    Public clrTotal As Long
    Public clrAlternateRow As Long
#Region " Message Board Colors "
    Public clrMessage As Long
#End Region
#End Region


End Module
