' Loads the report-definition tables for the current domain into one dataset, binds the report
' grid, query pickers and style lists to it, and shows the focused grid row in a side panel. The
' Load handler runs InitData first, then sets navigation-group visibility, and clears the loading
' flag last, which changes how the row-focus handler filters later focus changes. Both focus
' handlers store the chosen row in the shared CurrentDataRow field before calling ShowDataInPanel,
' which works from that field.
Option Explicit On

Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Partial Public Class frmReports
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' A single shared slot, common to every frmReports object rather than held per form.
    ''' </summary>
    Private Shared _Instance As frmReports = Nothing

    Private Sub frmReports_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form from any point where the form receives the key.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Mono validates every child control when the form closes; .NET Framework validates only the
    ''' active one, as Validate(True) does.
    ''' </summary>
    Public Overrides Function ValidateChildren() As Boolean
        Return Validate(True)
    End Function

    Private Sub frmReports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' AssignTableNames runs before InitData, so it does its work before any table is loaded
        ' into ds1.
        AssignTableNames()
    
        InitData()
        ' Every group is expanded. If RptMain has no rows for this domain, every group is also
        ' hidden, because the same test is repeated for each group.
        For Each g As DevExpress.XtraNavBar.NavBarGroup In NavBarControl1.Groups
            g.Expanded = True
            If ds1.Tables("RptMain").Rows.Count = 0 Then
                g.Visible = False
            End If
        Next

        ' From here on, row-focus changes pass through the filter in GridView1_FocusedRowChanged
        ' without the loading override.
        loading = False
        If ApplyStat Then
            btnAdd.Enabled = True
        End If
    End Sub

    Private Sub InitData()
        goCn.SetConnectionProperties(mCn, goSvr.DataPath, gSvr, "Admin", "YOUR_DB_PASSWORD", Nothing, Nothing)

        Dim sQuery As String
        ' Most tables are limited to the current domain. RptStyles and RptURights load all their
        ' rows.
        sQuery = "Select * from RptMain WHERE DomainID = " & u_dDomainId
        goCn.OpenRecordsetEditable(ds1, sQuery, mCn, "RptMain")
        sQuery = "Select * from RptLevel WHERE DomainID = " & u_dDomainId
        goCn.OpenRecordsetEditable(ds1, sQuery, mCn, "RptLevel")
        sQuery = "Select * from RptBand WHERE DomainID = " & u_dDomainId
        goCn.OpenRecordsetEditable(ds1, sQuery, mCn, "RptBand")
        sQuery = "Select * from RptColumn WHERE DomainID = " & u_dDomainId
        goCn.OpenRecordsetEditable(ds1, sQuery, mCn, "RptColumn")
        sQuery = "Select * From RptStyleConditions WHERE DomainID = " & u_dDomainId
        goCn.OpenRecordsetEditable(ds1, sQuery, mCn, "RptStyleConditions")
        sQuery = "Select StyleID, StyleName from RptStyles order by StyleID"
        goCn.OpenRecordsetEditable(ds1, sQuery, mCn, "RptStyles")
        sQuery = "Select *From RptComments WHERE DomainID = " & u_dDomainId
        goCn.OpenRecordsetEditable(ds1, sQuery, mCn, "RptComments")
        sQuery = "SELECT *From RptMIS_Summary WHERE DomainID = " & u_dDomainId
        goCn.OpenRecordsetEditable(ds1, sQuery, mCn, "RptMIS_Summary")
        sQuery = "Select *from RptPara WHERE DomainID = " & u_dDomainId
        goCn.OpenRecordsetEditable(ds1, sQuery, mCn, "RptPara")
        sQuery = "Select *from RptURights"
        goCn.OpenRecordsetEditable(ds1, sQuery, mCn, "RptURights")
        sQuery = "SELECT * FROM DomainMaster  WHERE DomainID = " & u_dDomainId
        goCn.OpenRecordsetEditable(ds1, sQuery, mCn, "DomainMaster")

        cboDomainID.ValueMember = "DomainId"
        cboDomainID.DisplayMember = "DomainName"
        cboDomainID.DataSource = ds1.Tables("DomainMaster")

        ' The query table name is read from tboQueryStore, but the rows are always stored under
        ' the fixed name "QueryStore". The three query pickers below bind to that name.
        sQuery = "Select * From " & tboQueryStore & " WHERE DomainID = " & u_dDomainId
        goCn.OpenRecordsetEditable(ds1, sQuery, mCn, "QueryStore")
        cboQueryID.ValueMember = "qi_id"
        cboQueryID.DisplayMember = "qi_name"
        cboQueryID.DataSource = ds1.Tables("QueryStore")

        ' The three query pickers share one table. Each is bound through its own view, so each
        ' keeps its own position on the form's binding context.
        cboParaQueryID.ValueMember = "qi_id"
        cboParaQueryID.DisplayMember = "qi_name"
        cboParaQueryID.DataSource = New DataView(ds1.Tables("QueryStore"))

        cboMISQueryID.ValueMember = "qi_id"
        cboMISQueryID.DisplayMember = "qi_name"
        cboMISQueryID.DataSource = New DataView(ds1.Tables("QueryStore"))

        Dim dtr As DataRow
        ' The three style lists are cleared first, so a second InitData call does not duplicate
        ' entries. They are then filled with the same names, in StyleID order.
        cboHeaderStyle.Properties.Items.Clear()
        cboHeaderStyle1.Properties.Items.Clear()
        cboStyle.Properties.Items.Clear()
        For Each dtr In ds1.Tables("RptStyles").Rows
            cboHeaderStyle.Properties.Items.Add(dtr("StyleName"))
            cboHeaderStyle1.Properties.Items.Add(dtr("StyleName"))
            cboStyle.Properties.Items.Add(dtr("StyleName"))
        Next
        ' The connection can close here because every table is already held in ds1. The grid
        ' binding below reads only from the dataset.
        CloseConnection(mCn)

        ' The grid shows a view created through a DataViewManager over the whole dataset, rather
        ' than the RptMain table itself.
        Dim mGridViewManager As New DataViewManager(ds1)
        Dim dvReports As DataView
        dvReports = mGridViewManager.CreateDataView(ds1.Tables("RptMain"))
        GridControl1.DataSource = dvReports
        With GridView1.OptionsDetail
            .EnableDetailToolTip = True
            .ShowDetailTabs = True
            .SmartDetailExpand = True
        End With
    End Sub
    Private Sub SetGridViews()
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView
        ' Each view the grid holds is made read-only, loses its group panel, and has its columns
        ' sized to their content instead of stretched to fit.
        For Each view In GridControl1.Views
            With view
                .OptionsDetail.ShowDetailTabs = True
                .OptionsDetail.EnableDetailToolTip = True
                .OptionsBehavior.Editable = False
                .OptionsView.ShowGroupPanel = False
                .OptionsView.ColumnAutoWidth = False
                .BestFitColumns()
            End With
        Next
    End Sub
    Private Sub GridAppearance()
        Dim vs As DevExpress.Utils.ViewStyle
        vs = GridControl1.Styles("FocusedRow")
        ' Select Case 1 always takes Case 1, so these style settings always apply.
        Select Case 1
            Case 1
                vs.Options = CType(35, DevExpress.Utils.StyleOptions)
                vs = GridControl1.Styles("FocusedCell")
                vs.ParentStyleName = ""
                vs.Options = CType(0, DevExpress.Utils.StyleOptions)
                GridView1.FocusRectStyle = CType(1, DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle)
        End Select
        With GridView1
            .OptionsBehavior.Editable = False
            .OptionsView.ShowGroupPanel = False
            ' Gives expanded detail rows a fixed height of 500.
            .DetailHeight = 500
        End With
    End Sub

    Private Sub GridView1_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged, _
    GridView2.FocusedRowChanged, GridView3.FocusedRowChanged, GridView4.FocusedRowChanged, GridView5.FocusedRowChanged, GridView6.FocusedRowChanged, _
    GridView7.FocusedRowChanged, GridView8.FocusedRowChanged
        ' Not binds before Or here. For example, moving focus to row 0 from handle -999999 is
        ' skipped when loading is False and handled when loading is True. Every other move is
        ' handled.
        If Not (e.FocusedRowHandle = 0 And e.PrevFocusedRowHandle = -999999) Or loading Then
            ' The row is read from sender, the view whose handle this is, so a detail row is edited
            ' when a detail view raises the change.
            CurrentDataRow = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).GetDataRow(e.FocusedRowHandle)
            If Not IsNothing(CurrentDataRow) Then
                ShowDataInPanel()
            Else
                ' When the focused handle has no data row, every navigation group is hidden.
                For Each g As DevExpress.XtraNavBar.NavBarGroup In NavBarControl1.Groups
                    g.Visible = False
                Next
            End If
        End If
    End Sub

    Private Sub GridControl1_KeyboardFocusViewChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.ViewFocusEventArgs) Handles GridControl1.FocusedViewChanged
        Dim li As Integer
        ' The test reads the grid's FocusedView, but the row is then read from e.View.
        If Not IsNothing(GridControl1.FocusedView) Then
            li = (CType(e.View, DevExpress.XtraGrid.Views.Grid.GridView)).FocusedRowHandle
            CurrentDataRow = (CType(e.View, DevExpress.XtraGrid.Views.Grid.GridView)).GetDataRow(li)
            If Not IsNothing(CurrentDataRow) Then
                ShowDataInPanel()
            End If
        End If
        ' AdLevel is reset on every change of focused view, even when no row is shown.
        AdLevel = False
    End Sub


End Class
