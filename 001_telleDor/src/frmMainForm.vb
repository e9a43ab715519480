Imports System.Data.OleDb
Imports _telleDor.clsServer
Public Class frmMainForm
    ''' <summary>
    ''' Shared connection for every query on this form. Each query path first configures it with
    ''' Constant.goCn.SetConnectionProperties, then releases it with CloseConnection once its rows
    ''' are loaded.
    ''' </summary>
    Dim mCn As OleDbConnection
    ''' <summary>
    ''' Declared WithEvents so that item_LinkClicked handles clicks on whichever NavBarItem is
    ''' assigned here. The handler treats the clicked link's Caption as a domain name.
    ''' </summary>
    Dim WithEvents item As DevExpress.XtraNavBar.NavBarItem

    ''' <summary>
    ''' Holds the RptPublic table (reports listed inside a domain folder) and the TempParaLevel and
    ''' TempLevelQ tables that FindParam fills. Each table is cleared and then refilled under the
    ''' same name, not recreated.
    ''' </summary>
    Dim dsMain As dsMain = New dsMain
    ''' <summary>
    ''' Holds a single RptRequest table that the inbox and the outbox both use. Opening either one
    ''' replaces the rows the other loaded.
    ''' </summary>
    Dim dsRqst As New DataSet
    ''' <summary>
    ''' Image index that ListViewMakeRow gives to each new row. Callers set it before adding rows,
    ''' and it keeps its last value between calls.
    ''' </summary>
    Dim imgNO As Integer
    Dim FolderType As svrFolder
    ''' <summary>
    ''' actRptFolder is the list mode that the click, double-click and show-report handlers branch
    ''' on. 0 is the public-report domain list, 1 is the my-report domain list, 2 is a report list
    ''' inside a domain, 3 is the inbox, and 4 is either the available-report domain list or the
    ''' outbox.
    ''' </summary>
    Dim dr As DataRow, dr1() As DataRow, actRptFolder As Integer
    Dim sStr As String
    Dim strRptType As String, strRptPath As String
    ''' <summary>
    ''' FindParam sets this to True when the selected report has a parameter query.
    ''' btnShowRpt_ItemClick resets it to False before opening the parameter dialog, so the flag
    ''' never carries over to the next report.
    ''' </summary>
    Dim IsParam As Boolean = False
    Dim sTPara() As String
    ''' <summary>
    ''' Records which navigation folder produced the current domain list. Click and double-click use
    ''' it to decide which context menu to attach and how to enable the Show Report button.
    ''' </summary>
    Dim clsFoldType As svrFolder

    Private Sub frmMainForm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form from its own KeyDown event.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmMainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Constant.goCn.SetConnectionProperties(mCn, Constant.goSvr.DataPath, svrServerName.svrSQLExpress, "Admin", "<password>", Nothing, Nothing)

        btnShowRpt.Enabled = False
        Dim dr As DataRow
        ' Picks every Users row for the logged-in user, one for each domain the user belongs to.
        ' The loop then finds the row for the active domain and looks up that domain's name in
        ' DomainMaster.
        Dim dr1 As DataRow() = UserProf.dsUser.Tables("Users").Select("UserID=" & UserProf.u_UserID)
        Dim drDm As DataRow()
        ' This checks the whole Users table, not dr1. When dr1 is empty, the loop simply runs zero
        ' times.
        If UserProf.dsUser.Tables("Users").Rows.Count <> 0 Then
            For Each dr In dr1
                drDm = UserProf.dsUser.Tables("DomainMaster").Select("DomainID=" & dr.Item("DomainID"))
                If UserProf.u_dDomainId = dr.Item("DomainID") Then
                    ' drDm(0) assumes that DomainMaster holds a row for every DomainID found in
                    ' Users. An empty match throws IndexOutOfRangeException here.
                    UserProf.u_dDomainName = Trim(drDm(0).Item("DomainName"))
                    actDomain2.EditValue = "Active Domain : " & UserProf.u_dDomainName
                End If
            Next
        End If
        lstView1.Items.Clear()
        ' Binds the switch combo to DomainMaster, with DomainID as the value and DomainName as the
        ' text. Setting EditValue to the active id preselects the current domain, and
        ' btnSwitchDomain_Click reads that value back.
        cboSwitchDomain.Properties.DataSource = UserProf.dsUser.Tables("DomainMaster")
        cboSwitchDomain.Properties.ValueMember = "DomainID"
        cboSwitchDomain.Properties.DisplayMember = "DomainName"
        cboSwitchDomain.EditValue = UserProf.u_dDomainId

        ' Keeps the label on frmMain in step with actDomain2. Every domain change below updates
        ' both places.
        frmMain.lblActiveDomain.Text = "Active Domain : " & Trim(UserProf.u_dDomainName)
        CloseConnection(mCn)
        ' Runs only after u_dDomainId and u_dDomainName are set, so the rights are worked out for
        ' the domain that was just resolved.
        UserProf.AssignDomainRights()
        ShowStrip("Form is Loaded Successfully!!!")
    End Sub

    Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub item_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles item.LinkClicked
        ' Finds the domain whose name equals the clicked caption. Single quotes are doubled for
        ' the Select filter, so a caption Bob's becomes DomainName='Bob''s'. No match leaves dr
        ' empty, and dr(0) then throws.
        Dim dr() As DataRow = UserProf.dsUser.Tables("DomainMaster").Select("DomainName='" & Replace(sender.Caption, "'", "''") & "'")
        UserProf.u_dDomainId = dr(0).Item("DomainID")
        UserProf.u_dDomainName = dr(0).Item("DomainName")
        ' The user type comes from the first Users row that has the chosen DomainID. The filter
        ' matches on domain only.
        Dim dr1() As DataRow = UserProf.dsUser.Tables("Users").Select("DomainID=" & UserProf.u_dDomainId)
        UserProf.u_UserType = dr1(0).Item("UserType")
        ' Users of type svrUser get the mnuUserM menu on frmMain disabled. Every other user type
        ' gets it enabled.
        If UserProf.u_UserType = clsServer.svrUserType.svrUser Then
            frmMain.mnuUserM.Enabled = False
        Else
            frmMain.mnuUserM.Enabled = True
        End If
        ' Rights are reassigned only after the domain id, name and user type are updated, because
        ' they depend on all three.
        UserProf.AssignDomainRights()
        actDomain2.EditValue = "Active Domain : " & UserProf.u_dDomainName
        ShowStrip(UserProf.u_dDomainName & " Activated")
    End Sub

    ''' <summary>
    ''' Adds one row with imgNO as its icon. item_title fills column 0, and each extra argument
    ''' fills the next column in order, so subitem_titles(0) becomes SubItems(1). For example, a
    ''' call with "North" and "Domain Folders" gives a row whose SubItems(1).Text is "Domain
    ''' Folders", which is what the click handlers test. With no extra arguments the bounds run from
    ''' 0 to -1 and the loop is skipped.
    ''' </summary>
    Private Sub ListViewMakeRow(ByVal lvw As ListView, ByVal item_title As String, ByVal ParamArray subitem_titles() As String)
        Dim item As ListViewItem = lvw.Items.Add(item_title, imgNO)
        Dim i As Integer
        For i = subitem_titles.GetLowerBound(0) To subitem_titles.GetUpperBound(0)
            item.SubItems.Add(subitem_titles(i))
        Next i
    End Sub

    Private Sub LargeIcons_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles LargeIcons.ItemClick
        ' Each of the four view handlers sets the ListView layout and swaps the view menu's icon
        ' to match.
        lstView1.View = View.LargeIcon
        mnuViewTypes.ImageIndex = 18
    End Sub

    Private Sub SmallIcons_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SmallIcons.ItemClick
        lstView1.View = View.SmallIcon
        mnuViewTypes.ImageIndex = 19
    End Sub

    Private Sub ListView_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ListView.ItemClick
        lstView1.View = View.List
        mnuViewTypes.ImageIndex = 22
    End Sub

    Private Sub DetailView_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DetailView.ItemClick
        lstView1.View = View.Details
        mnuViewTypes.ImageIndex = 21
    End Sub

    Private Sub lstView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstView1.Click
        ' The shared context menu is emptied on every click and rebuilt below for the current row.
        ' This stops items and their handlers from piling up across clicks.
        MyMain.ContextMenuStrip1.Items.Clear()
        If lstView1.SelectedItems.Count <> 0 Then
            ' Domain rows are recognised by the "Domain Folders" text in the hidden second column.
            ' A single click is enough to make that domain active, so a double-click that follows
            ' opens the folder of the domain just activated.
            If lstView1.SelectedItems.Item(0).SubItems.Item(1).Text = "Domain Folders" Then
                dr1 = UserProf.dsUser.Tables("DomainMaster").Select("DomainName='" & _
                                                                            Replace(lstView1.SelectedItems(0).SubItems.Item(0).Text, "'", "''") & "'")

                UserProf.u_dDomainId = dr1(0).Item("DomainID")
                UserProf.u_dDomainName = dr1(0).Item("DomainName")
                actDomain2.EditValue = "Active Domain : " & UserProf.u_dDomainName
                ShowStrip("Loaded Domain Folders")
                UserProf.AssignDomainRights()
                frmMain.lblActiveDomain.Text = "Active Domain : " & Trim(UserProf.u_dDomainName)
            End If

            ' In a report list, SubItems(2) is the ReportID column. The type label in SubItems(1)
            ' is mapped back to the numeric codes that DoubleClick read from RptMain: Grid 0, Cube
            ' 1, KPI 3.
            If actRptFolder = 2 Then
                UserProf.u_CurrentReportID = lstView1.SelectedItems(0).SubItems.Item(2).Text

                If lstView1.SelectedItems(0).SubItems.Item(1).Text = "Grid Report" Then
                    UserProf.u_CurrentRptType = 0
                ElseIf lstView1.SelectedItems(0).SubItems.Item(1).Text = "Cube Report" Then
                    UserProf.u_CurrentRptType = 1
                ElseIf lstView1.SelectedItems(0).SubItems.Item(1).Text = "KPI Report" Then
                    UserProf.u_CurrentRptType = 3
                    ' Only KPI rows carry a path, which is read from the zero-width ReportPath
                    ' column, SubItems(5). btnShowRpt_ItemClick opens this path for type 3.
                    UserProf.u_RptPath = lstView1.SelectedItems(0).SubItems.Item(5).Text
                End If

                'showing context menu
                If Not actRptFolder = 4 Then

                    ' Public and My reports get View and Export items that are wired to
                    ' UserProf.ShowRpt and UserProf.ExportRpt, and the Show Report button is
                    ' enabled. For available reports, the button state follows UserProf.btnShRpt
                    ' after AssignReportRights runs.
                    Select Case clsFoldType
                        Case svrFolder.svrFolderPublicRpt
                            btnShowRpt.Enabled = True
                            Dim mnuMenuitem As New System.Windows.Forms.ToolStripMenuItem()
                            mnuMenuitem.Text = "View Report"
                            MyMain.ContextMenuStrip1.Items.Add(mnuMenuitem)
                            AddHandler mnuMenuitem.Click, AddressOf UserProf.ShowRpt
                            Dim mnuMenuitem1 As New System.Windows.Forms.ToolStripMenuItem()
                            mnuMenuitem1.Text = "Export Report"
                            MyMain.ContextMenuStrip1.Items.Add(mnuMenuitem1)
                            AddHandler mnuMenuitem1.Click, AddressOf UserProf.ExportRpt
                        Case svrFolder.svrFolderAvailableRpt
                            UserProf.AssignReportRights()
                            If UserProf.btnShRpt = True Then
                                btnShowRpt.Enabled = True
                            Else
                                btnShowRpt.Enabled = False
                            End If
                        Case svrFolder.svrFolderMyRpt
                            btnShowRpt.Enabled = True
                            Dim mnuMenuitem As New System.Windows.Forms.ToolStripMenuItem()
                            mnuMenuitem.Text = "View Report"
                            MyMain.ContextMenuStrip1.Items.Add(mnuMenuitem)
                            AddHandler mnuMenuitem.Click, AddressOf UserProf.ShowRpt
                            Dim mnuMenuitem1 As New System.Windows.Forms.ToolStripMenuItem()
                            mnuMenuitem1.Text = "Export Report"
                            MyMain.ContextMenuStrip1.Items.Add(mnuMenuitem1)
                            AddHandler mnuMenuitem1.Click, AddressOf UserProf.ExportRpt
                        Case svrFolder.svrFolderComingRpt

                    End Select

                Else
                    Me.lstView1.ContextMenu = Nothing
                End If
            End If

            If actRptFolder = 3 Then
                ' In the inbox, SubItems(5) is the zero-width RqstID column, and its text is
                ' stored in rqstID.
                rqstID = lstView1.SelectedItems(0).SubItems.Item(5).Text
            End If
        Else
            ' With nothing selected, the button is disabled and the form-level context menu is
            ' removed.
            btnShowRpt.Enabled = False
            Me.ContextMenuStrip = Nothing
        End If
    End Sub

    Private Sub lstView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstView1.DoubleClick
        ' Double-clicking a domain row replaces the domain list with that domain's reports. The
        ' six columns match the argument order of ListViewMakeRow below: name, type, id, owner,
        ' modified date and path. ReportPath has width 0, so it is hidden but still readable by
        ' lstView1_Click.
        If lstView1.SelectedItems.Item(0).SubItems.Item(1).Text = "Domain Folders" Then
            lstView1.Columns.Clear()
            lstView1.Columns.Add("Report Name", 350, HorizontalAlignment.Left)
            lstView1.Columns.Add("Report Type", 100, HorizontalAlignment.Left)
            lstView1.Columns.Add("ReportID", 55, HorizontalAlignment.Left)
            lstView1.Columns.Add("Owner", 65, HorizontalAlignment.Left)
            lstView1.Columns.Add("Modified Date", 150, HorizontalAlignment.Left)
            lstView1.Columns.Add("ReportPath", 0, HorizontalAlignment.Left)

            Dim sRptQuery As String = ""
            ' Moves ReportID to the leftmost position on screen only. SubItems indexes are
            ' unchanged, so code still reads the id at index 2.
            lstView1.Columns.Item(2).DisplayIndex = 0

            ' The query depends on the mode set by the navigation link. Mode 0 lists public
            ' reports in the active domain. Mode 1 lists non-public reports that the user owns.
            ' Mode 4 lists non-public reports granted through RptURights but owned by someone
            ' else. Any other mode leaves sRptQuery empty.
            If actRptFolder = 0 Then
                sRptQuery = " Select RM.RptType as [ReportType], " & _
                        " RM.RptHead as [ReportName], " & _
                        " RM.DomainID, RM.RptID as [ReportID], " & _
                        "  U.UserName, RM.LastModifiedDateTime, RM.RptPath as [ReportPath]" & _
                        " FROM RptMain AS RM INNER JOIN " & _
                        " UserMaster AS U ON RM.OwnerUser = U.UserID " & _
                        " WHERE RM.IsPublic = 1 AND RM.DomainID = " & UserProf.u_dDomainId

            ElseIf actRptFolder = 1 Then
                sRptQuery = " Select RM.RptType as [ReportType], " & _
            " RM.RptHead as [ReportName], " & _
            " RM.DomainID, RM.RptID as [ReportID], " & _
            " U.UserName, RM.LastModifiedDateTime , RM.RptPath as [ReportPath]" & _
            " FROM RptMain AS RM INNER JOIN " & _
            " UserMaster AS U ON RM.OwnerUser = U.UserID " & _
            " WHERE RM.IsPublic <> 1 AND RM.DomainID = " & UserProf.u_dDomainId & _
            " AND RM.OwnerUser = " & UserProf.u_UserID
            Else
                If actRptFolder = 4 Then
                    sRptQuery = " Select RM.RptType as [ReportType], " & _
                    " RM.RptHead as [ReportName], " & _
                    " RM.DomainID, RM.RptID as [ReportID], " & _
                    " U.UserName, RM.LastModifiedDateTime , RM.RptPath as [ReportPath]" & _
                    " FROM RptMain AS RM INNER JOIN " & _
                    " UserMaster AS U ON RM.OwnerUser = U.UserID " & _
                    " WHERE  RM.DomainID = " & UserProf.u_dDomainId & _
                    " AND (RM.IsPublic <> 1 AND RM.RptID IN " & _
                    " (SELECT RptID FROM RptURights WHERE UserID = " & _
                    UserProf.u_UserID & "))" & _
                    " AND RM.OwnerUser <> " & _
                    UserProf.u_UserID
                End If
            End If

            lstView1.Items.Clear()

            Constant.goCn.SetConnectionProperties(mCn, Constant.goSvr.DataPath, svrServerName.svrSQLExpress, "Admin", "<password>", Nothing, Nothing)
            ' Clears the previous folder's rows so that the refill does not mix two domains'
            ' reports in RptPublic.
            If dsMain.Tables.Contains("RptPublic") Then
                dsMain.Tables("RptPublic").Clear()
            End If
            Constant.goCn.OpenRecordsetEditable(dsMain, sRptQuery, mCn, "RptPublic")

            ' Folder types that allow report actions share MyMain.ContextMenuStrip1, whose items
            ' lstView1_Click fills per selected row. Coming and Domain folders get no menu.
            Select Case clsFoldType
                Case svrFolder.svrFolderAvailableRpt
                    lstView1.ContextMenuStrip = MyMain.ContextMenuStrip1
                Case svrFolder.svrFolderMyRpt
                    lstView1.ContextMenuStrip = MyMain.ContextMenuStrip1
                Case svrFolder.svrFolderPublicRpt
                    lstView1.ContextMenuStrip = MyMain.ContextMenuStrip1
                Case svrFolder.svrFolderComingRpt
                    lstView1.ContextMenuStrip = Nothing
                Case svrFolder.svrFolderDomain
                    lstView1.ContextMenuStrip = Nothing
            End Select

            ' Switching to mode 2 makes later clicks treat rows as reports and lets the Show
            ' Report button act. Report rows never have "Domain Folders" in column 1, so another
            ' double-click does not re-enter this branch.
            actRptFolder = 2

            ' An empty folder has nothing to act on, so it gets no context menu.
            If dsMain.Tables("RptPublic").Rows.Count = 0 Then
                lstView1.ContextMenuStrip = Nothing
            End If

            ' Each type code selects an icon and a label. Non-KPI rows get an empty path so that
            ' the hidden column is still filled. A code other than 0, 1 or 3 keeps imgNO,
            ' strRptType and strRptPath as the previous row left them.
            For Each dr As DataRow In dsMain.Tables("RptPublic").Rows
                If dr.Item("ReportType") = 0 Then
                    imgNO = 2
                    strRptType = "Grid Report"
                    strRptPath = ""
                ElseIf dr.Item("ReportType") = 1 Then
                    imgNO = 3
                    strRptType = "Cube Report"
                    strRptPath = ""
                ElseIf dr.Item("ReportType") = 3 Then
                    imgNO = 17
                    strRptType = "KPI Report"
                    strRptPath = Trim(dr.Item("ReportPath"))
                    ' u_RptPath ends up holding the last KPI row's path. lstView1_Click overwrites
                    ' it with the selected row's path before the report is shown.
                    UserProf.u_RptPath = strRptPath
                End If
                ListViewMakeRow(lstView1, Trim(dr.Item("ReportName")), strRptType, _
                                    dr.Item("ReportID"), _
                                    Trim(dr.Item("UserName")), _
                                    Trim(dr.Item("LastModifiedDateTime")), strRptPath)
            Next
            CloseConnection(mCn)
            ShowStrip("Domain Folder Opened")
        End If
        ' Double-clicking an inbox request opens frmNewRequest in edit mode (addNMode False).
        ' rqstOwner is passed from the Assign From column.
        If actRptFolder = 3 Then
            Dim frm As New frmNewRequest

            frm.addNMode = False
            frm.rqstOwner = lstView1.SelectedItems(0).SubItems.Item(1).Text

            frm.ShowDialog()
        End If
    End Sub

    Private Sub ipubReports_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles ipubReports.LinkClicked
        ' Builds the public-report domain list from every DomainMaster row whose DomainType is 1.
        ' The zero-width second column carries the "Domain Folders" marker that the click handlers
        ' test.
        btnShowRpt.Enabled = False
        clsFoldType = svrFolder.svrFolderPublicRpt
        lstView1.Items.Clear()
        lstView1.Columns.Clear()
        lstView1.Columns.Add("Domain Name", 250, HorizontalAlignment.Left)
        lstView1.Columns.Add("Folder Type", 0, HorizontalAlignment.Left)

        For Each dr In UserProf.dsUser.Tables("DomainMaster").Rows
            If dr.Item("DomainType") = 1 Then
                imgNO = 17
                ListViewMakeRow(lstView1, Trim(dr.Item("DomainName")), Trim("Domain Folders"))
            End If
        Next

        lstView1.Visible = True
        ' Mode 0 makes a later double-click on a domain load that domain's public reports.
        actRptFolder = 0
        ShowStrip("Public Reports Clicked")
        lstView1.ContextMenuStrip = Nothing
        Try
            ' The list has only two columns here, so Item(2) throws ArgumentOutOfRangeException.
            ' The empty Catch absorbs it, leaving the two columns in place.
            lstView1.Columns.Remove(lstView1.Columns.Item(2))
        Catch ex As ArgumentOutOfRangeException

        End Try
    End Sub

    Private Sub imyReports_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles imyReports.LinkClicked
        ' Same domain list as Public Reports, but with clsFoldType set to My Reports and mode 1. A
        ' double-click then loads the user's own non-public reports.
        btnShowRpt.Enabled = False
        clsFoldType = svrFolder.svrFolderMyRpt
        lstView1.Items.Clear()
        lstView1.Columns.Clear()
        lstView1.Columns.Add("Domain Name", 250, HorizontalAlignment.Left)
        lstView1.Columns.Add("Domain Type", 0, HorizontalAlignment.Left)

        For Each dr In UserProf.dsUser.Tables("DomainMaster").Rows
            If dr.Item("DomainType") = 1 Then
                imgNO = 17
                ListViewMakeRow(lstView1, Trim(dr.Item("DomainName")), Trim("Domain Folders"))
            End If
        Next

        lstView1.Visible = True
        actRptFolder = 1
        ShowStrip("My Reports Clicked")
        lstView1.ContextMenuStrip = Nothing
        Try
        Catch ex As ArgumentOutOfRangeException

        End Try
    End Sub

    Private Sub ShowStrip(ByVal txt As String)

    End Sub

    Private Sub btnClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnClose.ItemClick
        Me.Close()
    End Sub

    Private Sub btnShowRpt_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnShowRpt.ItemClick
        Dim strFile As String
        Try
            ' Acts only when a report list is open (mode 2) and a row is selected, and dispatches
            ' on the type code that lstView1_Click stored. Grid and Cube reports start an
            ' executable from the application folder through Shell. Its arguments are bracketed
            ' key=value pairs; for example, RptID 12 in domain 3 ends the line with
            ' [RptID=12][UserName=...][DomainID=3].
            If actRptFolder = 2 And Not lstView1.SelectedItems.Count = 0 Then
                Select Case UserProf.u_CurrentRptType
                    Case 0
                        ' FindParam must run first because it alone sets IsParam for the current
                        ' report.
                        FindParam()
                        Dim frmRpt As frmCallPara
                        If Not IsParam Then
                            strFile = IO.Path.Combine(Application.StartupPath, "ZallaVo.exe") & _
                           " [BackEnd=9][Path=" & _
                           Constant.goSvr.DataPath & "][ExSvrName=" & _
                           Constant.goSvr.ExSvrName & _
                           "][RptID=" & Trim(UserProf.u_CurrentReportID) & _
                           "][UserName=" & UserProf.u_UserName & _
                           "][DomainID=" & UserProf.u_dDomainId & "]"
                            Shell(strFile, AppWinStyle.MaximizedFocus)
                        Else
                            ' The flag is cleared before the dialog so that a cancelled dialog
                            ' still leaves it False for the next report.
                            IsParam = False
                            frmRpt = New frmCallPara
                            frmRpt.ShowDialog()
                            Dim sString, nString, dString As String
                            ' If the dialog is cancelled, nothing is launched. After OK, the
                            ' string, numeric and date parameter groups are each added as a count,
                            ' a NC_Para value and then one [name=value] pair per index.
                            If frmRpt.DialogResult = Windows.Forms.DialogResult.OK Then
                                sString = "[NC_CountS=" & Constant.goSvr.NC_CountS & "]" & _
                                                        "[NC_ParaS=" & Constant.goSvr.NC_ParaS & "]"
                                ' Loops from 1 to the count, so the ParaS and ParaValS arrays are
                                ' read from index 1. With NC_CountS 2, this adds two pairs after
                                ' the [NC_CountS=2] header, and with a count of 0 only the header
                                ' remains. Trim removes spaces only at the ends of the growing
                                ' string.
                                For i As Integer = 1 To Constant.goSvr.NC_CountS
                                    sString = Trim(sString & "[" & Constant.goSvr.ParaS(i) & "=" & Constant.goSvr.ParaValS(i) & "]")
                                Next
                                nString = "[NC_CountN=" & Constant.goSvr.NC_CountN & "]" & _
                                                        "[NC_ParaN=" & Constant.goSvr.NC_ParaN & "]"
                                For i As Integer = 1 To Constant.goSvr.NC_CountN
                                    nString = Trim(nString & "[" & Constant.goSvr.ParaN(i) & "=" & Constant.goSvr.ParaValN(i) & "]")
                                Next
                                dString = "[NC_CountD=" & Constant.goSvr.NC_CountD & "]" & _
                                                        "[NC_ParaD=" & Constant.goSvr.NC_ParaD & "]"
                                For i As Integer = 1 To Constant.goSvr.NC_CountD
                                    dString = Trim(dString & "[" & Constant.goSvr.ParaD(i) & "=" & Constant.goSvr.ParaValD(i) & "]")
                                Next

                                ' The command line is the same as the parameterless launch, with
                                ' the three parameter groups appended in the order string,
                                ' numeric, date.
                                strFile = IO.Path.Combine(Application.StartupPath, "ZallaVo.exe") & _
                                " [BackEnd=9][Path=" & _
                                Constant.goSvr.DataPath & "][ExSvrName=" & _
                                Constant.goSvr.ExSvrName & _
                           "][RptID=" & Trim(UserProf.u_CurrentReportID) & _
                           "][UserName=" & UserProf.u_UserName & _
                           "][DomainID=" & UserProf.u_dDomainId & "]" & sString & nString & dString
                                Shell(strFile, AppWinStyle.MaximizedFocus)
                            End If
                        End If
                    Case 1
                        ' The Cube path follows the same steps as Grid, but launches Cube.exe
                        ' instead.
                        FindParam()
                        Dim frmRpt As frmCallPara
                        If Not IsParam Then
                            strFile = IO.Path.Combine(Application.StartupPath, "Cube.exe") & _
                           " [BackEnd=9][Path=" & _
                           Constant.goSvr.DataPath & "][ExSvrName=" & _
                           Constant.goSvr.ExSvrName & _
                           "][RptID=" & Trim(UserProf.u_CurrentReportID) & _
                           "][UserName=" & UserProf.u_UserName & _
                           "][DomainID=" & UserProf.u_dDomainId & "]"
                            Shell(strFile, AppWinStyle.MaximizedFocus)
                        Else
                            IsParam = False
                            frmRpt = New frmCallPara
                            frmRpt.ShowDialog()
                            Dim sString, nString, dString As String
                            If frmRpt.DialogResult = Windows.Forms.DialogResult.OK Then
                                sString = "[NC_CountS=" & Constant.goSvr.NC_CountS & "]" & _
                                                        "[NC_ParaS=" & Constant.goSvr.NC_ParaS & "]"
                                For i As Integer = 1 To Constant.goSvr.NC_CountS
                                    sString = Trim(sString & "[" & Constant.goSvr.ParaS(i) & "=" & Constant.goSvr.ParaValS(i) & "]")
                                Next
                                nString = "[NC_CountN=" & Constant.goSvr.NC_CountN & "]" & _
                                                        "[NC_ParaN=" & Constant.goSvr.NC_ParaN & "]"
                                For i As Integer = 1 To Constant.goSvr.NC_CountN
                                    nString = Trim(nString & "[" & Constant.goSvr.ParaN(i) & "=" & Constant.goSvr.ParaValN(i) & "]")
                                Next
                                dString = "[NC_CountD=" & Constant.goSvr.NC_CountD & "]" & _
                                                        "[NC_ParaD=" & Constant.goSvr.NC_ParaD & "]"
                                For i As Integer = 1 To Constant.goSvr.NC_CountD
                                    dString = Trim(dString & "[" & Constant.goSvr.ParaD(i) & "=" & Constant.goSvr.ParaValD(i) & "]")
                                Next

                                strFile = IO.Path.Combine(Application.StartupPath, "Cube.exe") & _
                                " [BackEnd=9][Path=" & _
                                Constant.goSvr.DataPath & "][ExSvrName=" & _
                                Constant.goSvr.ExSvrName & _
                           "][RptID=" & Trim(UserProf.u_CurrentReportID) & _
                           "][UserName=" & UserProf.u_UserName & _
                           "][DomainID=" & UserProf.u_dDomainId & "]" & sString & nString & dString
                                Shell(strFile, AppWinStyle.MaximizedFocus)
                            End If
                        End If
                    Case 3
                        ' A KPI report is the file at u_RptPath, opened by Process.Start with
                        ' whatever program the system associates with it.
                        Process.Start(UserProf.u_RptPath)
                End Select
            Else
                MessageBox.Show("No Report Selected", "TELLEDOR")
            End If
        Catch ex As Exception
            ' Any failure in lookup, dialog or launch is reported in a message box and does not
            ' propagate out of the handler.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub iNewRequest_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles iNewRequest.LinkClicked
        Dim frmRequest As New frmNewRequest
        ' Opens the request form modally in its default state, unlike the inbox double-click,
        ' which sets addNMode False first.
        frmRequest.ShowDialog()
    End Sub

    Private Sub iOutbox_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles iOutbox.LinkClicked
        ' The outbox lists requests the user created (RQ.UserID), joined to the assignee's name.
        ' Mode 4 is shared with available reports, but outbox rows hold a user name in column 1,
        ' so double-click does not treat them as domains.
        lstView1.Columns.Clear()
        lstView1.Items.Clear()
        actRptFolder = 4
        imgNO = 0
        lstView1.Columns.Add("Purpose", 250, HorizontalAlignment.Left)
        lstView1.Columns.Add("Assign To", 75, HorizontalAlignment.Left)
        lstView1.Columns.Add("Status", 75, HorizontalAlignment.Left)
        lstView1.Columns.Add("Request Type", 95, HorizontalAlignment.Left)
        lstView1.Columns.Add("Priority", 75, HorizontalAlignment.Left)
        lstView1.Columns.Add("RqstID", 0, HorizontalAlignment.Left)

        Constant.goCn.SetConnectionProperties(mCn, Constant.goSvr.DataPath, svrServerName.svrSQLExpress, "Admin", "<password>", Nothing, Nothing)
        ' The CASE expressions turn the stored codes for status, request type and priority into
        ' the labels shown in the list. A code with no WHEN branch yields NULL.
        sStr = "SELECT RQ.RequestID, RQ.Purpose, U.UserName AS [AssignTo], " & _
                        "CASE RQ.Status " & _
                        " WHEN 0 THEN 'Not Started'" & _
                        " WHEN 1 THEN 'Pending' " & _
                        " WHEN 2 THEN 'Started' " & _
                        " WHEN 3 THEN 'Completed' " & _
                        " WHEN 4 THEN 'Rejected' " & _
                        " END AS [Status], " & _
                        " CASE RQ.RequestType " & _
                        " WHEN 0 THEN 'New Report' " & _
                        " WHEN 1 THEN 'Domain Access' " & _
                        " WHEN 2 THEN 'Report Access' " & _
                        " WHEN 3 THEN 'Query Access' " & _
                        " WHEN 4 THEN 'Server Access' " & _
                        " WHEN 5 THEN 'New Query' " & _
                        " WHEN 6 THEN 'General' " & _
                        " END AS [RequestType], " & _
                        " CASE RQ.Priority " & _
                        " WHEN 0 THEN 'Low' " & _
                        " WHEN 1 THEN 'Normal' " & _
                        " WHEN 2 THEN 'High' " & _
                        " END AS [Priority] " & _
                        " FROM RptRequest AS RQ INNER JOIN " & _
                        " UserMaster AS U ON RQ.AssignTO = U.UserID " & _
                        " WHERE RQ.UserID = " & UserProf.u_UserID
        ' Clears rows left by an earlier inbox or outbox load before refilling the shared table.
        If dsRqst.Tables.Contains("RptRequest") Then
            dsRqst.Tables("RptRequest").Clear()
        End If
        Constant.goCn.OpenRecordsetEditable(dsRqst, sStr, mCn, "RptRequest")
        If dsRqst.Tables("RptRequest").Rows.Count <> 0 Then
            For Each dr In dsRqst.Tables("RptRequest").Rows
                ' The argument order matches the six columns added above, and RequestID goes into
                ' the zero-width RqstID column that lstView1_Click reads as SubItems(5).
                ListViewMakeRow(lstView1, Trim(dr.Item("Purpose")), _
                                    Trim(dr.Item("AssignTo")), _
                                    Trim(dr.Item("Status")), _
                                    Trim(dr.Item("RequestType")), _
                                    Trim(dr.Item("Priority")), _
                                    dr.Item("RequestID"))
            Next
        End If
    End Sub

    Private Sub lstView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstView1.KeyUp
        ' Arrow keys move the selection without a mouse Click, so the click logic is rerun here.
        ' This keeps the context menu, the button and the active domain in step with keyboard
        ' selection.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or _
                                    e.KeyCode = Keys.Left Or _
                                    e.KeyCode = Keys.Right Then
            Call lstView1_Click(sender, e)
        End If
    End Sub

    Private Sub lstView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstView1.SelectedIndexChanged
        ' Any change of selection drops the previous row's menu items and disables the button
        ' until Click or KeyUp rebuilds them for the new row.
        MyMain.ContextMenuStrip1.Items.Clear()
        btnShowRpt.Enabled = False
    End Sub

    Private Sub iInbox_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles iInbox.LinkClicked
        ' The inbox lists requests assigned to the user (RQ.AssignTO), joined to the requester's
        ' name. It sets mode 3, which Click and DoubleClick use for request handling.
        lstView1.Columns.Clear()
        lstView1.Items.Clear()
        actRptFolder = 3
        imgNO = 0
        lstView1.Columns.Add("Purpose", 250, HorizontalAlignment.Left)
        lstView1.Columns.Add("Assign From", 75, HorizontalAlignment.Left)
        lstView1.Columns.Add("Status", 75, HorizontalAlignment.Left)
        lstView1.Columns.Add("Request Type", 75, HorizontalAlignment.Left)
        lstView1.Columns.Add("Priority", 75, HorizontalAlignment.Left)
        lstView1.Columns.Add("RqstID", 0, HorizontalAlignment.Left)

        Constant.goCn.SetConnectionProperties(mCn, Constant.goSvr.DataPath, svrServerName.svrSQLExpress, "Admin", "<password>", Nothing, Nothing)
        sStr = "SELECT RQ.RequestID, RQ.Purpose, U.UserName AS [AssignFrom], " & _
                        "CASE RQ.Status " & _
                        " WHEN 0 THEN 'Not Started'" & _
                        " WHEN 1 THEN 'Pending' " & _
                        " WHEN 2 THEN 'Started' " & _
                        " WHEN 3 THEN 'Completed' " & _
                        " WHEN 4 THEN 'Rejected' " & _
                        " END AS [Status], " & _
                        " CASE RQ.RequestType " & _
                        " WHEN 0 THEN 'New Report' " & _
                        " WHEN 1 THEN 'Domain Access' " & _
                        " WHEN 2 THEN 'Report Access' " & _
                        " WHEN 3 THEN 'Query Access' " & _
                        " WHEN 4 THEN 'Server Access' " & _
                        " WHEN 5 THEN 'New Query' " & _
                        " WHEN 6 THEN 'General' " & _
                        " END AS [RequestType], " & _
                        " CASE RQ.Priority " & _
                        " WHEN 0 THEN 'Low' " & _
                        " WHEN 1 THEN 'Normal' " & _
                        " WHEN 2 THEN 'High' " & _
                        " END AS [Priority] " & _
                        " FROM RptRequest AS RQ INNER JOIN " & _
                        " UserMaster AS U ON RQ.UserID = U.UserID " & _
                        " WHERE RQ.AssignTO = " & UserProf.u_UserID

        ' Shares the RptRequest table with the outbox, so that table is cleared before this load.
        If dsRqst.Tables.Contains("RptRequest") Then
            dsRqst.Tables("RptRequest").Clear()
        End If
        Constant.goCn.OpenRecordsetEditable(dsRqst, sStr, mCn, "RptRequest")
        If dsRqst.Tables("RptRequest").Rows.Count <> 0 Then
            For Each dr In dsRqst.Tables("RptRequest").Rows
                ListViewMakeRow(lstView1, Trim(dr.Item("Purpose")), _
                                    Trim(dr.Item("AssignFrom")), _
                                    Trim(dr.Item("Status")), _
                                    Trim(dr.Item("RequestType")), _
                                    Trim(dr.Item("Priority")), _
                                    dr.Item("RequestID"))
            Next
        End If
    End Sub

    Private Sub iAvailableReports_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles iAvailableReports.LinkClicked
        ' Same domain list as Public Reports, but with clsFoldType set to Available Reports and
        ' mode 4. A double-click then loads reports granted to the user through RptURights.
        btnShowRpt.Enabled = False
        clsFoldType = svrFolder.svrFolderAvailableRpt
        lstView1.Items.Clear()
        lstView1.Columns.Clear()
        lstView1.Columns.Add("Domain Name", 250, HorizontalAlignment.Left)
        lstView1.Columns.Add("Folder Type", 0, HorizontalAlignment.Left)

        For Each dr In UserProf.dsUser.Tables("DomainMaster").Rows
            If dr.Item("DomainType") = 1 Then
                imgNO = 17
                ListViewMakeRow(lstView1, Trim(dr.Item("DomainName")), Trim("Domain Folders"))
            End If
        Next

        lstView1.Visible = True
        actRptFolder = 4
        ShowStrip("Avilable Reports Clicked")
        lstView1.ContextMenuStrip = Nothing
        Try
            ' As in the Public Reports handler, a two-column list makes Item(2) throw
            ' ArgumentOutOfRangeException, and the empty Catch ignores it.
            lstView1.Columns.Remove(lstView1.Columns.Item(2))
        Catch ex As ArgumentOutOfRangeException

        End Try
    End Sub

    Private Sub btnSwitchDomain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSwitchDomain.Click

        ' Takes the id and name from the combo, which is bound to DomainMaster in Load. The user
        ' type comes from the first Users row with that DomainID, and that row's (0) index throws
        ' when no row matches.
        UserProf.u_dDomainId = cboSwitchDomain.EditValue
        UserProf.u_dDomainName = cboSwitchDomain.Text
        Dim dr1 As DataRow = UserProf.dsUser.Tables("Users").Select("DomainID=" & UserProf.u_dDomainId)(0)
        UserProf.u_UserType = dr1.Item("UserType")
        actDomain2.EditValue = "Active Domain : " & UserProf.u_dDomainName
        ' Rights are assigned after the id, name and type are updated, then frmMain's label is
        ' brought in line.
        UserProf.AssignDomainRights()
        frmMain.lblActiveDomain.Text = "Active Domain : " & Trim(UserProf.u_dDomainName)
    End Sub

    ''' <summary>
    ''' Sets IsParam to True when any RptLevel row of the current report has a matching
    ''' Para_Query_Master row for its QueryID. It never sets IsParam to False; btnShowRpt_ItemClick
    ''' does that.
    ''' </summary>
    Private Sub FindParam()
        Try
            Constant.goCn.SetConnectionProperties(mCn, Constant.goSvr.DataPath, svrServerName.svrSQLExpress, "Admin", "<password>", Nothing, Nothing)
            ' RptID is compared as a quoted string with its single quotes doubled, so an id of 12
            ' gives RptID ='12'.
            sStr = "SELECT * FROM RptLevel WHERE RptID ='" & Replace(Trim(UserProf.u_CurrentReportID), "'", "''") & "'"
            If dsMain.Tables.Contains("TempParaLevel") Then
                dsMain.Tables("TempParaLevel").Clear()
            End If
            Constant.goCn.OpenRecordsetEditable(dsMain, sStr, mCn, "TempParaLevel")
            If dsMain.Tables("TempParaLevel").Rows.Count <> 0 Then
                ' Runs one lookup per level row, reusing the TempLevelQ table each time. The first
                ' level that has a query ends the search through Exit Sub, and Finally still
                ' closes the connection.
                For Each dr In dsMain.Tables("TempParaLevel").Rows
                    sStr = "SELECT * FROM Para_Query_Master WHERE QueryID=" & _
                    dr.Item("QueryID")
                    If dsMain.Tables.Contains("TempLevelQ") Then
                        dsMain.Tables("TempLevelQ").Clear()
                    End If
                    Constant.goCn.OpenRecordsetEditable(dsMain, sStr, mCn, "TempLevelQ")
                    If dsMain.Tables("TempLevelQ").Rows.Count <> 0 Then
                        IsParam = True
                        Exit Sub
                    End If
                Next
            End If

        Catch ex As Exception
            ' An error is shown to the user rather than raised, and IsParam keeps its value. The
            ' caller then launches the report with or without the parameter dialog according to
            ' that value.
            MessageBox.Show(ex.Message, "TELLEDOR")
            CloseConnection(mCn)
        Finally
            CloseConnection(mCn)
        End Try

    End Sub
End Class
