' Builds the grid's view hierarchy for a report from the level rows in dsRpt, making one view per
' level: a GridView, a CardView or an AdvBandedGridView, chosen by each row's viewtype.
' CreateGridColumn binds MyGrid to the level data, then walks the levels in order. Level 0 becomes
' MyGrid.MainView, and each later level is registered in LevelDefaults under the relation name
' taken from the level before it, with that relation's child table as its data. The shared
' counters GridCnt, CardCnt and AdvGridCnt index the view arrays, and LevelSerial records each
' level's id and view type. AddFormulaColumn adds the report's non-default expression columns to
' the level tables and rebuilds every view through CreateGridColumn; setColId renames a view's
' columns to their report column ids by matching field names.
Imports DevExpress.XtraEditors


Partial Public Class FrmMain

    Inherits System.Windows.Forms.Form

    ''For relations


    'For 3 tbls structure

    Private Sub CreateGridColumn(ByVal rptid As String)
        'Create column first time opLen column of the main Grid with its respective level information
        'call function create before displaying form


        Dim cnt As Int16
        Dim cnt2 As Int16
        Dim cnt3 As Int16
        ' ParentId starts as the table picked for the top level. For each later level it is
        ' replaced by the child table of the relation that leads into that level, so CreateColumn
        ' always receives the table the current view shows.
        Dim ParentId As String
        Dim caption As String

        'First find the device if is available
        ParentId = FindParentId(dsRpt)

        'If table corresponding to the id is there then show that levels dataset,otherwise level 0 dataset

        If dsleveldata.Tables.Contains(ParentId) Then
            ' The grid binds to the table named by FindParentId when the level dataset holds one;
            ' otherwise the first table serves as the top level. setGrid gets the same table, so
            ' the two stay in step.
            MyGrid.DataSource = dsleveldata.Tables(ParentId)
            setGrid(dsleveldata.Tables(ParentId))
        Else
            MyGrid.DataSource = dsleveldata.Tables(0)
            setGrid(dsleveldata.Tables(0))
        End If

        ' The custom-column table name and the table names are settled here, ahead of the loop
        ' that builds columns.
        tboColCust = CheckTableNameInDb(ConnTbl, tboRptCustCol)

        FillTableNames()

        ' The shared counters restart at zero on every call, so a rebuild from AddFormulaColumn
        ' fills the view arrays from slot 0 again rather than appending after the previous build.
        UpdateQuery = "Select "
        AdvGridCnt = 0
        GridCnt = 0
        CardCnt = 0
        colcntedit = 0

        ' Each view array is sized to the number of level rows, since a single view type could
        ' cover every level; with 3 level rows each array gets indexes 0 to 2. LevelSerial has one
        ' row per level with two entries: the level id in column 0 and the view type code in
        ' column 1.
        ReDim GridViews(dsRpt.Tables(tborptlevel).Rows.Count - 1)
        ReDim AdGridViews(dsRpt.Tables(tborptlevel).Rows.Count - 1)
        ReDim CardViews(dsRpt.Tables(tborptlevel).Rows.Count - 1)
        ReDim LevelSerial(dsRpt.Tables(tborptlevel).Rows.Count - 1, 1)
        ' With no level rows the arrays are redimensioned to zero length before the message shows
        ' and the method returns, so no views are built and UpdateTableConnection is not reached.
        If dsRpt.Tables(tborptlevel).Rows.Count = 0 Then
            MsgBox("There is no level For This Report", MsgBoxStyle.Critical, "No Level Defined")
            Exit Sub
        End If
        ''' Create New Grid Header
        cnt3 = 0
        ' cnt2 is both the level row index and the RelationNames index: RelationNames(cnt2, 0)
        ' names the relation leading from this level to its child, and RelationNames(cnt2 - 1, 1)
        ' names the table the current level shows.
        For cnt2 = 0 To RelationCnt
            ' A row with a null viewtype is skipped, so that level gets no view, no counter step
            ' and no LevelSerial entry.
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(cnt2).Item("viewtype")) Then
                dlg.Caption = "Creating " & cnt2 & "th Level"
                ' 0 builds a GridView, 1 a CardView, and 2 or 3 an AdvBandedGridView with bands.
                ' The 2 and 3 branches differ only in the code they store and in DetailHeight,
                ' which only 2 sets.
                Select Case CInt(dsRpt.Tables(tborptlevel).Rows(cnt2).Item("viewtype"))
                    Case 0          'Grid View
                        If cnt2 = 0 Then
                            GridViews(GridCnt) = New DevExpress.XtraGrid.Views.Grid.GridView
                            MyGrid.MainView = GridViews(GridCnt)
                            GridViews(GridCnt).PopulateColumns(IIf(dsleveldata.Tables.Contains(ParentId), dsleveldata.Tables(ParentId), dsleveldata.Tables(0)))
                            GridViews(GridCnt).OptionsView.ShowChildrenInGroupPanel = True
                            ' The child relation name is set only when it is not blank, so a top
                            ' level without a relation gets no child level name.
                            If Not Trim(RelationNames(cnt2, 0)) = "" Then GridViews(GridCnt).ChildGridLevelName = RelationNames(cnt2, 0)
                            GridViews(GridCnt).SynchronizeClones = True
                            ' Gridmainview records the kind of view that became the main view,
                            ' using the same codes as viewtype.
                            Gridmainview = 0
                        Else
                            GridViews(GridCnt) = New DevExpress.XtraGrid.Views.Grid.GridView
                            ' Later levels are not placed in the grid directly. Registering the
                            ' view in LevelDefaults under the previous level's relation name makes
                            ' the grid use it for detail rows reached through that relation.
                            MyGrid.LevelDefaults.Add(RelationNames(cnt2 - 1, 0), GridViews(GridCnt))

                            GridViews(GridCnt).PopulateColumns(dsleveldata.Tables(RelationNames(cnt2 - 1, 1)))
                            ' ParentId moves to this level's table, so the CreateColumn call below
                            ' reads its columns from that table.
                            ParentId = RelationNames(cnt2 - 1, 1)
                            GridViews(GridCnt).OptionsView.ShowGroupPanel = True
                            GridViews(GridCnt).OptionsDetail.EnableDetailToolTip = True
                            If Not RelationNames(cnt2, 0) = "" Then GridViews(GridCnt).ChildGridLevelName = RelationNames(cnt2, 0)
                        End If

                        ' Grid and banded views share the same CurrentView_ handlers, so each
                        ' handler must work with whichever view raised the event.
                        AddHandler GridViews(GridCnt).ShowGridMenu, AddressOf CurrentView_ShowGridMenu
                        AddHandler GridViews(GridCnt).FocusedColumnChanged, AddressOf CurrentView_FocusedColumnChanged
                        AddHandler GridViews(GridCnt).KeyDown, AddressOf CurrentView_KeyDown

                        AddHandler GridViews(GridCnt).ShowCustomizationForm, AddressOf CurrentView_ShowCustomizationForm
                        AddHandler GridViews(GridCnt).HideCustomizationForm, AddressOf CurrentView_HideCustomizationForm

                        AddHandler GridViews(GridCnt).CalcPreviewText, AddressOf CurrentView_CalcPreviewText
                        ' CreateStructure runs before CreateColumn. Its last argument is False for
                        ' grid and banded views and True for card views, which matches the card
                        ' flag passed to CreateColumn.
                        CreateStructure(GridViews(GridCnt), rptid, cnt2, False)
                        ''Create all column of control
                        CreateColumn(GridViews(GridCnt), dsleveldata, IIf(dsleveldata.Tables.Contains(ParentId), ParentId, dsleveldata.Tables(0).TableName), rptid, Trim(dsRpt.Tables(tborptlevel).Rows(cnt2).Item("RptLevelId")), False, False)

                        ' Footers and group footers are always shown, columns keep their own
                        ' widths instead of fitting the view, and editing is switched off for
                        ' every grid level.
                        GridViews(GridCnt).GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways
                        GridViews(GridCnt).OptionsView.ShowFooter = True

                        GridViews(GridCnt).OptionsView.ColumnAutoWidth = False
                        GridViews(GridCnt).OptionsBehavior.Editable = False
                        GridViews(GridCnt).DetailHeight = 500

                        ' LevelSerial's row number equals cnt2, so the row of a level skipped for
                        ' a null viewtype keeps its default values.
                        LevelSerial(cnt2, 0) = dsRpt.Tables(tborptlevel).Rows(cnt2).Item("RptLevelId")
                        LevelSerial(cnt2, 1) = 0
                        ' GridCnt counts grid views only. For levels of types 0, 1, 0 the grids
                        ' land in GridViews(0) and GridViews(1), while the card lands in
                        ' CardViews(0).
                        GridCnt = GridCnt + 1

                    Case 1          'Card View
                        If cnt2 = 0 Then
                            CardViews(CardCnt) = New DevExpress.XtraGrid.Views.Card.CardView
                            MyGrid.MainView = CardViews(GridCnt)
                            ' For a card main level, ParentId falls back to the first table's name
                            ' when it names no table, so CreateColumn below still gets a table
                            ' that exists.
                            If Not dsleveldata.Tables.Contains(ParentId) Then ParentId = dsleveldata.Tables(0).TableName
                            ' Called without a source, PopulateColumns builds columns from the
                            ' data MyGrid is already bound to.
                            MyGrid.MainView.PopulateColumns()
                            Gridmainview = 1
                        Else
                            CardViews(CardCnt) = New DevExpress.XtraGrid.Views.Card.CardView
                            MyGrid.LevelDefaults.Add(RelationNames(cnt2 - 1, 0), CardViews(CardCnt))
                            CardViews(CardCnt).PopulateColumns(dsleveldata.Tables(RelationNames(cnt2 - 1, 1)))
                            ParentId = RelationNames(cnt2 - 1, 1)
                        End If
                        CreateStructure(CardViews(CardCnt), rptid, cnt2, True)
                        ''Create all column of control
                        CreateColumn(CardViews(CardCnt), dsleveldata, ParentId, rptid, Trim(dsRpt.Tables(tborptlevel).Rows(cnt2).Item("RptLevelId")), False, True)
                        CardViews(CardCnt).DetailHeight = 500

                        CardViews(CardCnt).OptionsBehavior.Editable = False

                        ' CardCaptionFormat holds a column index. If it holds 2 and Columns(2) has
                        ' the caption Name, the format becomes Name:{3}, because the placeholder
                        ' is one above the index.
                        If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(cnt2).Item("CardCaptionFormat")) Then
                            caption = CardViews(CardCnt).Columns(CInt(Trim(dsRpt.Tables(tborptlevel).Rows(cnt2).Item("CardCaptionFormat")))).Caption
                            CardViews(CardCnt).CardCaptionFormat = caption & ":{" & CInt(Trim(dsRpt.Tables(tborptlevel).Rows(cnt2).Item("CardCaptionFormat"))) + 1 & "}"
                        End If
                        LevelSerial(cnt2, 0) = dsRpt.Tables(tborptlevel).Rows(cnt2).Item("RptLevelId")
                        LevelSerial(cnt2, 1) = 1
                        CardCnt = CardCnt + 1

                    ' Banded views get their bands from CreateBands after CreateStructure and
                    ' before CreateColumn, which is called with its banded flag set to True.
                    Case 2          'Advance Grid Control
                        If cnt2 = 0 Then
                            AdGridViews(AdvGridCnt) = New DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView
                            MyGrid.MainView = AdGridViews(AdvGridCnt)
                            If Not dsleveldata.Tables.Contains(ParentId) Then ParentId = dsleveldata.Tables(0).TableName
                            AdGridViews(AdvGridCnt).PopulateColumns(dsleveldata.Tables(ParentId))
                            AdGridViews(AdvGridCnt).OptionsView.ShowChildrenInGroupPanel = True
                            If Not Trim(RelationNames(cnt2, 0)) = "" Then
                                AdGridViews(AdvGridCnt).ChildGridLevelName = RelationNames(cnt2, 0)
                            End If
                            AdGridViews(AdvGridCnt).SynchronizeClones = True
                            Gridmainview = 2
                        Else
                            AdGridViews(AdvGridCnt) = New DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView
                            MyGrid.LevelDefaults.Add(RelationNames(cnt2 - 1, 0), AdGridViews(AdvGridCnt))
                            AdGridViews(AdvGridCnt).PopulateColumns(dsleveldata.Tables(RelationNames(cnt2 - 1, 1)))
                            ParentId = RelationNames(cnt2 - 1, 1)
                            AdGridViews(AdvGridCnt).OptionsView.ShowGroupPanel = True
                            If Not RelationNames(cnt2, 0) = "" Then
                                AdGridViews(AdvGridCnt).ChildGridLevelName = RelationNames(cnt2, 0)
                            End If
                        End If

                        AddHandler AdGridViews(AdvGridCnt).ShowGridMenu, AddressOf CurrentView_ShowGridMenu
                        AddHandler AdGridViews(AdvGridCnt).FocusedColumnChanged, AddressOf CurrentView_FocusedColumnChanged
                        AddHandler AdGridViews(AdvGridCnt).KeyDown, AddressOf CurrentView_KeyDown

                        AddHandler AdGridViews(AdvGridCnt).ShowCustomizationForm, AddressOf CurrentView_ShowCustomizationForm
                        AddHandler AdGridViews(AdvGridCnt).HideCustomizationForm, AddressOf CurrentView_HideCustomizationForm

                        AddHandler AdGridViews(AdvGridCnt).CalcPreviewText, AddressOf CurrentView_CalcPreviewText

                        CreateStructure(AdGridViews(AdvGridCnt), rptid, cnt2, False)
                        ''Create Bands

                        CreateBands(AdGridViews(AdvGridCnt), rptid, Trim(dsRpt.Tables(tborptlevel).Rows(cnt2).Item("RptLevelId")))
                        ''Create all column of control
                        CreateColumn(AdGridViews(AdvGridCnt), dsleveldata, ParentId, rptid, Trim(dsRpt.Tables(tborptlevel).Rows(cnt2).Item("RptLevelId")), True, False)

                        AdGridViews(AdvGridCnt).OptionsView.ShowFooter = True
                        AdGridViews(AdvGridCnt).GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways

                        AdGridViews(AdvGridCnt).OptionsView.ColumnAutoWidth = False
                        AdGridViews(AdvGridCnt).DetailHeight = 500
                        AdGridViews(AdvGridCnt).OptionsBehavior.Editable = False
                        LevelSerial(cnt2, 0) = dsRpt.Tables(tborptlevel).Rows(cnt2).Item("RptLevelId")
                        LevelSerial(cnt2, 1) = 2
                        AdvGridCnt = AdvGridCnt + 1

                    ' Type 3 builds the same banded view as type 2. It stores code 3 in
                    ' Gridmainview and LevelSerial and leaves DetailHeight unset.
                    Case 3
                        If cnt2 = 0 Then
                            AdGridViews(AdvGridCnt) = New DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView
                            MyGrid.MainView = AdGridViews(AdvGridCnt)
                            If Not dsleveldata.Tables.Contains(ParentId) Then ParentId = dsleveldata.Tables(0).TableName
                            AdGridViews(AdvGridCnt).PopulateColumns(dsleveldata.Tables(ParentId))
                            AdGridViews(AdvGridCnt).OptionsView.ShowChildrenInGroupPanel = True
                            If Not Trim(RelationNames(cnt2, 0)) = "" Then
                                AdGridViews(AdvGridCnt).ChildGridLevelName = RelationNames(cnt2, 0)
                            End If
                            AdGridViews(AdvGridCnt).SynchronizeClones = True
                            Gridmainview = 3
                        Else
                            AdGridViews(AdvGridCnt) = New DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView
                            MyGrid.LevelDefaults.Add(RelationNames(cnt2 - 1, 0), AdGridViews(AdvGridCnt))
                            AdGridViews(AdvGridCnt).PopulateColumns(dsleveldata.Tables(RelationNames(cnt2 - 1, 1)))
                            ParentId = RelationNames(cnt2 - 1, 1)
                            AdGridViews(AdvGridCnt).OptionsView.ShowGroupPanel = True
                            If Not RelationNames(cnt2, 0) = "" Then
                                AdGridViews(AdvGridCnt).ChildGridLevelName = RelationNames(cnt2, 0)
                            End If
                        End If

                        AddHandler AdGridViews(AdvGridCnt).ShowGridMenu, AddressOf CurrentView_ShowGridMenu
                        AddHandler AdGridViews(AdvGridCnt).FocusedColumnChanged, AddressOf CurrentView_FocusedColumnChanged
                        AddHandler AdGridViews(AdvGridCnt).KeyDown, AddressOf CurrentView_KeyDown

                        AddHandler AdGridViews(AdvGridCnt).ShowCustomizationForm, AddressOf CurrentView_ShowCustomizationForm
                        AddHandler AdGridViews(AdvGridCnt).HideCustomizationForm, AddressOf CurrentView_HideCustomizationForm

                        AddHandler AdGridViews(AdvGridCnt).CalcPreviewText, AddressOf CurrentView_CalcPreviewText

                        CreateStructure(AdGridViews(AdvGridCnt), rptid, cnt2, False)
                        ''Create Bands

                        CreateBands(AdGridViews(AdvGridCnt), rptid, Trim(dsRpt.Tables(tborptlevel).Rows(cnt2).Item("RptLevelId")))
                        ''Create all column of control
                        CreateColumn(AdGridViews(AdvGridCnt), dsleveldata, ParentId, rptid, Trim(dsRpt.Tables(tborptlevel).Rows(cnt2).Item("RptLevelId")), True, False)

                        AdGridViews(AdvGridCnt).OptionsView.ShowFooter = True
                        AdGridViews(AdvGridCnt).GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways

                        AdGridViews(AdvGridCnt).OptionsView.ColumnAutoWidth = False
                        AdGridViews(AdvGridCnt).OptionsBehavior.Editable = False
                        LevelSerial(cnt2, 0) = dsRpt.Tables(tborptlevel).Rows(cnt2).Item("RptLevelId")
                        LevelSerial(cnt2, 1) = 3
                        AdvGridCnt = AdvGridCnt + 1

                End Select
            End If

        Next cnt2
        ' UpdateTableConnection runs once, after all levels have their views.
        UpdateTableConnection()
    End Sub
    ''' <summary>
    ''' For each level table, loads the report's non-default column rows whose RptLevelId equals
    ''' that table's name and adds each row as an expression column. The type comes from columntype:
    ''' N gives Decimal, C gives String, D gives DateTime. For example, a row with ColName Total,
    ''' columntype N and smyFieldNm Qty*Rate adds a Decimal column Total computed as Qty*Rate.
    ''' </summary>
    Private Sub AddFormulaColumn()
        Dim cnt As Integer
        Dim cnt1 As Integer
        Dim ds As DataSet
        ' dttype is not reset between rows, so a columntype other than N, C or D reuses the type
        ' from the previous row.
        Dim dttype As String = ""
        ' flag turns to 1 once any table has a matching row, and only then are the views rebuilt.
        Dim flag As Integer
        ds = New DataSet()
        flag = 0
        Try
            For cnt = 0 To dsleveldata.Tables.Count - 1
                ' The table name serves as the level id in the filter, so each level table must be
                ' named after its RptLevelId for its formula columns to be found.
                sStr = " Select * From " & tboRptCol & " WHERE rptid = '" & goSvr.RptId & "' AND RptLevelId = '" & dsleveldata.Tables(cnt).TableName & "' and DomainID = " & goSvr.DomainID & " and IsDefault='false' Order By (RptLevelId)"
                goCn.OpenRecordsetEditable(ds, sStr, mCn, tboRptCol)
                If ds.Tables(tboRptCol).Rows.Count > 0 Then         'if any field have been selected
                    flag = 1
                    For cnt1 = 0 To ds.Tables(tboRptCol).Rows.Count - 1
                        If Trim(ds.Tables(tboRptCol).Rows(cnt1).Item("columntype")) = "N" Then
                            dttype = "System.Decimal"
                        ElseIf Trim(ds.Tables(tboRptCol).Rows(cnt1).Item("columntype")) = "C" Then
                            dttype = "System.String"
                        ElseIf Trim(ds.Tables(tboRptCol).Rows(cnt1).Item("columntype")) = "D" Then
                            dttype = "System.DateTime"
                        End If
                        ' Columns.Add fails when the column name already exists in the table or
                        ' the expression cannot be parsed; either way control jumps to the Catch
                        ' below.
                        dsleveldata.Tables(cnt).Columns.Add(Trim(ds.Tables(tboRptCol).Rows(cnt1).Item("ColName")), Type.GetType(dttype), Trim(ds.Tables(tboRptCol).Rows(cnt1).Item("smyFieldNm")))
                    Next
                End If
                ' Clearing the tables before the next pass means ds.Tables(tboRptCol) holds only
                ' the current level's rows instead of adding up across levels.
                ds.Tables.Clear()
            Next
        Catch ex As Exception
            ' An exception ends the loop at the table where it occurred. Columns already added
            ' stay, and the rebuild below still runs if flag was set before the failure.
            MsgBox(ex.Message)
        End Try
        If flag = 1 Then         'if any field have been selected
            ' LevelDefaults is emptied first because CreateGridColumn registers every child view
            ' again under relation names the previous build already used.
            MyGrid.LevelDefaults.Clear()
            CreateGridColumn(goSvr.RptId)
        End If

    End Sub
    'For setting the columnid after creating the join column 
    Private Sub setColId(ByVal ColumnRow As DataRow)
        ' Finds each view in ViewCollection whose Name equals the row's RptLevelId and gives every
        ' column of that view whose FieldName matches ColName the row's rptcolid as its Name. If
        ' no view matches, nothing changes.
        Dim cnt As Integer
        Dim cnt1 As Integer

        Dim gdView As DevExpress.XtraGrid.Views.Base.ColumnView = New DevExpress.XtraGrid.Views.Grid.GridView

        For cnt = 0 To MyGrid.ViewCollection.Count - 1
            ' Matching goes by the view's Name, so it relies on each view's Name holding its level
            ' id.
            If MyGrid.ViewCollection(cnt).Name = ColumnRow("RptLevelId") Then
                gdView = MyGrid.ViewCollection(cnt)
                For cnt1 = 0 To gdView.Columns.Count - 1
                    ' Both sides are trimmed before comparing, so values padded with spaces in the
                    ' database still match. If several columns match, each one receives the same
                    ' id.
                    If Trim(gdView.Columns(cnt1).FieldName) = Trim(ColumnRow.Item("ColName")) Then
                        gdView.Columns(cnt1).Name = ColumnRow("rptcolid")
                    End If
                Next
            End If
        Next
    End Sub

End Class
