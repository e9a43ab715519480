' Filters, searches and saves data for the form's current DevExpress grid view. Search sets a
' filter on the ColName column of CurrentView from StrSearch, and clears every view's filters when
' no rows are left. FindRowForward and FindRowReverse scan one column for a text match and return
' a row index. UpdateTableConnection takes the first report-level row in dsRpt that names a table,
' and from it fills TmpCon, the editable DataSet DsUp and the UpdateKey key columns. EditColumn
' relies on those three to write each changed row of dsleveldata back to the database as a
' parameterized UPDATE.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Clears the column filters of every view in MyGrid, detail views included. Search calls it
    ''' when a filter leaves no rows, so the grid shows all data again.
    ''' </summary>
    Private Sub clearFilters()
        Dim CurrentView
        Dim GridColumn As DevExpress.XtraGrid.Columns.GridColumn
        ' This loop variable is untyped, so its Columns property is resolved late-bound, and
        ' inside this method it hides the form-level CurrentView.
        For Each CurrentView In MyGrid.Views
            For Each GridColumn In CurrentView.columns
                GridColumn.ClearFilter()
            Next GridColumn
        Next CurrentView
    End Sub
    ''' <summary>
    ''' Search filters the view instead of moving focus. The filter stays in place unless it matches
    ''' nothing, and the wait cursor set here is not reset in this method.
    ''' </summary>
    Private Sub Search(ByVal Forward As Boolean)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' The type is compared by its full name, so only an exact CardView takes this branch and
        ' every other view is cast to GridView.
        If CurrentView.GetType.ToString = "DevExpress.XtraGrid.Views.Card.CardView" Then
            Dim info As DevExpress.XtraGrid.Columns.ColumnFilterInfo
            ' A DateTime column gets CDate(StrSearch) so the filter compares dates, and CDate
            ' throws InvalidCastException when the text is not a date.
            If CType(CurrentView, DevExpress.XtraGrid.Views.Card.CardView).Columns.ColumnByFieldName(ColName).ColumnType.ToString = "System.DateTime" Then
                info = New DevExpress.XtraGrid.Columns.ColumnFilterInfo(CDate(StrSearch))
            Else
                info = New DevExpress.XtraGrid.Columns.ColumnFilterInfo(StrSearch)
            End If
            CType(CurrentView, DevExpress.XtraGrid.Views.Card.CardView).Columns.ColumnByFieldName(ColName).FilterInfo = info
            ' A row count of zero after filtering means nothing matched, so all filters are
            ' removed before the message is shown.
            If CType(CurrentView, DevExpress.XtraGrid.Views.Card.CardView).RowCount = 0 Then
                clearFilters()
                MsgBox("No Record Found")
            End If
        Else
            Dim info As DevExpress.XtraGrid.Columns.ColumnFilterInfo
            If CType(CurrentView, DevExpress.XtraGrid.Views.Grid.GridView).Columns.ColumnByFieldName(ColName).ColumnType.ToString = "System.DateTime" Then
                info = New DevExpress.XtraGrid.Columns.ColumnFilterInfo(CDate(StrSearch))
            Else
                info = New DevExpress.XtraGrid.Columns.ColumnFilterInfo(StrSearch)
            End If
            CType(CurrentView, DevExpress.XtraGrid.Views.Grid.GridView).Columns.ColumnByFieldName(ColName).FilterInfo = info
            If CType(CurrentView, DevExpress.XtraGrid.Views.Grid.GridView).RowCount = 0 Then
                clearFilters()
                MsgBox("No Record Found")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the first row at or after StartRowHandle whose cell in the chosen column contains
    ''' Value, or -1. CardView uses RowCount and GridView uses DataRowCount as the upper bound, and
    ''' View is Object, so member calls are late-bound. Example: with cells "x" and "xABy", Value
    ''' "ab" and a start of 0, the result is 1.
    ''' </summary>
    Function FindRowForward(ByVal View As Object, ByVal Value As String, ByVal ColumnName As String, ByVal StartRowHandle As Integer) As Integer
        Dim i As Integer, Count As Integer, s As String, ColPos As Integer, j As Integer, Found As Boolean
        If TypeOf View Is DevExpress.XtraGrid.Views.Card.CardView Then
            Count = View.RowCount
        Else
            Count = CType(View, DevExpress.XtraGrid.Views.Grid.GridView).DataRowCount
        End If
        j = 0 : Found = False
        ' The column is matched by field name or caption against ColumnName. If none matches,
        ' ColPos stays 0 and the first column is searched.
        For i = 0 To View.Columns.Count - 1
            If View.Columns(i).FieldName = ColumnName Or View.Columns(i).Caption = ColumnName Then ColPos = i : Exit For
        Next
        For i = StartRowHandle To Count - 1
            ' Convert.ToString turns Nothing and DBNull into "", and such a cell only matches when
            ' Value is empty.
            s = Convert.ToString(View.GetRowCellValue(i, View.Columns(ColPos)))
            ' InStr returns a 1-based position, or 0 when the text is not found.
            ' CompareMethod.Text makes the test case-insensitive, and an empty Value gives 1, so
            ' the first row scanned matches.
            If InStr(s, Value, CompareMethod.Text) > 0 Or InStr(s, UCase(Value), CompareMethod.Text) > 0 Or InStr(s, LCase(Value), CompareMethod.Text) > 0 Then
                Found = True : Return i
            End If
        Next
        Return -1
    End Function
    ''' <summary>
    ''' The mirror of FindRowForward: it walks from StartRowHandle down to 0 and returns the nearest
    ''' match at or before that row, or -1, including when StartRowHandle is negative.
    ''' </summary>
    Function FindRowReverse(ByVal View As Object, ByVal Value As String, ByVal ColumnName As String, ByVal StartRowHandle As Integer) As Integer
        Dim i As Integer, Count As Integer, s As String, ColPos As Integer, j As Integer, Found As Boolean
        If TypeOf View Is DevExpress.XtraGrid.Views.Card.CardView Then
            Count = View.RowCount
        Else
            Count = CType(View, DevExpress.XtraGrid.Views.Grid.GridView).DataRowCount
        End If
        j = 0 : Found = False
        ' The column is picked as in FindRowForward, by the first FieldName or Caption equal to
        ' ColumnName, and column 0 is used when none matches.
        For i = 0 To View.Columns.Count - 1
            If View.Columns(i).FieldName = ColumnName Or View.Columns(i).Caption = ColumnName Then ColPos = i : Exit For
        Next
        For i = StartRowHandle To 0 Step -1
            s = Convert.ToString(View.GetRowCellValue(i, View.Columns(ColPos)))
            If InStr(s, Value, CompareMethod.Text) > 0 Or InStr(s, UCase(Value), CompareMethod.Text) > 0 Or InStr(s, LCase(Value), CompareMethod.Text) > 0 Then
                Found = True : Return i
            End If
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Handles the form's KeyDown, not the view's. The numpad plus and minus keys expand or
    ''' collapse the focused master row, and Ctrl+C calls MultiSelectRows.
    ''' </summary>
    Private Sub CurrentView_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Add Then
            CurrentView.SetMasterRowExpanded(CurrentView.FocusedRowHandle, True)
        ElseIf e.KeyCode = Keys.Subtract Then
            CurrentView.SetMasterRowExpanded(CurrentView.FocusedRowHandle, False)
        ElseIf e.Control And e.KeyCode = Keys.C Then
            MultiSelectRows()
        End If
    End Sub
    ''' <summary>
    ''' For each changed row of each dsleveldata table, builds an UPDATE on DsUp's first table that
    ''' sets every String, Decimal, Boolean and DateTime column of DsUp, while other column types
    ''' are left out. Values are read from the changed row by the same column names. If any
    ''' ExecuteNonQuery throws, AcceptChanges is never reached and the edits stay pending.
    ''' </summary>
    Private Sub EditColumn()
        Dim sqlstr As String, i As Integer, j As Integer, WhereCond As String, Dtch As DataTable, Cmd As OleDb.OleDbCommand
        If dsleveldata.HasChanges Then
            For i = 0 To dsleveldata.Tables.Count - 1
                Dtch = New DataTable
                Dtch = dsleveldata.Tables(i).GetChanges
                If Not Dtch Is Nothing Then
                    For j = 0 To Dtch.Rows.Count - 1
                        Cmd = New OleDb.OleDbCommand
                        ' Every key column is used to pick the row to update.
                        WhereCond = ""
                        For Each KeyCol As String In UpdateKey
                            ' Keys are joined with " and ", and blank entries are skipped.
                            ' Example: {"A", "B", ""} gives "A = ? and B = ?".
                            If Trim(KeyCol) <> "" Then WhereCond = WhereCond + If(WhereCond = "", "", " and ") + KeyCol + " = ?"
                        Next
                        sqlstr = "Update " + DsUp.Tables(0).TableName + " Set "
                        For k As Short = 0 To DsUp.Tables(0).Columns.Count - 1
                            If DsUp.Tables(0).Columns(k).DataType.ToString = "System.String" Then
                                sqlstr = sqlstr + DsUp.Tables(0).Columns(k).ColumnName + " = ? ,"
                                ' String values are trimmed before saving, and DBNull passes
                                ' through unchanged because it is not a String.
                                Cmd.Parameters.AddWithValue(DsUp.Tables(0).Columns(k).ColumnName, If(TypeOf Dtch.Rows(j)(DsUp.Tables(0).Columns(k).ColumnName) Is String, CStr(Dtch.Rows(j)(DsUp.Tables(0).Columns(k).ColumnName)).Trim, Dtch.Rows(j)(DsUp.Tables(0).Columns(k).ColumnName)))
                            ElseIf DsUp.Tables(0).Columns(k).DataType.ToString = "System.Decimal" Then
                                sqlstr = sqlstr + DsUp.Tables(0).Columns(k).ColumnName + " = ? ,"
                                Cmd.Parameters.AddWithValue(DsUp.Tables(0).Columns(k).ColumnName, Dtch.Rows(j)(DsUp.Tables(0).Columns(k).ColumnName))
                            ElseIf DsUp.Tables(0).Columns(k).DataType.ToString = "System.Boolean" Then
                                sqlstr = sqlstr & DsUp.Tables(0).Columns(k).ColumnName & " = ? ,"
                                Cmd.Parameters.AddWithValue(DsUp.Tables(0).Columns(k).ColumnName, CBool(Dtch.Rows(j)(DsUp.Tables(0).Columns(k).ColumnName)))
                            ElseIf DsUp.Tables(0).Columns(k).DataType.ToString = "System.DateTime" Then
                                sqlstr = sqlstr + DsUp.Tables(0).Columns(k).ColumnName + " = ? ,"
                                Cmd.Parameters.AddWithValue(DsUp.Tables(0).Columns(k).ColumnName, Dtch.Rows(j)(DsUp.Tables(0).Columns(k).ColumnName))
                            End If
                        Next
                        ' Drops the trailing comma. Example: "Update T Set Name = ? ,Qty = ? ,"
                        ' becomes "...Qty = ? ", then " where Id = ?" is added, and the parameters
                        ' are bound in the order Name, Qty, Id.
                        sqlstr = sqlstr.Remove(sqlstr.Length - 1, 1)
                        sqlstr = sqlstr + " where " + WhereCond
                        ' The key values are added last because their placeholders close the
                        ' statement, and OleDb binds "?" parameters by position, not by name.
                        For Each KeyCol As String In UpdateKey
                            ' Key values come from the row's current version, so a key column
                            ' edited in the grid is matched by its new value.
                            If Trim(KeyCol) <> "" Then Cmd.Parameters.AddWithValue(KeyCol, Dtch.Rows(j)(KeyCol))
                        Next
                        Cmd.CommandText = sqlstr
                        Cmd.Connection = TmpCon
                        Cmd.ExecuteNonQuery()
                    Next
                Else
                    ' A table with no changes is skipped, and the save goes on to the next table.
                    Continue For
                End If
            Next
            ' Marks every table as unchanged, so the next save does not send the same edits again.
            dsleveldata.AcceptChanges()
        End If
    End Sub
    ''' <summary>
    ''' Scans the rows of dsRpt.Tables(tborptlevel). Rows with a blank TblName are skipped, the scan
    ''' stops at the first row with a DBNull TblName or when the table has no TblName column, and
    ''' the first row with a table name is used before the loop exits.
    ''' </summary>
    Private Sub UpdateTableConnection()
        Dim i As Int16
        Dim j As Int16
        ' UpdateKey is reset to 11 empty slots and DsUp to a new DataSet, so no keys or schema
        ' from an earlier table remain when no row qualifies.
        ReDim UpdateKey(10)
        DsUp = New DataSet
        For i = 0 To dsRpt.Tables(tborptlevel).Rows.Count - 1
            If goCn.FieldFound(dsRpt.Tables(tborptlevel), "TblName") Then
                If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i)("TblName")) Then
                    If CStr(dsRpt.Tables(tborptlevel).Rows(i)("TblName")).Trim <> "" Then
                        ' When LBackend is DBNull, no new connection is made and TmpCon keeps its
                        ' earlier value.
                        If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(i)("LBackend")) Then
                            TmpCon = New OleDb.OleDbConnection
                            goCn.SetConnectionProperties(TmpCon, Trim(dsRpt.Tables(tborptlevel).Rows(i)("LDataPath")), Trim(dsRpt.Tables(tborptlevel).Rows(i)("LBackEnd")), "Admin", "YOUR_DB_PASSWORD", Nothing, Nothing)
                        End If
                        ' The last character of UpdateQuery is removed before " From " and the
                        ' table are added. An empty UpdateQuery makes Remove throw
                        ' ArgumentOutOfRangeException.
                        UpdateQuery = UpdateQuery.Remove(UpdateQuery.Length - 1, 1)
                        UpdateQuery = UpdateQuery & " From " & CStr(dsRpt.Tables(tborptlevel).Rows(i)("TblName")).Trim
                        goCn.OpenRecordsetEditable(DsUp, UpdateQuery, TmpCon, CStr(dsRpt.Tables(tborptlevel).Rows(i)("TblName")).Trim)
                        UpdateKey = KeyMaker(CStr(dsRpt.Tables(tborptlevel).Rows(i)("TblPrimaryKey")).Trim)
                        Exit For
                    End If
                Else
                    Exit For
                End If
            Else
                Exit For
            End If
        Next

    End Sub
    Private Sub tbosave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        EditColumn()
    End Sub
    ''' <summary>
    ''' Items are added only to column header menus, and "Band Freezing" appears only when
    ''' CurrentView is an AdvBandedGridView.
    ''' </summary>
    Private Sub CurrentView_ShowGridMenu(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.GridMenuEventArgs)
        If TypeOf e.Menu Is DevExpress.XtraGrid.Menu.GridViewColumnMenu Then
            Dim menu As DevExpress.XtraGrid.Menu.GridViewColumnMenu = CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewColumnMenu)
            If Not e.Menu Is Nothing Then

                menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem("Column Customization", New EventHandler(AddressOf CustomColumn_Click)))
                menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem("Column Freezing", New EventHandler(AddressOf ColumnFreezing_Click)))
                If TypeOf CurrentView Is DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView Then
                    menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem("Band Freezing", New EventHandler(AddressOf BandFreezing_Click)))
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills FrmColCust with the column captions in column order and selects colindex. colindex
    ''' must be between -1 and the column count minus 1, or SelectedIndex throws, and the dialog
    ''' then opens modally over this form.
    ''' </summary>
    Private Sub colCustmization()
        Dim objcol As New FrmColCust
        For i As Integer = 0 To CurrentView.Columns.Count - 1
            objcol.cbocol.Items.Add(CurrentView.Columns(i).Caption)
        Next
        objcol.cbocol.SelectedIndex = colindex
        objcol.cbooparator.Items.Add("Equal")
        objcol.cbooparator.Items.Add("Grater Than")
        objcol.cbooparator.Items.Add("Less Than")
        objcol.cbooparator.SelectedIndex = 0
        objcol.ShowDialog(Me)
    End Sub
End Class
