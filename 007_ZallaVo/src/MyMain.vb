''' <summary>
''' Shared helpers used across the application: key-press filters for text input, string padding and
''' quote handling, COM object creation that registers its DLL and retries, drawing on controls,
''' cleanup of forms, tables and connections, and writing an appSettings entry. Main is the entry
''' point. It creates the global goCn, gdVar and goSvr objects and lets goSvr read the command line.
''' It then sets shared colours and sizes through AssignGlobalVariables, shows FrmMain modally and
''' tidies up after it closes. The key filters share the global strSql as scratch space, so each one
''' overwrites it before testing a key.
''' </summary>
Module MyMain
    ''' <summary>
    ''' Always returns a String. A null field gives "0" when IsNumber is set and an empty string
    ''' otherwise. A numeric field comes back as its text, and any other field has each single quote
    ''' replaced by a double-quote character, so it's becomes it"s. On Error Resume Next hides
    ''' conversion failures.
    ''' </summary>
    Public Function TCN(ByVal Field As Object, Optional ByVal IsNumber As Boolean = False) As String
        'Validate a Control's Value for Characters like '
        On Error Resume Next
        If IsDBNull(Field) Then
            If IsNumber = True Then
                TCN = 0
            Else
                TCN = ""
            End If
        Else
            If IsNumber = True Then
                TCN = Field
            Else
                TCN = Replace(Field, "'", """")
            End If
        End If
    End Function

    ''' <summary>
    ''' The padding count comes from the trimmed length, but str itself is returned untrimmed. So
    ''' "ab" with intLen 5 and "*" gives "ab***", while " ab" gives " ab***". When the trimmed
    ''' length already reaches intLen, the loop runs zero times and str is returned as is.
    ''' </summary>
    Public Function RPad(ByVal str As String, ByVal intLen As Integer, ByVal strChar As String) As String
        Dim intLent = Len(Trim$(str))
        Dim strPad As String = ""
        Dim intDiff As Integer = intLen - intLent
        For m = 1 To intDiff
            strPad = strPad + strChar
        Next
        RPad = str + strPad
    End Function

    ''' <summary>
    ''' Counts the same way as RPad but puts the padding before str, so "7" with intLen 3 and "0"
    ''' gives "007".
    ''' </summary>
    Public Function LPad(ByVal str As String, ByVal intLen As Integer, ByVal strChar As String) As String
        Dim intLent = Len(Trim$(str))
        Dim strPad As String = ""
        Dim intDiff As Integer = intLen - intLent
        For m = 1 To intDiff
            strPad = strPad + strChar
        Next
        LPad = strPad + str
    End Function

    ''' <summary>
    ''' Creates a COM object from its ProgID. On failure it runs regsvr32 on a DLL named after the
    ''' text before the first dot of the ProgID (Abc.Cls becomes Abc.dll), then retries.
    ''' </summary>
    Public Function mfnCreateobject(ByVal strprgcls As String, Optional ByVal blnSystem As Boolean = False) As Object
        On Error GoTo L0
        Static intCnt As Integer
        Dim intChk As Long

        ' The counter is reset on each call. Resume returns to the CreateObject line, not to this
        ' one, so the count keeps rising across retries. Failures one to three each trigger a
        ' registration and a retry, and the fourth failure shows the message and returns Nothing.
        intCnt = 1
        mfnCreateobject = CreateObject(strprgcls)
        Exit Function
