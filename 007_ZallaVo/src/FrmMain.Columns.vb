' Configures the columns already present in a grid view from per-report column settings stored in
' a database table, and falls back to default settings when a column has no stored row. For each
' column, CreateColumn looks up the settings row by report id, level id and the field name
' prefixed with "C". It then applies caption, fixing, band placement, visibility, editor, formats,
' sorting, totals and group summaries. It also touches form-level state: it writes RptColId,
' appends to UpdateQuery, grows the ColInxEdit and ColPreview arrays and their counters, and shows
' progress through dlg. The view is passed as Object and used late-bound under Option Strict Off,
' so one routine serves plain, banded and card views.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports EncDec
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraEditors.Repository
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Grid column i is styled using column i of ds.Tables(tboname), so both must list their fields
    ''' in the same order. rptid and levelid select the stored settings. banded turns on band and
    ''' row placement. card suppresses every group summary.
    ''' </summary>
    Private Sub CreateColumn(ByVal gridview As Object, ByVal ds As DataSet, ByVal tboname As String, ByVal rptid As String, ByVal levelid As String, ByVal banded As Boolean, ByVal card As Boolean)
        ' Declared without a type so that band-only members such as OwnerBand and AutoFillDown
        ' resolve at run time on whichever column class the view holds.
        Dim GridCol
        Dim ColName As String
        ' Reused for every column's lookup and emptied at the end of each pass.
        Dim rs As DataSet = New DataSet
        Dim i As Int16
        Dim ColCaption As String
        Dim colcount As Int16
        Dim grpsum As DevExpress.XtraGrid.GridGroupSummaryItem
        Dim grpsum1 As DevExpress.XtraGrid.GridGroupSummaryItem
        Dim CalcEdit As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
        If banded = True Then
            GridCol = New BandedGridColumn
        Else
            GridCol = New DevExpress.XtraGrid.Columns.GridColumn
        End If
        ' Zero-based upper bound; an empty view gives -1, so the loop body never runs.
        colcount = gridview.Columns.Count - 1
        For i = 0 To colcount
            ' Progress text, e.g. "Creating 3th Columns" while the fourth column is processed.
            dlg.Caption = "Creating " & i & "th Columns"
            ' Fresh summary items each pass, because every item added to GroupSummary must be its
            ' own object. grpsum carries sums or stored group settings, and grpsum1 carries the
            ' first column's count.
            grpsum = New DevExpress.XtraGrid.GridGroupSummaryItem
            grpsum1 = New DevExpress.XtraGrid.GridGroupSummaryItem
            ' The loop styles the view's existing columns, so GridCol is rebound here to the
            ' column at position i.
            GridCol = gridview.Columns(i)
            ColCaption = UCase(GridCol.FieldName)
            ' Stored column names carry a "C" prefix, and the match ignores case. Field "amount"
            ' becomes ColCaption "AMOUNT", which matches rows whose upper-cased ColName is
            ' 'CAMOUNT'. Single quotes in the inputs are doubled to keep them inside the SQL
            ' literals.
            sStr = "Select * From " & tboRptCol & " WHERE RptId='" & Replace(rptid, "'", "''") & "' AND RptLevelID='" & Replace(levelid, "'", "''") & "' AND UPPER(ColName) = 'C" & Replace(Trim(ColCaption), "'", "''") & "' "
            goCn.OpenRecordsetEditable(rs, sStr, mCn, tboRptCol)
            ' Loads every settings row of the report in the current domain, ordered by colorder,
            ' into the "TempColumn" table of dsColumns.
            sStr = "SELECT * FROM " & tboRptCol & " WHERE RptID = '" & Replace(rptid, "'", "''") & "' AND DomainID = " & Val(goSvr.DomainID) & "  order by colorder"
            goCn.OpenRecordsetEditable(dsColumns, sStr, mCn, "TempColumn")
            ' Max over a table with no rows comes back from Compute as DBNull, so the result
            ' passes through TCN before CLng stores it in RptColId.
            RptColId = CLng(TCN(dsColumns.Tables("TempColumn").Compute("Max(RptColId)", ""), True))
            ' No stored settings for this column, so defaults are applied: upper-cased field name
            ' as caption, width 100, no sorting, and type-driven formats.
            If rs.Tables(tboRptCol).Rows.Count = 0 Then
                With GridCol 'Else set at least some props so the grid will work.
                    .Caption = UCase(ColCaption)
                    .MinWidth = 100
                    .ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.Default
                    .SortOrder = DevExpress.Data.ColumnSortOrder.None
                    .Width = 100
                    If banded Then
                        .AutoFillDown = True
                        ' Columns without stored settings always go into the first band, one row
                        ' high.
                        .OwnerBand = gridview.Bands(0)
                        .RowCount = 1
                        .Visible = True
                    End If
                    ' The data type is compared by its full type name, so only System.Decimal
                    ' columns get the calculator editor.
                    If ds.Tables(tboname).Columns(i).DataType.ToString = "System.Decimal" Then
                        CalcEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
                        gridview.Columns(i).ColumnEdit = CalcEdit
                    End If
                    ' Only the first column of a non-card view gets a row-count group summary,
                    ' shown under that column in each group footer.
                    If i = 0 And card = False Then
                        grpsum1.FieldName = gridview.Columns(i).FieldName
                        grpsum1.SummaryType = DevExpress.Data.SummaryItemType.Count
                        ' In .NET, a comma between digit placeholders only switches on the
                        ' culture's group separator. With an en-US culture, 1234567 rows display
                        ' as "Count=1,234,567".
                        grpsum1.DisplayFormat = "Count={0:##,##,###}"
                        grpsum1.ShowInGroupColumnFooter = GridCol
                        gridview.GroupSummary.Add(grpsum1)
                    End If
                    ' Dates show day first, e.g. 5 March 2024 as "05/03/2024".
                    If ds.Tables(tboname).Columns(i).DataType.ToString = "System.DateTime" Then
                        .DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                        .DisplayFormat.FormatString = "dd/MM/yyyy"
                    End If
                    ' Decimal columns get a footer total and, outside card views, a per-group
                    ' total. Under an en-US culture, 1234.5 shows as "1,234.50" and its total as
                    ' "Total=1,234.50".
                    If ds.Tables(tboname).Columns(i).DataType.ToString = "System.Decimal" Then
                        .DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        .DisplayFormat.FormatString = "#,##,###.00"
                        .SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                        .SummaryItem.DisplayFormat = "Total={0:#,##,###.00}"
                        .SummaryItem.FieldName = gridview.Columns(i).FieldName
                        If Not card Then
                            grpsum.FieldName = gridview.Columns(i).FieldName
                            grpsum.SummaryType = DevExpress.Data.SummaryItemType.Sum
                            grpsum.DisplayFormat = "Total={0:#,##,###.00}"
                            grpsum.ShowInGroupColumnFooter = GridCol
                            gridview.GroupSummary.Add(grpsum)
                        End If
                    End If
                End With
            Else
                With GridCol

                    ' Only the first matching row is applied. Every setting below is skipped when
                    ' its field is DBNull, which leaves that property as it already was.
                    If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("ColName")) Then
                        ColName = Trim(rs.Tables(tboRptCol).Rows(0).Item("ColName"))
                        .Name = Trim(rs.Tables(tboRptCol).Rows(0).Item("ColName"))
                    End If
                    If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("ColCaption")) Then .Caption = Trim(rs.Tables(tboRptCol).Rows(0).Item("ColCaption"))

                    ' Codes 0, 1 and 2 map to None, Left and Right. Any other number leaves Fixed
                    ' unchanged, and non-numeric text throws in CInt.
                    If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("ColFixed")) Then
                        If CInt(Trim(rs.Tables(tboRptCol).Rows(0).Item("ColFixed"))) = 0 Then
                            .Fixed = DevExpress.XtraGrid.Columns.FixedStyle.None
                        ElseIf CInt(Trim(rs.Tables(tboRptCol).Rows(0).Item("ColFixed"))) = 1 Then
                            .Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
                        ElseIf CInt(Trim(rs.Tables(tboRptCol).Rows(0).Item("ColFixed"))) = 2 Then
                            .Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
                        End If
                    End If
                    If banded Then
                        ' The trimmed text is compared with True through late-bound conversion, so
                        ' "True" or a nonzero numeric string counts as true. Text that is neither
                        ' raises a cast error.
                        If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("AutoFillDn")) Then
                            If Trim(rs.Tables(tboRptCol).Rows(0).Item("AutoFillDn")) = True Then
                                .AutoFillDown = True
                            Else
                                .AutoFillDown = False
                            End If
                        End If
                        If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("rCount")) Then .RowCount = CInt(Trim(rs.Tables(tboRptCol).Rows(0).Item("rCount")))
                        ' The stored band id is one-based, with 0 also meaning the first band. For
                        ' example, 3 selects Bands(2). An id beyond the view's band count throws.
                        If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("RptBandId")) Then
                            If CInt(Trim(rs.Tables(tboRptCol).Rows(0).Item("RptBandId"))) = 0 Then
                                GridCol.OwnerBand = gridview.Bands(0)
                            Else
                                Dim newboundsource As DataSet = New DataSet
                                GridCol.OwnerBand = gridview.Bands(CInt(Trim(rs.Tables(tboRptCol).Rows(0).Item("RptBandId"))) - 1)
                            End If
                        End If
                        ' Row within the owning band, used with RowCount for multi-row band
                        ' layouts.
                        If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("BandRowId")) Then .RowIndex = CInt(Trim(rs.Tables(tboRptCol).Rows(0).Item("BandRowId")))
                    End If
                    ' A visible column is placed at its stored colorder. A hidden column is still
                    ' placed at colorder when LevelView is True, and is otherwise removed from
                    ' view with -1. The banded and non-banded branches apply this same rule.
                    If banded Then
                        If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("ColVisible")) Then
                            If Trim(rs.Tables(tboRptCol).Rows(0).Item("ColVisible")) = True Then
                                If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("colorder")) Then
                                    .VisibleIndex = CInt(Trim(rs.Tables(tboRptCol).Rows(0).Item("colorder")))
                                End If
                            Else
                                If LevelView = True Then
                                    If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("colorder")) Then
                                        .VisibleIndex = CInt(Trim(rs.Tables(tboRptCol).Rows(0).Item("colorder")))
                                    End If
                                Else
                                    .VisibleIndex = -1
                                End If
                            End If
                        End If
                    Else
                        If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("ColVisible")) Then
                            If Trim(rs.Tables(tboRptCol).Rows(0).Item("ColVisible")) = True Then
                                If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("colorder")) Then
                                    .VisibleIndex = CInt(Trim(rs.Tables(tboRptCol).Rows(0).Item("colorder")))
                                End If
                            Else
                                If LevelView = True Then
                                    If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("colorder")) Then
                                        .VisibleIndex = CInt(Trim(rs.Tables(tboRptCol).Rows(0).Item("colorder")))
                                    End If
                                Else
                                    .VisibleIndex = -1
                                End If
                            End If
                        End If
                    End If

                    ' Type codes pick both the display format type and the in-cell editor: N
                    ' calculator, D date picker, M popup memo, G progress bar with percent title,
                    ' H hyperlink. An unknown code changes neither.
                    If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("ColumnType")) Then
                        If Trim(rs.Tables(tboRptCol).Rows(0).Item("ColumnType")) = "N" Then

                            .DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                            CalcEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
                            gridview.Columns(i).ColumnEdit = CalcEdit
                        ElseIf Trim(rs.Tables(tboRptCol).Rows(0).Item("ColumnType")) = "D" Then
                            .DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                            Dim dateEdit As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
                            gridview.Columns(i).ColumnEdit = dateEdit
                        ElseIf Trim(rs.Tables(tboRptCol).Rows(0).Item("ColumnType")) = "M" Then
                            .DisplayFormat.FormatType = DevExpress.Utils.FormatType.None
                            Dim MemoEd As New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
                            gridview.Columns(i).ColumnEdit = MemoEd
                        ElseIf Trim(rs.Tables(tboRptCol).Rows(0).Item("ColumnType")) = "G" Then
                            .DisplayFormat.FormatType = DevExpress.Utils.FormatType.None
                            Dim ProgressBarEdit As New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
                            ProgressBarEdit.ProgressViewStyle = DevExpress.XtraEditors.Controls.ProgressViewStyle.Broken
                            ProgressBarEdit.PercentView = True
                            ProgressBarEdit.ShowTitle = True
                            gridview.Columns(i).ColumnEdit = ProgressBarEdit
                        ElseIf Trim(rs.Tables(tboRptCol).Rows(0).Item("ColumnType")) = "H" Then
                            .DisplayFormat.FormatType = DevExpress.Utils.FormatType.None
                            Dim HPLinkEdit As New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
                            gridview.Columns(i).ColumnEdit = HPLinkEdit

                        End If

                        ' The stored format string is only read inside the ColumnType check, so it
                        ' is ignored when ColumnType is DBNull.
                        If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("DisplayFmt")) Then
                            .DisplayFormat.FormatString = Trim(rs.Tables(tboRptCol).Rows(0).Item("DisplayFmt"))
                        End If
                    End If
                    If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("HeaderStyle")) Then

                    End If
                    ' Codes 0, 1 and 2 map to Center, Far and Near. ImageIndex is only read when
                    ' an alignment is stored.
                    If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("ImageAlign")) Then

                        If CInt(Trim(rs.Tables(tboRptCol).Rows(0).Item("ImageAlign"))) = 0 Then
                            .ImageAlignment = StringAlignment.Center
                        ElseIf CInt(Trim(rs.Tables(tboRptCol).Rows(0).Item("ImageAlign"))) = 1 Then
                            .ImageAlignment = StringAlignment.Far
                        ElseIf CInt(Trim(rs.Tables(tboRptCol).Rows(0).Item("ImageAlign"))) = 2 Then
                            .ImageAlignment = StringAlignment.Near
                        End If

                        If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("ImageIndex")) Then
                            .ImageIndex = CInt(Trim(rs.Tables(tboRptCol).Rows(0).Item("ImageIndex")))
                        End If
                    End If
                    If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("MinWidth")) Then
                        .MinWidth = CInt(Trim(rs.Tables(tboRptCol).Rows(0).Item("MinWidth")))
                    End If

                    ' Codes 0 to 4 map in order to Default, ShowAlways, ShowForFocusedCell,
                    ' ShowForFocusedRow and ShowOnlyInEditor. Other values leave the mode
                    ' unchanged.
                    If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("ShowBtnMod")) Then
                        If CInt(Trim(rs.Tables(tboRptCol).Rows(0).Item("ShowBtnMod"))) = 0 Then
                            .ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.Default
                        ElseIf CInt(Trim(rs.Tables(tboRptCol).Rows(0).Item("ShowBtnMod"))) = 1 Then
                            .ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
                        ElseIf CInt(Trim(rs.Tables(tboRptCol).Rows(0).Item("ShowBtnMod"))) = 2 Then
                            .ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowForFocusedCell
                        ElseIf CInt(Trim(rs.Tables(tboRptCol).Rows(0).Item("ShowBtnMod"))) = 3 Then
                            .ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowForFocusedRow
                        ElseIf CInt(Trim(rs.Tables(tboRptCol).Rows(0).Item("ShowBtnMod"))) = 4 Then
                            .ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowOnlyInEditor
                        End If
                    End If
                    ' A, D and N map to ascending, descending and no sorting.
                    If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("SortOrder")) Then
                        If Trim(rs.Tables(tboRptCol).Rows(0).Item("SortOrder")) = "A" Then
                            .SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
                        ElseIf Trim(rs.Tables(tboRptCol).Rows(0).Item("SortOrder")) = "D" Then
                            .SortOrder = DevExpress.Data.ColumnSortOrder.Descending
                        ElseIf Trim(rs.Tables(tboRptCol).Rows(0).Item("SortOrder")) = "N" Then
                            .SortOrder = DevExpress.Data.ColumnSortOrder.None
                        End If
                    End If
                    If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("Style")) Then

                    End If
                    Dim st1 As String
                    ' "N" means no footer summary. Otherwise a summary field name is required
                    ' before anything is set. A, C, X, M and S choose Average, Count, Max, Min and
                    ' Sum.
                    If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("SmyType")) Then
                        If Not Trim(rs.Tables(tboRptCol).Rows(0).Item("SmyType")) = "N" Then
                            If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("SmyFieldNm")) Then
                                st1 = ""
                                .SummaryItem.FieldName = Trim(Trim(rs.Tables(tboRptCol).Rows(0).Item("SmyFieldNm")))
                                If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("SmyType")) Then
                                    If Trim(rs.Tables(tboRptCol).Rows(0).Item("SmyType")) = "A" Then
                                        .SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Average
                                        ' For example, smydisplayfmt "0.00" gives "Avg={0:0.00}".
                                        If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("smydisplayfmt")) Then st1 = "Avg={0:" & Trim(rs.Tables(tboRptCol).Rows(0).Item("smydisplayfmt")) & "}"
                                    ElseIf Trim(rs.Tables(tboRptCol).Rows(0).Item("SmyType")) = "C" Then
                                        .SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                                        If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("smydisplayfmt")) Then st1 = "Count={0:" & Trim(rs.Tables(tboRptCol).Rows(0).Item("smydisplayfmt")) & "}"
                                    ElseIf Trim(rs.Tables(tboRptCol).Rows(0).Item("SmyType")) = "X" Then
                                        .SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Max
                                        If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("smydisplayfmt")) Then st1 = "Max={0:" & Trim(rs.Tables(tboRptCol).Rows(0).Item("smydisplayfmt")) & "}"
                                    ElseIf Trim(rs.Tables(tboRptCol).Rows(0).Item("SmyType")) = "M" Then
                                        .SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Min
                                        If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("smydisplayfmt")) Then st1 = "Min={0:" & Trim(rs.Tables(tboRptCol).Rows(0).Item("smydisplayfmt")) & "}"
                                    ElseIf Trim(rs.Tables(tboRptCol).Rows(0).Item("SmyType")) = "S" Then
                                        .SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                                        ' The footer sum has no label prefix, unlike the group sum
                                        ' below, which is written as "Sum=".
                                        If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("smydisplayfmt")) Then st1 = "{0:" & Trim(rs.Tables(tboRptCol).Rows(0).Item("smydisplayfmt")) & "}"
                                    End If
                                End If
                                ' When smydisplayfmt is DBNull, st1 stays empty and the footer
                                ' format is cleared. An unknown SmyType code still sets the field
                                ' name but keeps the earlier summary type.
                                .SummaryItem.DisplayFormat = st1
                            End If
                        End If
                    End If
                    ' Group summaries are never built for card views. "N" means none, and a group
                    ' field name must be stored before the item is added.
                    If Not card Then
                        If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("GrpSmyType")) Then
                            If Not Trim(rs.Tables(tboRptCol).Rows(0).Item("GrpSmyType")) = "N" Then
                                If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("GrpFieldnm")) Then
                                    st1 = ""
                                    grpsum.FieldName = Trim(Trim(rs.Tables(tboRptCol).Rows(0).Item("GrpFieldnm")))
                                    If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("GrpSmyType")) Then
                                        If Trim(rs.Tables(tboRptCol).Rows(0).Item("GrpSmyType")) = "A" Then
                                            grpsum.SummaryType = DevExpress.Data.SummaryItemType.Average
                                            If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("GrpDisplayFmt")) Then st1 = "Avg={0:" & Trim(rs.Tables(tboRptCol).Rows(0).Item("GrpDisplayFmt")) & "}"
                                        ElseIf Trim(rs.Tables(tboRptCol).Rows(0).Item("GrpSmyType")) = "C" Then
                                            grpsum.SummaryType = DevExpress.Data.SummaryItemType.Count
                                            If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("GrpDisplayFmt")) Then st1 = "Count={0:" & Trim(rs.Tables(tboRptCol).Rows(0).Item("GrpDisplayFmt")) & "}"
                                        ElseIf Trim(rs.Tables(tboRptCol).Rows(0).Item("GrpSmyType")) = "X" Then
                                            grpsum.SummaryType = DevExpress.Data.SummaryItemType.Max
                                            If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("GrpDisplayFmt")) Then st1 = "Max={0:" & Trim(rs.Tables(tboRptCol).Rows(0).Item("GrpDisplayFmt")) & "}"
                                        ElseIf Trim(rs.Tables(tboRptCol).Rows(0).Item("GrpSmyType")) = "M" Then
                                            grpsum.SummaryType = DevExpress.Data.SummaryItemType.Min
                                            If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("GrpDisplayFmt")) Then st1 = "Min={0:" & Trim(rs.Tables(tboRptCol).Rows(0).Item("GrpDisplayFmt")) & "}"
                                        ElseIf Trim(rs.Tables(tboRptCol).Rows(0).Item("GrpSmyType")) = "S" Then
                                            grpsum.SummaryType = DevExpress.Data.SummaryItemType.Sum
                                            If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("GrpDisplayFmt")) Then st1 = "Sum={0:" & Trim(rs.Tables(tboRptCol).Rows(0).Item("GrpDisplayFmt")) & "}"
                                        End If
                                    End If
                                    ' Without a stored group format, the item keeps its own
                                    ' default format instead of the empty st1.
                                    If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("GrpDisplayFmt")) Then grpsum.DisplayFormat = st1
                                    grpsum.ShowInGroupColumnFooter = GridCol
                                    gridview.GroupSummary.Add(grpsum)
                                End If
                            End If
                        End If
                    End If

                    If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("Width")) Then
                        .Width = CInt(Trim(rs.Tables(tboRptCol).Rows(0).Item("Width")))
                    End If
                    ' These last settings fields may be absent from the settings table, so each
                    ' one's presence is checked before it is read.
                    If goCn.FieldFound(rs.Tables(tboRptCol), "GroupIndex") Then
                        If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("GroupIndex")) Then
                            ' The stored index is one-based: 1 gives GroupIndex 0, the outermost
                            ' grouping, and 0 gives -1, which leaves the column ungrouped.
                            .GroupIndex = CInt(Trim(rs.Tables(tboRptCol).Rows(0).Item("GroupIndex"))) - 1
                        End If
                    End If
                    ' Editable columns accumulate in form-level state, which this routine only
                    ' appends to. For example, QTY then RATE add "QTY,RATE," to UpdateQuery, fill
                    ' ColInxEdit with both names, and raise colcntedit to 2.
                    If goCn.FieldFound(rs.Tables(tboRptCol), "IsEditable") Then
                        If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("IsEditable")) Then
                            If Trim(rs.Tables(tboRptCol).Rows(0).Item("IsEditable")) = True Then
                                UpdateQuery = UpdateQuery & (GridCol.FieldName) & ","
                                ReDim Preserve ColInxEdit(colcntedit)
                                ColInxEdit(colcntedit) = GridCol.FieldName 'Array to store those columns that are editable
                                colcntedit = colcntedit + 1
                            Else
                            End If
                        End If
                    End If
                    If goCn.FieldFound(rs.Tables(tboRptCol), "ColPreview") Then
                        ' AndAlso skips the Boolean test when the value is DBNull. Each preview
                        ' column adds one row holding its caption and field name.
                        If Not IsDBNull(rs.Tables(tboRptCol).Rows(0).Item("ColPreview")) AndAlso Trim(rs.Tables(tboRptCol).Rows(0).Item("ColPreview")) Then
                            ' ReDim Preserve cannot grow the first dimension, so the earlier rows are copied
                            ' over: both arrays have two columns, so their rows line up in memory.
                            Dim prevOld(,) As String = ColPreview
                            ReDim ColPreview(colPreCnt, 1)
                            ' For example, with colPreCnt = 2 the old array holds 4 elements and
                            ' the new one holds 6. Copying 4 elements in row order keeps rows 0
                            ' and 1 and leaves row 2 to be filled.
                            If prevOld IsNot Nothing Then Array.Copy(prevOld, ColPreview, Math.Min(prevOld.Length, ColPreview.Length))
                            ColPreview(colPreCnt, 0) = GridCol.Caption 'Array to store those column captions 
                            ColPreview(colPreCnt, 1) = GridCol.FieldName 'Array to store those column Names
                            colPreCnt = colPreCnt + 1
                        Else
                        End If
                    End If
                End With
            End If
            ' Empties rs so that the next column's row count and Rows(0) reflect only that
            ' column's lookup.
            rs.Clear()
        Next
    End Sub
End Class
