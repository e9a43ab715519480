' Saves default column settings for grid levels, expands and collapses the master-detail grid,
' fills the summary and comment list views, and prepares the editor combos from stored column
' data. SaveLayout walks the grid's views and writes a default tboRptCol row for each column not
' yet stored. RecursExpand and the toolbar handler open or close the detail tree. ShowSummary
' picks each summary's data server through dsRpt, runs its query on contmp(0) and passes a
' "caption = value" line to SummaryList, while ShowComments feeds CommentList. All of them share
' goCn, mCn, goSvr.RptId and the form's loaded datasets.
Imports EncDec
Imports System.Windows.Forms.ListViewItem
Imports System.Data.OleDb
Imports DevExpress.XtraPrinting
Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Card
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraNavBar
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports System.Runtime.InteropServices
Imports DevExpress.XtraEditors.Controls
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only views whose Name matches a table in dsleveldata are handled, and only GridView columns
    ''' are written, so CardView columns are checked but never inserted. Each column is matched to
    ''' storage on RptId, view name and smyFieldNm equal to its FieldName.
    ''' </summary>
    Private Sub SaveLayout()
        Dim oRec As New DataSet
        If Not oRec Is Nothing Then
            oRec.Tables.Clear()
        End If
        Dim u As Object
        Dim sqlstring As String

        Dim relation As DataRow
        Dim drColunm As DataColumn
        Dim ex As Exception
        ' Starting at index 3 means views 0 to 2 are never saved, and a collection of three or
        ' fewer views writes nothing.
        For i As Integer = 3 To MyGrid.ViewCollection.Count - 1
            If MyGrid.ViewCollection(i).GetType.Name.ToLower = "cardview" Then
                u = New CardView
            ElseIf MyGrid.ViewCollection(i).GetType.Name.ToLower = "gridview" Then
                u = New GridView
            End If
            ' u is typed Object, so Name, Columns and GetType resolve late-bound for either kind
            ' of view.
            u = MyGrid.ViewCollection(i)
            ' The level table in dsleveldata carries the same name as the view, which is how a
            ' view finds its source DataColumns.
            If dsleveldata.Tables.Contains(u.Name) Then

                For Each obj As GridColumn In u.Columns
                    sqlstring = "Select * from " & tboRptCol & " where Rptid ='" & Replace(goSvr.RptId, "'", "''") & "' and RptLevelID = '" & Replace(u.Name, "'", "''") & "' and smyFieldNm = '" & Replace(obj.FieldName, "'", "''") & "'"
                    goCn.OpenRecordsetEditable(oRec, sqlstring, mCn, tboRptCol)

                    ' A matching row means the column is already stored. Clearing the tables lets
                    ' the next query load a fresh table under the same name.
                    If Not oRec.Tables(tboRptCol).Rows.Count = 0 Then
                        oRec.Tables.Clear()
                        Continue For
                    End If

                    Try
                        If u.GetType.Name.ToLower = "gridview" Then
                            ' CInt(obj.Name) throws on a non-numeric column name. The Catch below
                            ' then skips that column and the loop moves on.
                            sqlstring = "select * from rptcolumn where rptcolid= " & CInt(obj.Name) & " and rptid = '" & Replace(goSvr.RptId, "'", "''") & "' and rptlevelid = '" & Replace(u.Name, "'", "''") & "'"
                            goCn.OpenRecordsetEditable(oRec, sqlstring, mCn, "Formulachk")

                            If oRec.Tables("Formulachk").Rows.Count = 0 Then
                                ' The stored field names (fieldname, smyfieldnm, grpfieldNm) all
                                ' take the DataColumn's Expression, not the grid column's
                                ' FieldName.
                                drColunm = dsleveldata.Tables.Item(u.Name).Columns(obj.FieldName)
                                ' This plain select is handed to DSUpdate below, with the table
                                ' name, to write the new row.
                                sqlstring = "select * from rptcolumn"
                                ' The empty tboRptCol result from the first lookup is still in
                                ' oRec, since only "Formulachk" was added after it, so its schema
                                ' shapes the new row.
                                relation = oRec.Tables(tboRptCol).NewRow
                                relation.Item("rptid") = goSvr.RptId
                                relation.Item("rptLevelId") = u.Name
                                relation.Item("rptbandid") = 1
                                relation.Item("rptcolid") = CType(obj.Name, Integer)
                                relation.Item("domainid") = goSvr.DomainID
                                relation.Item("colname") = obj.FieldName
                                relation.Item("colcaption") = obj.Caption
                                relation.Item("Autofilldn") = True
                                relation.Item("bestfit") = False
                                relation.Item("fieldname") = drColunm.Expression

                                relation.Item("GroupInterval") = 0

                                ' The CLR type picks the codes. A Decimal column gets N with
                                ' "#0.00", a String gets C, and a DateTime gets D with
                                ' "dd/MM/yyyy" plus the grid column's GroupInterval. Any other
                                ' type leaves these fields unset.
                                If drColunm.DataType.ToString = "System.Decimal" Then
                                    relation.Item("columntype") = "N"
                                    relation.Item("smytype") = "N"
                                    relation.Item("grpsmytype") = "N"
                                    relation.Item("smydisplayfmt") = "#0.00"
                                    relation.Item("grpdisplayfmt") = "#0.00"
                                ElseIf drColunm.DataType.ToString = "System.String" Then
                                    relation.Item("columntype") = "C"
                                    relation.Item("smytype") = "C"
                                    relation.Item("grpsmytype") = "C"
                                ElseIf drColunm.DataType.ToString = "System.DateTime" Then
                                    relation.Item("columntype") = "D"
                                    relation.Item("smytype") = "D"
                                    relation.Item("grpsmytype") = "D"
                                    relation.Item("smydisplayfmt") = "dd/MM/yyyy"
                                    relation.Item("GroupInterval") = obj.GroupInterval
                                    relation.Item("grpdisplayfmt") = "dd/MM/yyyy"
                                End If

                                relation.Item("HeaderStyle") = 1
                                relation.Item("minwidth") = 75
                                relation.Item("rcount") = 0
                                relation.Item("ShowbtnMod") = 0
                                relation.Item("sortorder") = "N"
                                relation.Item("style") = 1
                                relation.Item("smyfieldnm") = drColunm.Expression
                                relation.Item("colvisible") = True
                                relation.Item("width") = 75
                                ' colorder takes the same numeric Name used for rptcolid, so
                                ' column order follows the column id.
                                relation.Item("colorder") = obj.Name
                                relation.Item("grpfieldNm") = drColunm.Expression
                                relation.Item("IsDefault") = "false"
                                oRec.Tables(tboRptCol).Rows.Add(relation)
                                ' Only this single added row is pending, so the update inserts one
                                ' record. Clearing afterwards keeps the next column's lookups from
                                ' seeing it.
                                goCn.DSUpdate(oRec, mCn, sqlstring, tboRptCol)
                                oRec.Tables.Clear()
                            Else
                                oRec.Tables.Clear()
                            End If
                        End If
                    Catch ex
                    End Try
                Next
            End If
        Next
        oRec.Clear()
    End Sub

    ''' <summary>
    ''' Expands every relation of one master row. For each detail that is a GridView, it recurses
    ''' into each of that detail's data rows, so the whole subtree opens.
    ''' </summary>
    Public Sub RecursExpand(ByVal masterView As GridView, ByVal masterRowHandle As Integer)
        ' BeginUpdate sits inside a Try/Finally so EndUpdate always runs, even if expansion
        ' throws. Nested recursive calls nest their own update locks.
        masterView.BeginUpdate()
        Try
            Dim relationIndex As Integer
            ' Relations are walked from the last index down to 0.
            For relationIndex = masterView.GetRelationCount(masterRowHandle) - 1 To 0 Step -1
                masterView.SetMasterRowExpandedEx(masterRowHandle, relationIndex, True)
                Dim detailView As ColumnView = masterView.GetDetailView(masterRowHandle, relationIndex)
                ' CardView and other detail views are expanded but their rows are not descended
                ' into.
                If TypeOf detailView Is GridView Then
                    Dim gridDataRowCount As Integer = CType(detailView, GridView).DataRowCount
                    Dim i As Integer
                    For i = 0 To gridDataRowCount - 1
                        RecursExpand(detailView, i)
                    Next i
                End If
            Next relationIndex
        Finally
            masterView.EndUpdate()
        End Try
    End Sub
    ''' <summary>
    ''' Toggles between full expansion and full collapse. The Tag holds the action the button will
    ''' do next, and the caption mirrors it.
    ''' </summary>
    Private Sub tbrfullexpand_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbrfullexpand.ItemClick
        Dim myCursor As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        Dim i As Integer
        ' Any Tag other than "Full Expand", including an unset one, takes the collapse branch,
        ' which then sets Tag to "Full Expand".
        If Me.tbrfullexpand.Tag = "Full Expand" Then
            ' Only the top-level data rows of MainView seed the recursion. RecursExpand reaches
            ' the deeper levels.
            For i = 0 To Me.MainView.DataRowCount - 1
                RecursExpand(Me.MainView, i)
            Next i
            Me.tbrfullexpand.Tag = "Full Collapse"
            Me.tbrfullexpand.Caption = "Full Collapse"
        Else
            Me.MainView.CollapseAllDetails()
            Me.tbrfullexpand.Tag = "Full Expand"
            Me.tbrfullexpand.Caption = "Full Expand"
        End If
        ' The previous cursor is restored whichever branch ran.
        Cursor.Current = myCursor
    End Sub
    ''' <summary>
    ''' For each active summary of the report, QueryID finds the query in tboQueryStore, and its
    ''' ServerID finds the server in tboDataServer. The backend code chooses how contmp(0) is set up
    ''' before the query runs. Both lookups read element 0, so a summary whose query or server is
    ''' missing raises an index error.
    ''' </summary>
    Private Sub ShowSummary(ByVal rptid As String)
        Dim selSummary As String
        Dim oSumm As DataSet
        Dim AdRs As DataSet
        oSumm = New DataSet
        AdRs = New DataSet
        Dim colField As String
        selSummary = "Select * from " + tboRptMIS_Summary + " where RptID = '" & Replace(rptid, "'", "''") & "' and IsActive = 1"

        goCn.OpenRecordsetEditable(oSumm, selSummary, mCn, tboRptMIS_Summary)
        If oSumm.Tables(0).Rows.Count > 0 Then
            Dim mrows1() As DataRow
            Dim mrow() As DataRow
            Dim qparam As String = ""
            For i As Integer = 0 To oSumm.Tables(0).Rows.Count - 1
                colField = Trim(oSumm.Tables(0).Rows(i)("caption")) & " = "
                mrow = dsRpt.Tables(tboQueryStore).Select("qi_id=" & oSumm.Tables(0).Rows(i)("QueryID"))
                mrows1 = dsRpt.Tables(tboDataServer).Select("ServerID=" & mrow(0).Item("ServerID"))

                ' The gate reads QueryID from the first row of tborptlevel, not from the summary
                ' row. When that value is null, no query runs, AdRs has no tables, and the caption
                ' is listed alone.
                If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(0).Item("QueryID")) Then
                    ' Backends 1 and 3 get a fresh OleDbConnection. It is only configured when
                    ' DataServerName, ServerUser and ServerPassword are all non-null; otherwise it
                    ' is left unconfigured.
                    If CByte(mrows1(0).Item("ServerBackend")) = 1 Or CByte(mrows1(0).Item("ServerBackend")) = 3 Then
                        contmp(0) = New OleDbConnection
                        If Not IsDBNull((mrows1(0).Item("DataServerName"))) And Not IsDBNull(mrows1(0).Item("ServerUser")) And Not IsDBNull(mrows1(0).Item("ServerPassword")) Then
                            goCn.SetConnectionProperties(contmp(0), Trim(mrows1(0).Item("ServerPath")), Trim(mrows1(0).Item("ServerBackEnd")), Trim(mrows1(0).Item("ServerUser")), Trim(mrows1(0).Item("ServerPassword")), Trim(mrows1(0).Item("DataServerName")), Nothing)
                        End If
                    ElseIf CByte(mrows1(0).Item("ServerBackend")) = 6 Then
                        ' Backend 6 reads the XML file at ServerPath straight into AdRs and jumps
                        ' past the query. If the file is missing, execution falls through to the
                        ' query with contmp(0) as it already stands.
                        Dim p As New Boolean
                        p = System.IO.File.Exists(CStr(mrows1(0).Item("ServerPath")).Trim)
                        If p Then
                            AdRs.ReadXml(CStr(mrows1(0).Item("ServerPath")).Trim)
                            GoTo AddSummaryValue
                        End If

                    ElseIf CByte(mrows1(0).Item("ServerBackend")) = 0 Then
                        ' Backend 0 always connects as "Admin". The password comes from
                        ' ServerPassword when that column exists and is non-null, else a fixed
                        ' literal is used. A new connection object is created only in the non-null
                        ' case, otherwise the existing contmp(0) is reconfigured.
                        Dim tpwd As String
                        If goCn.FieldFound(dsRpt.Tables(tboDataServer), "ServerPassword") Then
                            If Not IsDBNull(mrows1(0).Item("ServerPassword")) Then
                                contmp(0) = New OleDbConnection
                                tpwd = Trim(mrows1(0).Item("ServerPassword"))
                            Else
                                tpwd = ""
                            End If
                        Else
                            tpwd = ""
                        End If
                        If Trim(tpwd) <> "" Then
                            goCn.SetConnectionProperties(contmp(0), Trim(mrows1(0).Item("ServerPath")), Trim(mrows1(0).Item("ServerBackEnd")), "Admin", tpwd, Nothing, Nothing)
                        Else
                            goCn.SetConnectionProperties(contmp(0), Trim(mrows1(0).Item("ServerPath")), Trim(mrows1(0).Item("ServerBackEnd")), "Admin", "<db-password>", Nothing, Nothing)
                        End If
                    End If

                    ' qparam is declared outside the loop, so a null qi_query reuses the previous
                    ' summary's query text. The text is also kept in LevelQry(0).
                    If Not IsDBNull(mrow(0).Item("qi_query")) Then
                        qparam = Trim(mrow(0).Item("qi_query"))
                        LevelQry(0) = qparam
                    End If

                    ' The result goes into AdRs under an empty table name, and only Tables(0) is
                    ' read afterwards.
                    goCn.OpenRecordsetEditable(AdRs, qparam, contmp(0), "")
                    hasdatapath = True
                End If
AddSummaryValue:
                ' The first column of the first row is taken as the summary value; with no row
                ' the caption stands alone.
                If AdRs.Tables.Count > 0 AndAlso AdRs.Tables(0).Rows.Count > 0 Then colField = colField & AdRs.Tables(0).Rows(0)(0)
                ' Clearing rows, and then dropping the tables after the line is added, leaves AdRs
                ' with zero tables. The next summary therefore never shows a stale value.
                AdRs.Clear()
                ' A caption "Total Sales " and a first value of 1500 give the line "Total Sales =
                ' 1500".
                SummaryList(colField)
                AdRs.Tables.Clear()
            Next
        End If

        oSumm.Dispose()


    End Sub
    ''' <summary>
    ''' Active comments are added in CommentOrder, so their list numbers follow that order.
    ''' </summary>
    Private Sub ShowComments(ByVal rptid As String)
        Dim selComment As String, ColComment As DataSet
        ColComment = New DataSet
        selComment = "Select * from " + tboRptComments + " where RptID = '" & Replace(rptid, "'", "''") & "' and IsActive = 1 Order By CommentOrder"
        goCn.OpenRecordsetEditable(ColComment, selComment, mCn, tboRptComments)
        If ColComment.Tables(0).Rows.Count > 0 Then
            For rowindex As Integer = 0 To ColComment.Tables(0).Rows.Count - 1
                CommentList(ColComment.Tables(0).Rows(rowindex).Item("Comments"))
            Next
        End If
        ColComment.Dispose()
    End Sub
    Private Sub CommentList(ByVal action As String)
        Dim item As ListViewItem
        ' The first column is a running number of Items.Count + 1, so numbering continues after
        ' any rows already present. With two existing rows, the new one is "3".
        item = New ListViewItem(New String() {listView1.Items.Count + 1, action})
        listView1.Items.Add(item)
    End Sub
    Private Sub SummaryList(ByVal action As String)
        Dim item As ListViewItem
        ' Same numbering as CommentList, applied to lstSummary.
        item = New ListViewItem(New String() {lstSummary.Items.Count + 1, action})
        lstSummary.Items.Add(item)
    End Sub
    Private Sub FillCombos()
        cboType.Properties.Items.Add("System.String")
        cboType.Properties.Items.Add("System.Decimal")
        cboType.Properties.Items.Add("System.DateTime")
        ' Index 1 makes System.Decimal the default type. The other combos are set to their first
        ' item.
        cboType.SelectedIndex = 1
        cboLevel.SelectedIndex = 0
        cboLevelFormulaColumn.SelectedIndex = 0
        cboLevelStyleFormat.SelectedIndex = 0
        cboLevelIntervalGrouping.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Loads every tboRptCol row for the report and domain. Each row's trimmed ColCaption is
    ''' applied to the main-view column whose FieldName equals its trimmed smyfieldnm. The style and
    ''' date-field combos and the date group intervals are then filled from the current main view.
    ''' </summary>
    Private Sub setGrid(ByVal dtable As DataTable)
        Dim GrdRs As New DataSet
        sStr = "SELECT * FROM " & tboRptCol _
        & " WHERE RptID = '" & Replace(goSvr.RptId, "'", "''") & "'" _
        & " AND DomainID = " & goSvr.DomainID
        goCn.OpenRecordsetEditable(GrdRs, sStr, mCn, tboRptCol)
        Me.cboDateField.Properties.Items.Clear()
        For i As Integer = 0 To GrdRs.Tables(0).Rows.Count - 1
            Dim k As Integer
            ' The check compares exact type names, so a view of any other type gets no captions
            ' here.
            If MyGrid.MainView.GetType().Name = "GridView" Then
                For k = 0 To CType(MyGrid.MainView, GridView).Columns.Count - 1
                    If CType(MyGrid.MainView, GridView).Columns.Item(k).FieldName = LTrim(RTrim(CStr(GrdRs.Tables(0).Rows(i)("smyfieldnm")))) Then
                        CType(MyGrid.MainView, GridView).Columns.Item(k).Caption = LTrim(RTrim(CStr(GrdRs.Tables(0).Rows(i)("ColCaption"))))
                        ' The view refreshes once per matched column, not once after all captions
                        ' are set.
                        CType(MyGrid.MainView, GridView).RefreshData()
                    End If
                Next k
            ElseIf MyGrid.MainView.GetType().Name = "CardView" Then
                For k = 0 To CType(MyGrid.MainView, CardView).Columns.Count - 1
                    If CType(MyGrid.MainView, CardView).Columns.Item(k).FieldName = LTrim(RTrim(CStr(GrdRs.Tables(0).Rows(i)("smyfieldnm")))) Then
                        CType(MyGrid.MainView, CardView).Columns.Item(k).Caption = LTrim(RTrim(CStr(GrdRs.Tables(0).Rows(i)("ColCaption"))))
                        CType(MyGrid.MainView, CardView).RefreshData()
                    End If
                Next
            End If

        Next i


        ' Every column's field name goes into cboStyleCondition. Only columns whose type is
        ' System.DateTime go into cboDateField.
        If MyGrid.MainView.GetType().Name = "GridView" Then
            For Each objcol As GridColumn In CType(MyGrid.MainView, GridView).Columns
                Me.cboStyleCondition.Properties.Items.Add(objcol.FieldName)
                If objcol.ColumnType.FullName = "System.DateTime" Then
                    Me.cboDateField.Properties.Items.Add(objcol.FieldName)
                End If
            Next
        ElseIf MyGrid.MainView.GetType().Name = "CardView" Then
            For Each objcol As GridColumn In CType(MyGrid.MainView, CardView).Columns
                Me.cboStyleCondition.Properties.Items.Add(objcol.FieldName)
                If objcol.ColumnType.FullName = "System.DateTime" Then
                    Me.cboDateField.Properties.Items.Add(objcol.FieldName)
                End If
            Next
        End If
        Me.cboDateField.SelectedIndex = 0

        Dim GruopByIntervalList As Array
        ' Enumerates ColumnGroupInterval and keeps only members whose names begin with "Date", as
        ' IndexOf must return 0.
        GruopByIntervalList = [Enum].GetValues(GetType(ColumnGroupInterval))
        For Each sysinterval As ColumnGroupInterval In GruopByIntervalList

            If [Enum].GetName(sysinterval.GetType, sysinterval).ToString.IndexOf("Date") = 0 Then

                ' The Contains test compares a newly built item against the current list before a
                ' matching one is added.
                If Not Me.cboGroupinterval.Properties.Items.Contains(New ImageComboBoxItem(DirectCast(sysinterval, [Enum]).ToString, DirectCast(sysinterval, ColumnGroupInterval), -1)) Then
                    Me.cboGroupinterval.Properties.Items.Add(New ImageComboBoxItem(DirectCast(sysinterval, [Enum]).ToString, DirectCast(sysinterval, ColumnGroupInterval), -1))
                End If
            End If

        Next
        Me.cboGroupinterval.SelectedIndex = Me.cboGroupinterval.Properties.Items.Count - 1
        ' This second assignment overrides the first, so the selection that remains is the second
        ' Date-prefixed interval.
        Me.cboGroupinterval.SelectedIndex = 1
    End Sub

End Class