L0:
        If intCnt > 3 Then
            MsgBox("Fatal Error In Registering DLL")
            Exit Function
        End If
        intCnt = intCnt + 1
        ' blnSystem picks the folder held in strSysDir; otherwise the DLL is taken from the dll
        ' subfolder of the startup folder.
        If blnSystem Then
            intChk = Shell("regsvr32 /s " & strSysDir & "\" & Left$(strprgcls, InStr(strprgcls, ".") - 1) & ".dll", AppWinStyle.Hide, True)
        Else
            intChk = Shell("regsvr32 /s " & Application.StartupPath & "\dll\" & Left$(strprgcls, InStr(strprgcls, ".") - 1) & ".dll", AppWinStyle.Hide, True)
        End If
        ' Shell waits for regsvr32 to finish before Resume retries CreateObject.
        Resume
    End Function

    ''' <summary>
    ''' Returns the key code when its character is a digit, an ASCII letter or a comma, or when the
    ''' key is backspace (8). Any other key returns 0, which a caller can use to discard the key
    ''' press.
    ''' </summary>
    Public Function funAlphaNum(ByVal intKey As Integer) As Long
        strSql = "0123456789abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ,"
        If InStr(1, strSql, Chr(intKey)) = 0 And intKey <> 8 Then funAlphaNum = 0 : Exit Function
        funAlphaNum = intKey
    End Function

    Public Sub FormatTxtNumber(ByVal ctrl As System.Windows.Forms.Control)
        ' A blank control becomes 0 before formatting. The #.00 pattern gives two decimals, and
        ' because # is optional, values below one show no leading zero.
        If Trim(ctrl.Text) = "" Then ctrl.Text = 0
        ctrl.Text = Format(ctrl.Text, "#.00")
    End Sub

    ''' <summary>
    ''' Accepts only h, a, e, f and p in either case, plus backspace. Letters come back as their
    ''' upper-case code, so 104 (h) returns 72 (H); any other key returns 0.
    ''' </summary>
    Public Function funAlphaMust(ByVal intKey As Integer) As Long
        strSql = "haefpAEFHP"
        If InStr(1, strSql, Chr(intKey)) = 0 And intKey <> 8 Then funAlphaMust = 0 : Exit Function
        If intKey = 104 Or intKey = 72 Then
            intKey = 72
        ElseIf intKey = 97 Or intKey = 65 Then
            intKey = 65
        ElseIf intKey = 101 Or intKey = 69 Then
            intKey = 69
        ElseIf intKey = 102 Or intKey = 70 Then
            intKey = 70
        ElseIf intKey = 112 Or intKey = 80 Then
            intKey = 80
        End If
        funAlphaMust = intKey
    End Function

    ''' <summary>
    ''' Picks the allowed character set from the filter type, then returns the key or 0 the same way
    ''' funAlphaNum does. If intOption matches none of the five types, strSql keeps whatever the
    ''' last filter routine left in it.
    ''' </summary>
    Public Function funKeyPress(ByVal intOption As clsServer.eFunkeyType, ByVal intKey As Integer) As Long
        If intOption = clsServer.eFunkeyType.geOnlyNum Then strSql = "0123456789"
        If intOption = clsServer.eFunkeyType.geNumdotcom Then strSql = "0123456789.,"
        If intOption = clsServer.eFunkeyType.geNumdotPlusmin Then strSql = "0123456789.+-"
        If intOption = clsServer.eFunkeyType.geNumdotPlusmincom Then strSql = "0123456789.+-,"
        If intOption = clsServer.eFunkeyType.geNumCom Then strSql = "0123456789,"
        If InStr(1, strSql, Chr(intKey)) = 0 And intKey <> 8 Then funKeyPress = 0 : Exit Function
        funKeyPress = intKey
    End Function

    ''' <summary>
    ''' Sets the application-wide colours as OLE colour values built with RGB, along with fixed
    ''' heights and widths, hot key codes and the company alias. It also creates new goCn, gdVar and
    ''' goSvr objects, replacing any already held in those globals.
    ''' </summary>
    Public Sub AssignGlobalVariables()
        gDebug = False
        clrFrmBack = RGB(216, 204, 184)
        clrRed = RGB(192, 0, 0)
        clrMyBackGroud = RGB(193, 199, 202)
        clrBuy = RGB(192, 0, 0)
        clrSell = RGB(0, 128, 0)
        clrBuyBack = RGB(225, 245, 255)
        clrSellBack = RGB(255, 235, 245)
        clrDebit = RGB(130, 0, 0)
        clrCredit = RGB(0, 0, 255)
        clrNormal = RGB(0, 0, 0)
        clrHiliteBar = RGB(255, 255, 225)
        clrOther = RGB(0, 0, 128)
        clrTotal = RGB(0, 0, 128)

        clrSlightGrey = RGB(223, 223, 223)
        clrAlternateRow = RGB(250, 240, 230)
        clrLossBack = RGB(255, 225, 225)
        clrLossFore = RGB(128, 0, 0)
        clrSlightGreen = RGB(240, 255, 240)
        clrGreen = RGB(0, 128, 0)
        clrSlightPink = RGB(255, 225, 225)
        clrSlightBlue = RGB(225, 225, 255)
        clrMessage = RGB(255, 255, 225)

        gDateHeight = 310
        gDateWidth = 1250
        gFilterHeight = 230
        gMessageHeight = 280
        hotKeyEmployee = 114
        hotKeyJump = 116
        hotKeyRepeatNarration = 120
        goCn = New clsCn
        gdVar = New CVars
        goSvr = New clsServer
        gAliasCompany = "Company"
    End Sub

    ''' <summary>
    ''' picFrm is late bound, so it must expose Width, Height, Refresh and CreateGraphics. Refresh
    ''' runs first so a pending repaint does not wipe the new lines. Lines drawn through
    ''' CreateGraphics are not kept and disappear on the next repaint.
    ''' </summary>
    Public Sub DrawGridLines(ByVal picFrm As Object, Optional ByVal AutoReDrawObj As Boolean = True)

        'this Method will draw the lines in the Grid.
        'using the pic param of control or screen is set as Parent.screen
        Dim iHS As Integer    ' Horizntal Start
        Dim iVS As Integer    ' Vertical Start
        Dim iHE As Integer    ' Horizntal End
        Dim iVE As Integer    ' Vertical End
        Dim i As Integer      ' Integer Variables
        Dim lClr As Long
        iHS = 0
        iVS = 0
        iHE = picFrm.Width + 1
        iVE = picFrm.Height + 1
        lClr = RGB(128, 128, 0)
        picFrm.Refresh()
        Dim g As System.Drawing.Graphics = picFrm.CreateGraphics()
        ' Draws one vertical black line per pixel column from 2 to Width+1, each running from y=1
        ' to Height+1. iVS is zero, so the subtraction does not shift anything.
        For i = 2 To iHE
            If Right$(i, 1) = 1 Then
                g.DrawLine(System.Drawing.Pens.Black, i - iVS, 1, i - iVS, iVE)
            Else
                g.DrawLine(System.Drawing.Pens.Black, i - iVS, 1, i - iVS, iVE)
            End If
        Next
        ' Y axis

        For i = 2 To iVE
            ' Draws one horizontal line per pixel row in the same way, each spanning the full
            ' width.
            g.DrawLine(System.Drawing.Pens.Black, 1, i - iHS, iHE, i - iHS)
        Next
        g.Dispose()

    End Sub

    'Function added for drawing rectangle without fill
    Public Sub DrawRectangle(ByVal picFrm As PictureBox, ByVal X As Single, ByVal Y As Single, ByVal w As Single, ByVal h As Single, ByVal lngClr As Long, Optional ByVal bNoFill As Boolean = False)
        ' lngClr is an OLE colour such as those built with RGB in AssignGlobalVariables, and
        ' FromOle converts it. bNoFill True draws only the outline; otherwise the area is filled.
        ' The Using blocks dispose the graphics, pen and brush even if drawing throws.
        Using g As System.Drawing.Graphics = picFrm.CreateGraphics()
            If bNoFill Then
                Using p As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(CInt(lngClr)))
                    g.DrawRectangle(p, X, Y, w, h)
                End Using
            Else
                Using b As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(CInt(lngClr)))
                    g.FillRectangle(b, X, Y, w, h)
                End Using
            End If
        End Using
    End Sub


    Public Sub DrawTilePicture(ByVal picSource As PictureBox, ByVal xScaleHeight As Single, ByVal xScaleWidth As Single, ByVal picDest As PictureBox, ByVal picHeight As Single, ByVal picWidth As Single)
        Dim x As Long, y As Long         ' Integer Variables
        ' These variables are to count from left-right,top_bottom
        Dim TwipX As Long, TwipY As Long ' These are counters to draw loop
        Dim iHe As Long, iWe As Long     ' Horizentally End,Verticaly End
        iWe = CLng(xScaleWidth)          ' Width of Picture Box
        iHe = CLng(xScaleHeight)         ' Height of Picture Box
        TwipX = CLng(picWidth)           ' This counter will help to draw
        TwipY = CLng(picHeight)          ' from left to right
        For x = 0 To iWe Step TwipX ' These loop will draw the picture
            For y = 0 To iHe Step TwipY ' One from left-right,top-bottom
            Next
        Next
    End Sub

    Public Sub DrawMDIBackground()  'frmMain is MainMDI
    End Sub

    Public Sub DrawMDIBackgroundGradient()
    End Sub

    ''' <summary>
    ''' Returns True only when GetAsyncKeyState reports Escape (27) as down or pressed since the
    ''' last check and the user then answers No. Answering Yes returns False, so printing carries
    ''' on.
    ''' </summary>
    Public Function Aborting(Optional ByVal sTitle As String = Nothing) As Boolean

        'It will return one if Escape is pressed. This is for Escaping from
        'Printing wait state.
        Aborting = False
        If GetAsyncKeyState(27) Then
            If MsgBox("Escape Pressed Want to Continue ... ", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, sTitle) = MsgBoxResult.No Then
                Aborting = True
            End If
        End If
    End Function

    Public Function ReturnDateFromField(ByVal vValue As Object, Optional ByVal sTime As String = "") As Date

        'Script to ConvertDate from Field Value
        On Error Resume Next
        ' Null or blank input returns the default Date, because Exit Function leaves the result
        ' unset.
        If IsDBNull(vValue) Then Exit Function
        If Trim(vValue & "") = "" Then Exit Function
        ' Formats the value with the day, month-name and year pattern plus any sTime pattern, and
        ' the text is converted back to Date on return. On Error Resume Next hides a failed
        ' conversion.
        ReturnDateFromField = Format(vValue, "dd/MMM/yyyy" & sTime)
    End Function

    ''' <summary>
    ''' Closes every form in the collection whose Name differs from sExcludeFrm and skips Nothing
    ''' entries. A Nothing exclusion compares as an empty string.
    ''' </summary>
    Private Sub UnloadLoadedForms(ByVal clnFrms As Collection, Optional ByVal sExcludeFrm As String = Nothing)

        'Unload All Loaded Form except .
        Dim frm As Form
        For Each frm In clnFrms
            If Not frm Is Nothing Then
                If Not frm.Name = sExcludeFrm Then frm.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' If LogOffUser fails, ShowErrorContinue decides what happens next. When it returns True and
    ''' gDebug is set, Resume repeats the failing call. In every other case, Resume Next carries on
    ''' after it.
    ''' </summary>
    Public Sub CloseAll()
        On Error GoTo LocalError
        'used to check for the process is stil in memory like PFA.ini process entry when the form was closed
        goSvr.LogOffUser()
        On Error Resume Next
        Exit Sub
