' Holds state and constants shared across the program, and runs nothing itself. It declares Win32
' entry points with Declare, plus the structures they take for folder browsing and memory status.
' Public fields such as the connection, the server and connection objects, report parameters and
' search text can be set by one form and read by another, so callers decide the order of
' assignment. Constants give codes for form modes, record states, field types, report alignment
' and window-positioning flags.
Imports System.Data
Imports System.Data.OleDb
Imports System.Int32
Imports System.Runtime.InteropServices

Module Constant


    Public gPrintmode As Integer
    ''' <summary>
    ''' A public module-level constant named i reads 0 anywhere in the project that has no local i
    ''' to hide it.
    ''' </summary>
    Public Const i = 0
    ''' <summary>
    ''' Created when the module is first used, so callers can Add to it without calling New; a
    ''' Collection stores Object values.
    ''' </summary>
    Public gclnFile As New Collection

    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)
    ''' <summary>
    ''' Returns milliseconds since the system started as a 32-bit value, so the difference between
    ''' two readings is elapsed time; the count wraps after about 49.7 days.
    ''' </summary>
    Public Declare Function GetTickCount Lib "kernel32" () As Integer
    Public Declare Function OSTimeGetTime Lib "WINMM.DLL" Alias "timeGetTime" () As Integer
    ''' <summary>
    ''' The A-suffixed ANSI entry points write into a String buffer the caller must size first, with
    ''' nSize giving that size; the result has to be cut at the first null character.
    ''' </summary>
    Public Declare Function GetComputerName Lib "kernel32" Alias "GetComputerNameA" (ByVal lpBuffer As String, ByVal nSize As Long) As Long
    Public Declare Function GetKeyState Lib "user32" (ByVal nVirtKey As Long) As Integer
    Public Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Long) As Integer
    Public Declare Function SetKeyboardState Lib "user32" (<MarshalAs(UnmanagedType.LPArray)> ByVal lppbKeyState() As Byte) As Long
    Public Declare Function GetInputState Lib "user32" () As Long
    Public Declare Function GetSystemDirectory Lib "kernel32" Alias "GetSystemDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Long) As Long
    Public Declare Function GetWindowsDirectory Lib "kernel32" Alias "GetWindowsDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Long) As Long
    ''' <summary>
    ''' The structure is passed by reference and filled in place; by Win32 convention dwLength is
    ''' set to the structure size before the call.
    ''' </summary>
    Public Declare Sub GlobalMemoryStatus Lib "kernel32" (ByRef lpBuffer As MEMORYSTATUS)
    Public Declare Sub CoTaskMemFree Lib "ole32.dll" (ByVal hMem As Long)
    Public Declare Function lstrcat Lib "kernel32" Alias "lstrcatA" (ByVal lpString1 As String, ByVal lpString2 As String) As Long
    Public Declare Function SHGetPathFromIDList Lib "shell32" Alias "SHGetPathFromIDList" (ByVal pidList As Long, ByVal lpBuffer As String) As Long
    ''' <summary>
    ''' Opens the folder picker and returns an item ID list pointer, or zero if the user cancels;
    ''' SHGetPathFromIDList turns that pointer into a path, and CoTaskMemFree releases it.
    ''' </summary>
    Public Declare Function SHBrowseForFolder Lib "shell32" Alias "SHBrowseForFolder" (ByRef lpbi As BrowseInfo) As Long

    ''' <summary>
    ''' The fields follow the native BROWSEINFO order, because the structure is handed by reference
    ''' to shell32; flags such as BIF_RETURNONLYFSDIRS go in ulFlags.
    ''' </summary>
    Public Structure BrowseInfo
        Public hwndOwner As IntPtr
        Public pIDLRoot As IntPtr
        Public pszDisplayName As IntPtr
        Public lpszTitle As IntPtr
        Public ulFlags As Integer
        Public lpfnCallback As IntPtr
        Public lParam As IntPtr
        Public iImage As Integer
    End Structure

    Public Structure MEMORYSTATUS
        Public dwLength As UInteger
        Public dwMemoryLoad As UInteger
        ''' <summary>
        ''' The UIntPtr fields match SIZE_T, so their width follows the process bitness.
        ''' </summary>
        Public dwTotalPhys As UIntPtr
        Public dwAvailPhys As UIntPtr
        Public dwTotalPageFile As UIntPtr
        Public dwAvailPageFile As UIntPtr
        Public dwTotalVirtual As UIntPtr
        Public dwAvailVirtual As UIntPtr
    End Structure


    Private Structure Column
        Private width As Integer
        Private Align As Integer
        Private Heading As String
    End Structure

    Private Structure PrinterSetting
        Private Name As String
        Private Font As String
        Private Quality As String
        Private Numofcopies As Integer
    End Structure

    Public Enum PrnCmdTypeEnum
        prnTypeCmd = 0
        prnCopyCmd = 1
        prnNetworkCmd = 2
    End Enum

    ''' <summary>
    ''' Alignment codes run from 1 to 3, so 0 matches none of them.
    ''' </summary>
    Public Const RPTALIGNLEFT As Integer = 1
    Public Const RPTALIGNCENTER As Integer = 2
    Public Const RPTALIGNRIGHT As Integer = 3
    Public gDebug As Boolean
    Public IsSuperUser As Boolean
    Public gAliasCompany As String
    Public hotKeyEmployee As Integer
    Public gDateHeight As Single
    Public gDateWidth As Single
    Public gFilterHeight As Single
    Public gMessageHeight As Single
    Public MDIScaleHeight As Single
    Public MDIScaleWidth As Single
    ''' <summary>
    ''' These have no As clause, so they are typed Object and can hold any value.
    ''' </summary>
    Public StartTime, FinishTime
    Public LastTimeElapsed As String
    Public gSaveRetry As Boolean
    Public gSvr As Byte
    Public gFmtCur As String
    Public goSvr As clsServer 'Set Reference
    Public goCn As clsCn
    Public ColName As String
    Public StrSearch As String
    Public ColOp As String, ColColor As String, ColValue As String
    '********************* KEEP CAPITAL ALL MAKE *******************************************
    Public Const WM_SETREDRAW = &HB
    ''' <summary>
    ''' These virtual-key codes equal the ASCII codes of A (65) and Z (90), so KEY_A &lt;= code
    ''' &lt;= KEY_Z tests for a letter key.
    ''' </summary>
    Public Const KEY_A = &H41
    Public Const KEY_Z = &H5A
    Public mystrPhoto As String
    ''' <summary>
    ''' It has no bounds, so it stays Nothing until it is ReDim'd.
    ''' </summary>
    Public iGHeads() As Int32
    Public grs As DataTable 'Reports Specific Record Set used throughout
    Public strmsgbox As String


    Public strSql As String, strSysdir As String, gstrusercd As String
    Public mCn As OleDbConnection, AppPath As String, AppDataPath As String, AppQuery As String, AppMyMainQuery As String, AppMyQuery As String
    Public AppSDate As String, AppEDate As String, AppNPara As String, AppMyParaFile As String, AppFile As String, AppMyQueryFile As String
    Public AppTop As String, AppNItem As String, AppPara() As String
    Public AppParaVal() As String, AppNPCount As Integer
    Public AppMyDelFlag As String, AppRun_Cur As String, AppFormatTyp As String
    Public AppExname As String, AppUsernm As String, AppRptId As String
    Public AppCompany As String
    Public AppCo_Id As String
    ''' <summary>
    ''' One year above BASE_YEAR.
    ''' </summary>
    Public Const LowestCIYear As Integer = 1981

    Public gsBankName As String
    ''' <summary>
    ''' The upper bound is inclusive, so this gives six slots, indexes 0 to 5.
    ''' </summary>
    Public sGVar(5) As String
    Public gstrToday As String
    Public m As Integer
    Public Const C_PackageExpiryMessage As String = "Corruption detected in System Registry"
    '////Forms Specific Variables
    Public SearchStr As String 'Used in Search Form
    '////
    Public Const C_PrevVoucherTotal As String = " Prev. Voucher Total" ' Insted of Pending
    Public Const C_OpeningBalance As String = " Opening Balance" ' Insted of Pending
    Public Const UDF_ERROR As String = "UDF_Error" ' Error Code for UDF
    Public Const BASE_YEAR As Integer = 1980 ' This is the lowest year for what you can create a date serial value
    Public KeyPass As String = ""
    Public strTxtLastSearch As String 'Used in BrowseText Form
    Public strFldLastSearch As String 'Used in BrowseText Form
    ''' <summary>
    ''' Form modes take values 0 to 6, and record states take 1 to 4.
    ''' </summary>
    Public Const FORM_DISPLAY As Byte = 0
    Public Const FORM_DISPLAYPROCESS As Byte = 1
    Public Const FORM_BROWSE As Byte = 2
    Public Const FORM_ENTRY As Byte = 3
    Public Const FORM_PROCESS As Byte = 4
    Public Const FORM_MDI As Byte = 5
    Public Const FORM_MODAL As Byte = 6
    Public Const N_DISPLAY As Byte = 1    'For MTypeChange,CurrRcd
    Public Const N_EDIT As Byte = 2       'For MTypeChange,CurrRcd
    Public Const N_NEW As Byte = 3        'For CurrRcd
    Public Const N_DELETE As Byte = 4     'For CurrRcd
    ''' <summary>
    ''' Field type codes take values 0 to 5.
    ''' </summary>
    Public Const fldText As Byte = 0
    Public Const fldNumber As Byte = 1
    Public Const fldCurrency As Byte = 2
    Public Const fldDate As Byte = 3
    Public Const fldBinary As Byte = 4
    Public Const fldBoolean As Byte = 5
    Public Const N_MAIN As Byte = 0
    Public Const N_DETAIL As Byte = 1
    Public Const N_ALL As Byte = 10
    Public Const NumberPixels As Byte = 90  'Grid Control
    Public Const TextPixels As Byte = 105   'Grid Control
    Public Const rndCurrency As Integer = 2
    Public Const MyMenuDisabledMsg As String = "Access Denied"
    Public Const MyCancelEditMsg As String = "Want to Cancel Editing ?"

    Public Const PreviewPrinter As String = "Epson FX-1050"
    Public Const TempFileNameForPrint As String = "tmpNorverex"
    Public Const WAIT_SECONDS As Byte = 2 'Used in Main_Frm Timer
    Public Const BIF_RETURNONLYFSDIRS As Integer = 1
    ''' <summary>
    ''' The usual buffer length to set before calling the path functions above.
    ''' </summary>
    Public Const MAX_PATH As Integer = 260
    Public Const SWP_NOMOVE As Integer = 2
    Public Const SWP_NOSIZE As Integer = 1
    Public Const SWP_NOACTIVATE As Integer = &H10
    Public Const SWP_SHOWWINDOW As Integer = &H40
    ''' <summary>
    ''' 2 Or 1 Or &amp;H10 Or &amp;H40 gives &amp;H53 (83): SetWindowPos keeps the position and
    ''' size, does not activate the window and shows it; pass HWND_TOPMOST (-1) to keep a window on
    ''' top and HWND_NOTOPMOST (-2) to release it.
    ''' </summary>
    Public Const flags = SWP_NOMOVE Or SWP_NOSIZE Or SWP_NOACTIVATE Or SWP_SHOWWINDOW
    Public Const HWND_TOPMOST As Integer = -1
    Public Const HWND_NOTOPMOST As Integer = -2
    ''' <summary>
    ''' Sent to a combo box with wParam True to open its list, or False to close it.
    ''' </summary>
    Public Const CB_SHOWDROPDOWN As Integer = &H14F
    Public Declare Sub SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer)
End Module
