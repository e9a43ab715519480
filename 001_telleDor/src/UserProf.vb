Imports _telleDor.Constant

Module UserProf
    Public dsDomainRoles As New DataSet

    'User profile variables 

    Public u_UserID As Int32                           'ID of the user by which he is identified in profile
    Public u_UserName As String
    Public u_UserType As clsServer.svrUserType
    Public u_LogedIn As Boolean
    Public u_dDomainId As Integer
    Public u_dDomainName As String
    Public u_CurrentReportID As String
    Public u_CurrentRptType As Integer
    Public u_CurDomainRole As String                   ' Role name assigned to the user in present logged domain
    Public u_RptPath As String
    Public dsUser As New DataSet

    Private sStr As String

    Private mCn As OleDb.OleDbConnection
    Public btnShRpt As Boolean = False

    Private IsParam As Boolean = False
    Public Para As String                              'the command line the last View/Export Report started

    ''' <summary>
    ''' Sets the visibility of the main form's manager menus and buttons from the rights string
    ''' stored for the current user and domain. It loads the right master rows of type 0 and the
    ''' user's ARights rows into one scratch DataSet, then checks each master flag against the first
    ''' ARights row only.
    ''' </summary>
    Public Sub AssignDomainRights()
        Dim odbInd As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim dsToolstrip As DataSet
        Dim drRightMaster, drtempMaster As DataRow
        Dim sFlag As String
        Dim IsRight As Int16

        ' A fresh DataSet on each call, so tables and rows from an earlier call never mix into
        ' this one.
        dsToolstrip = New DataSet
        Try
            goCn.SetConnectionProperties(odbInd, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "<password>")
            ' A user named "Guest" after trimming gets extra in-memory rows that are never written
            ' back. These are one "ACC" master row, plus one "ACC" ARights row for each row in
            ' dsUser's "Users" table.
            If Trim(u_UserName) = "Guest" Then


                sStr = "SELECT * FROM UserRightsMaster WHERE Righttype = 0 order by orders"
                goCn.OpenRecordsetEditable(dsToolstrip, sStr, odbInd, "UserRightsMaster")
                ' DataSet table lookup by name ignores case when only one table matches, so this
                ' lowercase spelling still reaches the UserRightsMaster table loaded just above.
                drtempMaster = dsToolstrip.Tables("UserRightsmaster").NewRow()
                drtempMaster.Item("RightFlag") = "ACC"
                dsToolstrip.Tables("UserRightsMaster").Rows.Add(drtempMaster)
                ' Each ID is concatenated as a number. This filter picks the one domain the user
                ' is logged into, not every domain they belong to.
                sStr = "SELECT * FROM ARights WHERE UserID = " & u_UserID & " AND DomainID = " & u_dDomainId
                goCn.OpenRecordsetEditable(dsToolstrip, sStr, odbInd, "ARights")

                ' These rows are appended after any rows the query returned. Only Rows(0) is read
                ' later, so a Guest with a stored ARights row uses that stored row. Otherwise the
                ' Guest uses the first "Users" row, whose Rights is "ACC".
                For Each drUser As DataRow In dsUser.Tables("Users").Rows
                    Dim drtempUsr As DataRow = dsToolstrip.Tables("ARights").NewRow()
                    drtempUsr.Item("DomainID") = drUser("DomainID")
                    drtempUsr.Item("UserID") = drUser("UserID")
                    drtempUsr.Item("Rights") = "ACC"
                    dsToolstrip.Tables("ARights").Rows.Add(drtempUsr)
                Next
            Else
                sStr = "SELECT * FROM UserRightsMaster WHERE Righttype = 0 order by orders"
                goCn.OpenRecordsetEditable(dsToolstrip, sStr, odbInd, "UserRightsMaster")
                sStr = "SELECT * FROM ARights WHERE UserID = " & u_UserID & " AND DomainID = " & u_dDomainId
                goCn.OpenRecordsetEditable(dsToolstrip, sStr, odbInd, "ARights")
            End If
            ' The placeholder row with empty Rights lets every later Rows(0) lookup succeed. InStr
            ' of any flag in an empty string is 0, so every checked menu ends up hidden.
            If dsToolstrip.Tables("ARights").Rows.Count = 0 Then
                Dim drNoRights As DataRow = dsToolstrip.Tables("ARights").NewRow()
                drNoRights.Item("DomainID") = u_dDomainId
                drNoRights.Item("UserID") = u_UserID
                drNoRights.Item("Rights") = ""
                dsToolstrip.Tables("ARights").Rows.Add(drNoRights)
            End If
            ' Each master row is matched on its trimmed RightFlag. A flag that no Case names, such
            ' as the Guest "ACC" row, changes nothing in the Select.
            For Each drRightMaster In dsToolstrip.Tables("UserRightsMaster").Rows

                sFlag = Trim(drRightMaster("RightFlag"))

                Select Case sFlag

                    Case "APM"
                        ' InStr gives the 1-based position of the flag in the rights text, or 0
                        ' when it is absent. For example, Rights "APM,ARM" gives 1 for "APM" and 5
                        ' for "ARM", so both items are shown. This is a substring test, not a
                        ' split on commas.
                        IsRight = InStr(1, dsToolstrip.Tables("ARights").Rows(0).Item("Rights"), sFlag)
                        If IsRight = 0 Then
                            MyMain.frmMain.mnuParameterManager.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                        Else
                            MyMain.frmMain.mnuParameterManager.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                        End If
                    Case "ADM"
                        IsRight = InStr(1, dsToolstrip.Tables("ARights").Rows(0).Item("Rights"), sFlag)
                        If IsRight = 0 Then
                            MyMain.frmMain.mnuDomainManager.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                        Else
                            MyMain.frmMain.mnuDomainManager.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                        End If
                    Case "AUM"
                        IsRight = InStr(1, dsToolstrip.Tables("ARights").Rows(0).Item("Rights"), sFlag)
                        If IsRight = 0 Then
                            MyMain.frmMain.mnuUserManager.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                        Else
                            MyMain.frmMain.mnuUserManager.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                        End If
                    Case "ASM"
                        IsRight = InStr(1, dsToolstrip.Tables("ARights").Rows(0).Item("Rights"), sFlag)
                        If IsRight = 0 Then
                            MyMain.frmMain.mnuServerManager.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                        Else
                            MyMain.frmMain.mnuServerManager.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                        End If
                    Case "ARM"
                        IsRight = InStr(1, dsToolstrip.Tables("ARights").Rows(0).Item("Rights"), sFlag)
                        If IsRight = 0 Then
                            MyMain.frmMain.btnReportWriter.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                        Else
                            MyMain.frmMain.btnReportWriter.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                        End If

                    Case "AQM"
                        IsRight = InStr(1, dsToolstrip.Tables("ARights").Rows(0).Item("Rights"), sFlag)
                        If IsRight = 0 Then
                            MyMain.frmMain.mnuQueryManager.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                        Else
                            MyMain.frmMain.mnuQueryManager.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                        End If
                    Case "ARR"
                        IsRight = InStr(1, dsToolstrip.Tables("ARights").Rows(0).Item("Rights"), sFlag)
                        If IsRight = 0 Then
                            MyMain.frmMain.btnReportRights.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                        Else
                            MyMain.frmMain.btnReportRights.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                        End If

                    ' The "AIE" flag hides Import/Export without looking at the user's rights.
                    Case "AIE"
                        MyMain.frmMain.mnuImpExp.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

                End Select
                ' This runs on every pass through the loop. Whenever the master table has at least
                ' one row, mnuImpExp ends up hidden whatever the rights are.
                MyMain.frmMain.mnuImpExp.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

            Next
            ' This is reached only on success. An exception skips it and only shows the message.
            CloseConnection(odbInd)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the shared report context menu from the comma-separated rights that the current
    ''' user holds on u_CurrentReportID. Only the "VRP" and "ERP" flags produce items, wired to
    ''' ShowRpt and ExportRpt. btnShRpt tells the caller whether a view item was added.
    ''' </summary>
    Public Sub AssignReportRights()
        ' This is reset before any lookup, so a report with no rights row leaves btnShRpt False
        ' and the menu empty.
        btnShRpt = False

        ' Clearing first stops items from the previously selected report from building up.
        MyMain.ContextMenuStrip1.Items.Clear()

        Dim dsReportRights As New DataSet
        ' Uses the module-level mCn, which FindParam also opens and closes. The two calls happen
        ' one after the other, so they never hold the connection at the same time.
        goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "<password>")

        ' Single quotes in the report ID are doubled so the ID stays inside the SQL string
        ' literal.
        sStr = "SELECT R.RptID, R.UserID, R.Rights FROM RptUrights AS R  WHERE R.RptID = '" & Replace(u_CurrentReportID, "'", "''") & "' AND R.UserID = " & u_UserID
        goCn.OpenRecordsetEditable(dsReportRights, sStr, mCn, "RptURights")

        ' The type-1 master rows supply the display text for each report-level flag. The column
        ' order RightFlag, RightDescription is what lets Item(1) below read the description.
        sStr = "SELECT RightFlag, RightDescription FROM UserRightsMaster WHERE RightType=1"
        goCn.OpenRecordsetEditable(dsReportRights, sStr, mCn, "UserRights")

        ' Only the first matching row is used if the user somehow has several for this report.
        If dsReportRights.Tables("RptURights").Rows.Count <> 0 Then

            ' For example, Rights "VRP, ERP" splits into "VRP" and " ERP". The Trim calls below
            ' turn the second into "ERP".
            Dim sArRights() = Split(dsReportRights.Tables("RptURights").Rows(0).Item("Rights"), ",")
            Dim i As Int32

            For i = 0 To sArRights.Length - 1
                Dim T As New ToolStripMenuItem

                Dim drUserRight() As DataRow
                ' An in-memory filter on the loaded master rows, so no extra query runs for each
                ' flag.
                drUserRight = dsReportRights.Tables("UserRights").Select("RightFlag='" & Trim(sArRights(i)) & "'")

                ' A flag with no master description is skipped, and its new menu item is never
                ' added.
                If drUserRight.Length <> 0 Then
                    T.Text = Trim(drUserRight(0).Item(1))
                    ' Only these two flags become menu items. Any other flag found in the master
                    ' table is ignored here.
                    If Trim(sArRights(i)) = "VRP" Then
                        MyMain.ContextMenuStrip1.Items.Add(T)
                        btnShRpt = True
                        ' The handlers read u_CurrentReportID and u_CurrentRptType when clicked,
                        ' not when built. These must still describe this report when the user
                        ' clicks.
                        AddHandler T.Click, New EventHandler(AddressOf ShowRpt)
                    ElseIf Trim(sArRights(i)) = "ERP" Then
                        MyMain.ContextMenuStrip1.Items.Add(T)
                        AddHandler T.Click, New EventHandler(AddressOf ExportRpt)
                    End If
                End If
                drUserRight = Nothing
            Next
        End If

        ' The connection closes only on the normal path. This method has no Try block, so an error
        ' goes to the caller.
        CloseConnection(mCn)
    End Sub

    ''' <summary>
    ''' Click handler for the view item. It launches the external viewer that matches
    ''' u_CurrentRptType. If FindParam finds parameter queries for the report, it first collects
    ''' values through frmCallPara and appends them to the command line as bracketed Key=Value
    ''' tokens.
    ''' </summary>
    Public Sub ShowRpt(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Para is cleared first, so after a cancelled dialog or an unhandled type it stays
            ' empty rather than holding the previous command line.
            Para = ""
            Dim frm As _telleDor.frmCallPara
            Dim iCountS As Integer
            Dim iCountN As Integer
            Dim sPara As String
            Dim sNPara As String
            Dim sDPara As String

            Dim Parn As _telleDor.frmCallPara
            Dim iCountSn As Integer
            Dim iCountNn As Integer
            Dim sParan As String
            Dim sNParan As String
            Dim sDParan As String
            ' Type 0 and type 1 differ only in which executable under the startup folder they
            ' start. Type 3 opens u_RptPath with its associated program. Type 2 and any other
            ' value do nothing.
            Select Case u_CurrentRptType
                Case 0
                    ' FindParam only ever sets IsParam to True. The caller reads it and then
                    ' resets it.
                    FindParam()
                    ' With no parameter queries the report is launched at once with only the fixed
                    ' tokens, and the dialog is skipped.
                    If IsParam = False Then
                        Para = IO.Path.Combine(Application.StartupPath, "ZallaVo.exe") & " [BackEnd=9][Path=" & goSvr.DataPath & _
                                               "][ExSvrName=" & goSvr.ExSvrName & _
                                               "][RptID=" & Trim(u_CurrentReportID) _
                                               & "][UserName=" & u_UserName & _
                                               "][DomainID=" & u_dDomainId & "]"
                        ' Shell returns without waiting for the viewer, because Wait is False. The
                        ' viewer runs on its own, and this handler finishes right away.
                        Shell(Para, AppWinStyle.MaximizedFocus, False)
                        Exit Sub
                    Else
                        ' The reset is needed because FindParam never sets IsParam to False.
                        ' Without it, every later report would be treated as having parameters.
                        IsParam = False
                    End If
                    ' frmCallPara is expected to fill the goSvr parameter counts, names and values
                    ' that are read below once the dialog returns OK.
                    frm = New _telleDor.frmCallPara
                    frm.ShowDialog()
                    If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                        ' Each group starts with its count and the NC_Para header, then one token
                        ' per parameter. For example, NC_CountS = 2 gives
                        ' "[NC_CountS=2][NC_ParaS=…][name1=value1][name2=value2]".
                        sPara = "[NC_CountS=" & goSvr.NC_CountS & "][NC_ParaS=" & goSvr.NC_ParaS & "]"
                        ' These arrays are read from index 1 up to the count. A count of 0 leaves
                        ' only the two header tokens.
                        For iCountS = 1 To goSvr.NC_CountS
                            sPara = Trim(sPara & "[" & goSvr.ParaS(iCountS) & "=" & goSvr.ParaValS(iCountS) & "]")
                        Next
                        sNPara = "[NC_CountN=" & goSvr.NC_CountN & "][NC_ParaN=" & goSvr.NC_ParaN & "]"
                        For iCountN = 1 To goSvr.NC_CountN
                            sNPara = Trim(sNPara & "[" & goSvr.ParaN(iCountN) & "=" & goSvr.ParaValN(iCountN) & "]")
                        Next
                        sDPara = "[NC_CountD=" & goSvr.NC_CountD & "][NC_ParaD=" & goSvr.NC_ParaD & "]"
                        For iCountN = 1 To goSvr.NC_CountD
                            sDPara = Trim(sDPara & "[" & goSvr.ParaD(iCountN) & "=" & goSvr.ParaValD(iCountN) & "]")
                        Next
                        ' The parameter groups follow the fixed tokens in the order S, N, D. Para
                        ' keeps this final command line after launch.
                        Para = IO.Path.Combine(Application.StartupPath, "ZallaVo.exe") & " [BackEnd=9][Path=" & goSvr.DataPath & _
                                                  "][ExSvrName=" & goSvr.ExSvrName & _
                                                  "][RptID=" & Trim(u_CurrentReportID) _
                                                  & "][UserName=" & u_UserName & _
                                                  "][DomainID=" & u_dDomainId & "]" & sPara & sNPara & sDPara
                        Shell(Para, AppWinStyle.MaximizedFocus, False)
                    End If

                ' This mirrors type 0 exactly, with its own set of local variables, except for the
                ' executable that is started.
                Case 1
                    FindParam()
                    If IsParam = False Then
                        Para = IO.Path.Combine(Application.StartupPath, "Cube.exe") & " [BackEnd=9][Path=" & goSvr.DataPath & _
                                                   "][ExSvrName=" & goSvr.ExSvrName & _
                                                   "][RptID=" & Trim(u_CurrentReportID) _
                                                   & "][UserName=" & u_UserName & _
                                                   "][DomainID=" & u_dDomainId & "]"
                        Shell(Para, AppWinStyle.MaximizedFocus, False)
                        Exit Sub
                    Else
                        IsParam = False
                    End If
                    Parn = New _telleDor.frmCallPara
                    Parn.ShowDialog()
                    If Parn.DialogResult = Windows.Forms.DialogResult.OK Then
                        sParan = "[NC_CountS=" & goSvr.NC_CountS & "][NC_ParaS=" & goSvr.NC_ParaS & "]"
                        For iCountSn = 1 To goSvr.NC_CountS
                            sParan = Trim(sParan & "[" & goSvr.ParaS(iCountSn) & "=" & goSvr.ParaValS(iCountSn) & "]")
                        Next
                        sNParan = "[NC_CountN=" & goSvr.NC_CountN & "][NC_ParaN=" & goSvr.NC_ParaN & "]"
                        For iCountNn = 1 To goSvr.NC_CountN
                            sNParan = Trim(sNParan & "[" & goSvr.ParaN(iCountNn) & "=" & goSvr.ParaValN(iCountNn) & "]")
                        Next
                        sDParan = "[NC_CountD=" & goSvr.NC_CountD & "][NC_ParaD=" & goSvr.NC_ParaD & "]"
                        For iCountNn = 1 To goSvr.NC_CountD
                            sDParan = Trim(sDParan & "[" & goSvr.ParaD(iCountNn) & "=" & goSvr.ParaValD(iCountNn) & "]")
                        Next

                        Para = IO.Path.Combine(Application.StartupPath, "Cube.exe") & " [BackEnd=9][Path=" & goSvr.DataPath & _
                                                  "][ExSvrName=" & goSvr.ExSvrName & _
                                                  "][RptID=" & Trim(u_CurrentReportID) _
                                                  & "][UserName=" & u_UserName & _
                                                  "][DomainID=" & u_dDomainId & "]" & sParan & sNParan & sDParan
                        Shell(Para, AppWinStyle.MaximizedFocus, False)
                    End If


                ' The type-3 path is handed to the shell as it is, so its file association decides
                ' what opens. A missing file raises an error that the Catch below reports.
                Case 3
                    System.Diagnostics.Process.Start(u_RptPath)

                Case 2

            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Click handler for the export item. It asks for an export format and name through FrmExport,
    ''' then launches the same viewers as ShowRpt with extra FormatTyp and ExName tokens. Parameter
    ''' values are gathered the same way when FindParam reports parameter queries.
    ''' </summary>
    Public Sub ExportRpt(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Para = ""
            Dim frmExport As _telleDor.FrmExport

            frmExport = New _telleDor.FrmExport
            ' FrmExport is expected to set goSvr.FormatTyp and goSvr.ExName. Its dialog result is
            ' not checked. Only these two values decide whether to go on.
            frmExport.ShowDialog()

            ' If either value is blank after trimming, nothing is launched and Para stays empty.
            ' This is the case when the dialog leaves them unset.
            If goSvr.FormatTyp.Trim = "" Or goSvr.ExName.Trim = "" Then
                Exit Sub
            End If


            Dim frm As _telleDor.frmCallPara
            Dim iCountS As Integer
            Dim iCountN As Integer
            Dim sPara As String
            Dim sNPara As String
            Dim sDPara As String


            Dim frmP As _telleDor.frmCallPara
            Dim iCountSp As Integer
            Dim iCountNp As Integer
            Dim sParap As String
            Dim sNParap As String
            Dim sDParap As String

            ' Only types 0 and 1 can be exported. Type 3 and every other type reach Case Else and
            ' do nothing.
            Select Case u_CurrentRptType


                Case 0
                    FindParam()
                    If IsParam = False Then
                        ' The FormatTyp and ExName tokens sit between RptID and UserName. In
                        ' ShowRpt, UserName follows RptID directly.
                        Para = IO.Path.Combine(Application.StartupPath, "ZallaVo.exe") & " [BackEnd=9][Path=" & goSvr.DataPath & _
                                         "][ExSvrName=" & goSvr.ExSvrName & _
                                         "][RptID=" & Trim(u_CurrentReportID) & "][FormatTyp=" & goSvr.FormatTyp _
                                         & "][ExName=" & goSvr.ExName & _
                                         "][UserName=" & u_UserName & "][DomainID=" & u_dDomainId & "]"
                        Shell(Para, AppWinStyle.MaximizedFocus, False)
                        Exit Sub
                    Else
                        IsParam = False
                    End If
                    frm = New _telleDor.frmCallPara
                    frm.ShowDialog()
                    If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                        sPara = "[NC_CountS=" & goSvr.NC_CountS & "][NC_ParaS=" & goSvr.NC_ParaS & "]"
                        For iCountS = 1 To goSvr.NC_CountS
                            sPara = Trim(sPara & "[" & goSvr.ParaS(iCountS) & "=" & goSvr.ParaValS(iCountS) & "]")
                        Next
                        sNPara = "[NC_CountN=" & goSvr.NC_CountN & "][NC_ParaN=" & goSvr.NC_ParaN & "]"
                        For iCountN = 1 To goSvr.NC_CountN
                            sNPara = Trim(sNPara & "[" & goSvr.ParaN(iCountN) & "=" & goSvr.ParaValN(iCountN) & "]")
                        Next
                        sDPara = "[NC_CountD=" & goSvr.NC_CountD & "][NC_ParaD=" & goSvr.NC_ParaD & "]"
                        For iCountN = 1 To goSvr.NC_CountD
                            sDPara = Trim(sDPara & "[" & goSvr.ParaD(iCountN) & "=" & goSvr.ParaValD(iCountN) & "]")
                        Next
                        Para = IO.Path.Combine(Application.StartupPath, "ZallaVo.exe") & " [BackEnd=9][Path=" & goSvr.DataPath & _
                                         "][ExSvrName=" & goSvr.ExSvrName & _
                                         "][RptID=" & Trim(u_CurrentReportID) & "][FormatTyp=" & goSvr.FormatTyp _
                                         & "][ExName=" & goSvr.ExName & _
                                         "][UserName=" & u_UserName & "][DomainID=" & u_dDomainId & "]" & sPara & sNPara & sDPara
                        Shell(Para, AppWinStyle.MaximizedFocus, False)
                    End If
                Case 1
                    FindParam()
                    ' This has the same outcome as type 0, written as If/Else instead of an early
                    ' Exit Sub.
                    If IsParam = False Then
                        Para = IO.Path.Combine(Application.StartupPath, "Cube.exe") & " [BackEnd=9][Path=" & goSvr.DataPath & _
                                         "][ExSvrName=" & goSvr.ExSvrName & _
                                         "][RptID=" & Trim(u_CurrentReportID) & "][FormatTyp=" & goSvr.FormatTyp _
                                         & "][ExName=" & goSvr.ExName & _
                                         "][UserName=" & u_UserName & "][DomainID=" & u_dDomainId & "]"
                        Shell(Para, AppWinStyle.MaximizedFocus, False)
                    Else
                        ' IsParam is reset inside the Else branch, before the dialog, for the same
                        ' reason as in ShowRpt.
                        IsParam = False
                        frmP = New _telleDor.frmCallPara
                        frmP.ShowDialog()
                        If frmP.DialogResult = Windows.Forms.DialogResult.OK Then
                            sParap = "[NC_CountS=" & goSvr.NC_CountS & "][NC_ParaS=" & goSvr.NC_ParaS & "]"
                            For iCountSp = 1 To goSvr.NC_CountS
                                sParap = Trim(sParap & "[" & goSvr.ParaS(iCountSp) & "=" & goSvr.ParaValS(iCountSp) & "]")
                            Next
                            sNParap = "[NC_CountN=" & goSvr.NC_CountN & "][NC_ParaN=" & goSvr.NC_ParaN & "]"
                            For iCountNp = 1 To goSvr.NC_CountN
                                sNParap = Trim(sNParap & "[" & goSvr.ParaN(iCountNp) & "=" & goSvr.ParaValN(iCountNp) & "]")
                            Next
                            sDParap = "[NC_CountD=" & goSvr.NC_CountD & "][NC_ParaD=" & goSvr.NC_ParaD & "]"
                            For iCountNp = 1 To goSvr.NC_CountD
                                sDParap = Trim(sDParap & "[" & goSvr.ParaD(iCountNp) & "=" & goSvr.ParaValD(iCountNp) & "]")
                            Next
                            Para = IO.Path.Combine(Application.StartupPath, "Cube.exe") & " [BackEnd=9][Path=" & goSvr.DataPath & _
                                             "][ExSvrName=" & goSvr.ExSvrName & _
                                             "][RptID=" & Trim(u_CurrentReportID) & "][FormatTyp=" & goSvr.FormatTyp _
                                             & "][ExName=" & goSvr.ExName & _
                                             "][UserName=" & u_UserName & "][DomainID=" & u_dDomainId & "]" & sParap & sNParap & sDParap
                            Shell(Para, AppWinStyle.MaximizedFocus, False)
                        End If

                    End If
                Case Else

            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sets IsParam to True when at least one RptLevel row of the current report points to a
    ''' QueryID that has rows in Para_Query_Master. It stops at the first such match. Otherwise it
    ''' leaves IsParam as it was. This is why both callers reset IsParam after reading it.
    ''' </summary>
    Private Sub FindParam()
        Dim drTemp As DataRow
        Dim dsTemp As DataSet
        Try

            ' dsTemp is new on each call, so the Contains check below is always False at that
            ' point.
            dsTemp = New DataSet
            goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "<password>")
            ' The report ID is trimmed and its quotes are doubled, the same way as the filter in
            ' AssignReportRights.
            sStr = "SELECT * FROM RptLevel WHERE RptID ='" & Replace(Trim(u_CurrentReportID), "'", "''") & "'"
            If dsTemp.Tables.Contains("TempParaLevel") Then
                dsTemp.Tables("TempParaLevel").Clear()
            End If
            goCn.OpenRecordsetEditable(dsTemp, sStr, mCn, "TempParaLevel")
            ' A report with no RptLevel rows leaves IsParam unchanged, and the callers then launch
            ' without the dialog.
            If dsTemp.Tables("TempParaLevel").Rows.Count <> 0 Then
                For Each drTemp In dsTemp.Tables("TempParaLevel").Rows
                    ' QueryID is concatenated without quotes, so the query treats it as a number.
                    sStr = "SELECT * FROM Para_Query_Master WHERE QueryID=" & drTemp("QueryID")
                    ' From the second RptLevel row onward this table already exists. Clearing it
                    ' keeps the previous QueryID's rows out of the count below.
                    If dsTemp.Tables.Contains("TempLevelQ") Then
                        dsTemp.Tables("TempLevelQ").Clear()
                    End If
                    goCn.OpenRecordsetEditable(dsTemp, sStr, mCn, "TempLevelQ")
                    If dsTemp.Tables("TempLevelQ").Rows.Count <> 0 Then
                        ' Exit Sub inside the Try still runs the Finally block, so the connection
                        ' is closed on this path too.
                        IsParam = True
                        Exit Sub
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            CloseConnection(mCn)
        Finally
            ' This runs on every path. After an exception it runs after the Catch has already
            ' closed mCn, so the close is called twice.
            CloseConnection(mCn)
        End Try
    End Sub
End Module