LocalError:
        If goSvr.ShowErrorContinue(Nothing, "Bas:MyMain_CloseAll_Error") = True Then
            If gDebug Then Resume
        End If
        Resume Next

    End Sub


    ''' <summary>
    ''' After this, any code that uses goSvr, goCn or gdVar finds Nothing.
    ''' </summary>
    Public Sub ClearPublicObjects()
        gdVar = Nothing
        goSvr = Nothing
        goCn = Nothing
    End Sub

    ''' <summary>
    ''' Because the parameter is ByRef, the caller's variable becomes Nothing once the rows are
    ''' cleared.
    ''' </summary>
    Public Sub CloseRecordset(ByRef Myrs As System.Data.DataTable)
        If Myrs Is Nothing Then Exit Sub
        Myrs.Clear()
        Myrs = Nothing
    End Sub

    ''' <summary>
    ''' Closes the connection but leaves the caller's reference in place.
    ''' </summary>
    Public Sub CloseConnectionOnly(ByRef MyCn As System.Data.OleDb.OleDbConnection)
        If MyCn Is Nothing Then Exit Sub
        If Not MyCn.State = ConnectionState.Closed Then MyCn.Close()
    End Sub

    ''' <summary>
    ''' The caller's reference is set to Nothing only when the connection was open; a connection
    ''' that is already closed keeps its reference.
    ''' </summary>
    Public Sub CloseConnection(ByRef MyCn As System.Data.OleDb.OleDbConnection)
        If MyCn Is Nothing Then Exit Sub
        If Not MyCn.State = ConnectionState.Closed Then
            MyCn.Close()
            MyCn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The error handler falls through into ExitProc, so a failure and an incomplete login end the
    ''' same way. In both cases the other forms close, the globals are released and End stops the
    ''' process.
    ''' </summary>
    <STAThread()> _
    Public Sub Main()
        Dim Scol As New Collection
        On Error GoTo LocalError
        Cursor.Current = Cursors.WaitCursor
        ' These must exist before ReadEXECommand runs on goSvr. AssignGlobalVariables then creates
        ' fresh instances of all three.
        goCn = New clsCn
        gdVar = New CVars
        goSvr = New clsServer
        Dim frm As FrmMain
        Dim strEntry As String
        ' strEntry records the current step, so the error message shows where startup failed.
        strEntry = "AssignGlobalVariables"
        goSvr.ReadEXECommand(gSvr)
        AssignGlobalVariables()
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        strEntry = "Load_frmMain"
        frm = New FrmMain
        ' ShowDialog blocks until FrmMain closes, so the code below runs only after the user
        ' leaves the main form. In debug mode the form is shown a second time.
        frm.ShowDialog()
        Scol.Add(frm, "frmMain")
        If Not gDebug Then
            System.Windows.Forms.Cursor.Current = Cursors.Default
        Else
            frm.ShowDialog()
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End If

        ' Cargo carries the login outcome; "LoginNotDone" skips the parameter-file cleanup.
        If goSvr.Cargo = "LoginNotDone" Then GoTo ExitProc

        ' Deletes the parameter file only when a name is set and Dir finds the file.
        If Not Trim(goSvr.MyParaFile) = "" Then If Not Trim(Dir(goSvr.MyParaFile)) = "" Then Kill(goSvr.MyParaFile)
        UnloadLoadedForms(Scol, "frmMain")
        Scol = Nothing
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Exit Sub
LocalError:
        goSvr.ShowError(, "Bas:MyMain_Main_" & strEntry)
ExitProc:
        UnloadLoadedForms(Scol, "frmMain")
        ClearPublicObjects()
        Scol = Nothing
        System.Windows.Forms.Cursor.Current = Cursors.Default
        End
    End Sub

    ''' <summary>
    ''' Looks for the file in up to four folders, in this order: the startup folder, its Data
    ''' subfolder, the folder from ReturnFilePath for dboSystem (or a fixed fallback folder when
    ''' dboSystem is blank), and finally the fixed fallback folder. Because sCifName is ByRef, it
    ''' comes back holding the path that matched or the last path tried. Each miss is appended to
    ''' strName for the message.
    ''' </summary>
    Private Function CifPathFileExists(ByRef sCifName As String) As Boolean
        Dim strName As String = ""
        Dim currMyFile As String = sCifName
        Dim sFilePath As String

        ' check local folder
        sFilePath = System.Windows.Forms.Application.StartupPath
        sCifName = sFilePath & "\" & currMyFile
        If Start.FileExists(sCifName, "File Error", False) Then Return True
        strName = strName & vbCrLf & sCifName

        'check reports  folder
        sFilePath = System.Windows.Forms.Application.StartupPath & "\Data"
        sCifName = sFilePath & "\" & currMyFile
        If Start.FileExists(sCifName, "File Error", False) Then Return True
        strName = strName & vbCrLf & sCifName

        'check reports folder in installation folder
        If Trim(goSvr.dboSystem) <> "" Then
            sFilePath = goSvr.ReturnFilePath(goSvr.dboSystem)
            sCifName = sFilePath & "\" & currMyFile
        Else
            sFilePath = "E:\PFAEnc\Ovl"
            sCifName = sFilePath & "\" & currMyFile
        End If
        If Start.FileExists(sCifName, "File Error", False) Then Return True
        strName = strName & vbCrLf & sCifName

        ' check last default folder i.e. e:\PFAEnc\Ovl
        If Trim(goSvr.dboSystem) = "" Then GoTo ExitProc
        sFilePath = "E:\PFAEnc\Ovl"
        sCifName = sFilePath & "\" & currMyFile
        If Start.FileExists(sCifName, "File Error", False) Then Return True
        strName = strName & vbCrLf & sCifName

        MsgBox("Following File does not Exists" & vbCrLf & strName, MsgBoxStyle.Critical)
ExitProc:
    End Function

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal, so it's becomes
    ''' it''s.
    ''' </summary>
    Public Function RPL(ByVal str As String) As String
        Dim strTmp As String = ""
        strTmp = Replace(str, "'", "''")
        RPL = strTmp
    End Function

    ''' <summary>
    ''' 0 is Sunday and 6 is Saturday, the same numbering as .NET DayOfWeek. Any other value gives
    ''' an empty string.
    ''' </summary>
    Public Function CDay(ByVal iDay As Integer) As String
        Dim m_Day As String = ""

        Select Case iDay
            Case 0
                m_Day = "Sunday"
            Case 1
                m_Day = "Monday"
            Case 2
                m_Day = "Tuesday"
            Case 3
                m_Day = "Wednesday"
            Case 4
                m_Day = "Thursday"
            Case 5
                m_Day = "Friday"
            Case 6
                m_Day = "Saturday"
        End Select
        CDay = m_Day
    End Function

    Public Sub ExcelConv(ByVal ExFileName As String)
    End Sub

    ''' <summary>
    ''' Writes a key/value pair into the appSettings of App.config in the current working directory.
    ''' Returns an empty string on success, and also when the file does not exist, in which case
    ''' nothing is written.
    ''' </summary>
    Public Function Save_Config_Parameter(ByVal MyKey As String, ByVal MyValue As String) As String
        Dim myData As New System.Xml.XmlDocument
        Dim MyRoot As System.Xml.XmlNode
        Dim MyNewNode As System.Xml.XmlNode
        Dim MyNewChild As System.Xml.XmlNode
        Dim myNewAttr As System.Xml.XmlNode
        Dim MyRtn As String = ""

        If System.IO.File.Exists("App.config") Then
            ' Clearing XmlResolver stops the load from fetching external resources such as a DTD.
            myData.XmlResolver = Nothing
            myData.Load("App.config")

            ' ' try and find a node <add Key=KeyName Value="???"/>, if it doesn't exist, create it
            MyNewChild = myData.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key=""" & MyKey & """]")
            If MyNewChild Is Nothing Then
                MyNewChild = myData.CreateNode(System.Xml.XmlNodeType.Element, "add", "")
                ' ' set Key name attribute
                myNewAttr = myData.CreateNode(System.Xml.XmlNodeType.Attribute, "key", "")
                myNewAttr.Value = MyKey
                MyNewChild.Attributes.SetNamedItem(myNewAttr)
                ' ' // set Value attribute (notice we have to set the Value attribute for key attribute to work

                myNewAttr = myData.CreateNode(System.Xml.XmlNodeType.Attribute, "value", "")
                myNewAttr.Value = MyValue
                MyNewChild.Attributes.SetNamedItem(myNewAttr)

                ' Let's try and find the node to which we want to add our newly created node
                MyNewNode = myData.DocumentElement.SelectSingleNode("/configuration/appSettings")
                If Not MyNewNode Is Nothing Then
                    MyNewNode.AppendChild(MyNewChild)
                Else
                    ' The document is still saved below, just without the new entry, and the
                    ' caller receives "ERROR".
                    MyRtn = "ERROR"
                End If

                ' ' // If node exists, let's change the Value attribute
            Else
                ' For an existing entry only the value attribute changes, so the key is never
                ' added twice.
                MyNewChild.Attributes.GetNamedItem("value").Value = MyValue
            End If
            myData.Save("App.config")  ' Save it back to the ".config" file
            myData = Nothing
        End If
        Return MyRtn
    End Function


End Module
