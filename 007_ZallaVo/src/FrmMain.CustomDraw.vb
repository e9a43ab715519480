' Paints grid cells by colour rules stored in a rule table and by one rule held in the form fields
' ColName, ColOp and ColValue. It also fills the level-name combo boxes from the report's level
' table and shows or hides the grid tools depending on whether any level qualifies. It toggles
' freezing of the column at colindex or of that column's band. The handlers share form state:
' tboColCust, tboRptCustCol, goSvr.RptId, dsRpt, tborptlevel, CurrentView and colindex.
Imports DevExpress.Utils
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Card
Imports System.Resources
Imports DevExpress.XtraEditors.Repository
Imports EncDec
Imports System.Data.OleDb
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraPrinting
Imports System.io
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Data.Odbc
Imports DevExpress.XtraBars


Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " Dynamic Level Creation Variable "
#End Region

#Region "Variable for Dynamic Level Creation "


#End Region


#Region "Dynamic Level Creation"

    ''' <summary>
    ''' Grid custom-draw handler. When tboColCust is True it loads the rules for this report, view
    ''' and column, and checks each one in turn. A matching rule fills an ellipse when shape is 0
    ''' and a rectangle otherwise, in the stored Win32 colour. It then draws the display text and
    ''' sets e.Handled so the grid skips its own painting. A cell that matches no rule gets default
    ''' painting.
    ''' </summary>
    Private Sub CurrentView_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs)
        Dim dstemp As New DataSet
        Dim Bounds As System.Drawing.Rectangle = e.Bounds
        Dim strsql As String
        Dim rowCount As Int16
        Dim execute As Boolean = False
        Dim cn As OleDbConnection = New OleDbConnection()
        ' Wraps e.Graphics so Appearance.DrawString can paint the text; it is disposed at the end
        ' of the handler.
        Dim cache As GraphicsCache = New GraphicsCache(e.Graphics)

        If tboColCust = True Then
            ' Single quotes are doubled so each value stays inside its SQL string literal; a view
            ' named O'Neil is sent as O''Neil.
            strsql = "Select * From " & tboRptCustCol & " Where RptId= '" & Replace(goSvr.RptId, "'", "''") & "'  And RptLevelId= '" & Replace(e.Column.View.Name, "'", "''") & "' And ColName = '" & Replace(e.Column.Name, "'", "''") & "'"
            ' The rows are returned in dstemp under the table name tboRptCustCol, which the loop
            ' below reads.
            dstemp = goCn.OpenRecordsetEditable(dstemp, strsql, mCn, tboRptCustCol)

            For rowCount = 0 To dstemp.Tables(tboRptCustCol).Rows.Count - 1
                ' The stored column name is trimmed before comparing, so trailing spaces saved in
                ' ColName still match e.Column.Name.
                If e.Column.Name = CStr(dstemp.Tables(tboRptCustCol).Rows(rowCount)("ColName")).Trim Then
                    Dim strColor As String = CStr(dstemp.Tables(tboRptCustCol).Rows(rowCount)("ConditionOp")).Trim

                    Select Case strColor
                        Case Is = "="

                            ' Compares trimmed text on both sides, so a cell " 5" matches a
                            ' ConditionValue of "5"; DBNull cells never match. Unlike the ">"
                            ' branch, Color has no DBNull fallback here.
                            If Not IsDBNull(e.CellValue) AndAlso Trim(e.CellValue) = CStr(dstemp.Tables(tboRptCustCol).Rows(rowCount)("ConditionValue")).Trim Then
                                ' A rule whose shape is DBNull paints nothing and leaves Handled
                                ' False, so the default drawing still happens.
                                If Not IsDBNull(dstemp.Tables(tboRptCustCol).Rows(rowCount)("shape")) Then
                                    If CInt(dstemp.Tables(tboRptCustCol).Rows(rowCount)("shape")) = 0 Then
                                        Dim myBrush As New SolidBrush(ColorTranslator.FromWin32(dstemp.Tables(tboRptCustCol).Rows(rowCount)("Color")))
                                        e.Graphics.FillEllipse(myBrush, Bounds)
                                        myBrush.Dispose()
                                        ' The text area is narrowed by 12 pixels after the fill; a
                                        ' 100-pixel cell draws its text in 88 pixels.
                                        Bounds.Width -= 12
                                        e.Appearance.DrawString(cache, e.DisplayText, Bounds)

                                        e.Handled = True
                                    Else
                                        Dim myBrush As New SolidBrush(ColorTranslator.FromWin32(dstemp.Tables(tboRptCustCol).Rows(rowCount)("Color")))
                                        e.Graphics.FillRectangle(myBrush, Bounds)
                                        myBrush.Dispose()
                                        Bounds.Width -= 12
                                        e.Appearance.DrawString(cache, e.DisplayText, Bounds)
                                        e.Handled = True
                                    End If
                                End If
                            End If
                        Case Is = ">"
                            ' This is a late-bound Object comparison. A numeric cell is compared
                            ' to ConditionValue converted to Double, so 15 > "9" is True. A text
                            ' cell is compared as strings, so "15" > "9" is False.
                            If e.CellValue > CStr(dstemp.Tables(tboRptCustCol).Rows(rowCount)("ConditionValue")) Then
                                If Not IsDBNull(dstemp.Tables(tboRptCustCol).Rows(rowCount)("shape")) Then
                                    If CInt(dstemp.Tables(tboRptCustCol).Rows(rowCount)("shape")) = 0 Then
                                        ' A DBNull Color falls back to LightSkyBlue instead of
                                        ' failing in the conversion.
                                        Dim myBrush As SolidBrush = If(IsDBNull(dstemp.Tables(tboRptCustCol).Rows(rowCount)("Color")), New SolidBrush(Color.LightSkyBlue), New SolidBrush(ColorTranslator.FromWin32(dstemp.Tables(tboRptCustCol).Rows(rowCount)("Color"))))
                                        e.Graphics.FillEllipse(myBrush, Bounds)
                                        myBrush.Dispose()
                                        Bounds.Width -= 12
                                        e.Appearance.DrawString(cache, e.DisplayText, Bounds)
                                        e.Handled = True
                                    Else
                                        Dim myBrush As SolidBrush = If(IsDBNull(dstemp.Tables(tboRptCustCol).Rows(rowCount)("Color")), New SolidBrush(Color.LightSkyBlue), New SolidBrush(ColorTranslator.FromWin32(dstemp.Tables(tboRptCustCol).Rows(rowCount)("Color"))))
                                        e.Graphics.FillRectangle(myBrush, Bounds)
                                        myBrush.Dispose()
                                        Bounds.Width -= 12
                                        e.Appearance.DrawString(cache, e.DisplayText, Bounds)
                                        e.Handled = True
                                    End If
                                End If
                            End If
                    End Select
                End If
            Next
        End If
        ' The second rule is matched on the column caption, not its Name, and case is ignored
        ' through UCase. Only the "Equal" operator is handled, always with a light pink ellipse.
        If UCase(e.Column.Caption) = UCase(ColName) Then
            If ColOp = "Equal" Then
                If Not IsDBNull(e.CellValue) AndAlso Trim(e.CellValue) = Trim(ColValue) Then
                    e.Graphics.FillEllipse(Brushes.LightPink, Bounds)
                    Bounds.Width -= 12
                    e.Appearance.DrawString(cache, e.DisplayText, Bounds)
                    e.Handled = True
                End If
            End If
        End If
        ' Both disposable objects created at the top are released here whichever branch ran.
        cache.Dispose()
        cn.Dispose()

    End Sub


    ''' <summary>
    ''' The four restrictions are catalog, schema, table name and table type. The three Nothing
    ''' values apply no filter, and "TABLE" leaves out views and system tables.
    ''' </summary>
    Private Function GetTables(ByVal conn As System.Data.OleDb.OleDbConnection) As DataTable

        Return conn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
    End Function
    ''' <summary>
    ''' Rebuilds five level lists from dsRpt's level table. "All" is added first and only to
    ''' tboLevelNames. Every level with a non-null LevelHead goes into tboLevelNames, and only
    ''' levels whose ViewType is not 1 also go into the four formatting and grouping lists.
    ''' </summary>
    Private Sub FillTableNames()
        Me.tboLevelNames.Properties.Items.Clear()
        Me.cboLevel.Properties.Items.Clear()
        Me.cboLevelFormulaColumn.Properties.Items.Clear()
        Me.cboLevelIntervalGrouping.Properties.Items.Clear()
        Me.cboLevelStyleFormat.Properties.Items.Clear()

        Dim I As Int16
        Me.tboLevelNames.Properties.Items.Add("All")
        For I = 0 To dsRpt.Tables(tborptlevel).Rows.Count - 1

            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(I)("LevelHead")) Then

                Me.tboLevelNames.Properties.Items.Add(Trim(dsRpt.Tables(tborptlevel).Rows(I)("LevelHead")))
                ' A level with ViewType 1 is listed for display only, so it cannot be picked for
                ' formula, grouping or style settings.
                If dsRpt.Tables(tborptlevel).Rows(I)("ViewType") <> 1 Then
                    Me.cboLevel.Properties.Items.Add(Trim(dsRpt.Tables(tborptlevel).Rows(I)("LevelHead")))
                    Me.cboLevelFormulaColumn.Properties.Items.Add(Trim(dsRpt.Tables(tborptlevel).Rows(I)("LevelHead")))
                    Me.cboLevelIntervalGrouping.Properties.Items.Add(Trim(dsRpt.Tables(tborptlevel).Rows(I)("LevelHead")))
                    Me.cboLevelStyleFormat.Properties.Items.Add(Trim(dsRpt.Tables(tborptlevel).Rows(I)("LevelHead")))
                End If

            End If
            ' This is assigned once per row, so it keeps its earlier value when the level table
            ' has no rows.
            GridDisplayTbName = "All"
        Next


        ' cboLevelStyleFormat is empty exactly when no level with ViewType other than 1 exists. In
        ' that case the navigation groups and view toolbar items are hidden; otherwise they are
        ' all shown again.
        If Me.cboLevelStyleFormat.Properties.Items.Count = 0 Then
            Me.NavBarGroup1.Visible = False
            Me.AutoFilter.Visible = False
            Me.NavBarGroup4.Visible = False
            Me.NavBarGroup5.Visible = False
            Me.FormulaColumn.Visible = False
            mnuview.Visibility = BarItemVisibility.Never
            RuntimeCustomization.Visible = False
            Me.tlbgrouppanel.Visibility = BarItemVisibility.Never
            Me.tlbindicator.Visibility = BarItemVisibility.Never
            Me.tlbsummaryfot.Visibility = BarItemVisibility.Never
            Me.tlbgrpsummary.Visibility = BarItemVisibility.Never
            Me.tlbheader.Visibility = BarItemVisibility.Never
            Me.tlbbands.Visibility = BarItemVisibility.Never
            Me.tlbvertical.Visibility = BarItemVisibility.Never
            Me.tlbhorizontal.Visibility = BarItemVisibility.Never
            Me.tlbmulticol.Visibility = BarItemVisibility.Never
            Me.tlbfullexp.Visibility = BarItemVisibility.Never
            Me.tlbbestfit.Visibility = BarItemVisibility.Never
        Else
            Me.NavBarGroup1.Visible = True
            Me.AutoFilter.Visible = True
            Me.NavBarGroup4.Visible = True
            Me.NavBarGroup5.Visible = True
            Me.FormulaColumn.Visible = True
            mnuview.Visibility = BarItemVisibility.Always
            RuntimeCustomization.Visible = True
            Me.tlbgrouppanel.Visibility = BarItemVisibility.Always
            Me.tlbindicator.Visibility = BarItemVisibility.Always
            Me.tlbsummaryfot.Visibility = BarItemVisibility.Always
            Me.tlbgrpsummary.Visibility = BarItemVisibility.Always
            Me.tlbheader.Visibility = BarItemVisibility.Always
            Me.tlbbands.Visibility = BarItemVisibility.Always
            Me.tlbvertical.Visibility = BarItemVisibility.Always
            Me.tlbhorizontal.Visibility = BarItemVisibility.Always
            Me.tlbmulticol.Visibility = BarItemVisibility.Always
            Me.tlbfullexp.Visibility = BarItemVisibility.Always
            Me.tlbbestfit.Visibility = BarItemVisibility.Always
        End If
        ' With Never, changing the selection does not write back to any bound data source.
        Me.cboLevelStyleFormat.DataBindings.DefaultDataSourceUpdateMode = DataSourceUpdateMode.Never
        ' Index 0 is always "All", because it is added before the loop, so this never goes out of
        ' range.
        Me.tboLevelNames.SelectedIndex = 0

    End Sub

#End Region

#Region "vista view design of google Grid Control"

#End Region


    ''' <summary>
    ''' Toggles the band that owns the column at colindex between left-fixed and unfixed. The band
    ''' is looked up in CurrentView.Bands through its Index.
    ''' </summary>
    Public Sub BandFreezing_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If CurrentView.Bands(CurrentView.Columns(colindex).OwnerBand.Index).Fixed = FixedStyle.Left Then
            CurrentView.Bands(CurrentView.Columns(colindex).OwnerBand.Index).Fixed = FixedStyle.None
        Else
            CurrentView.Bands(CurrentView.Columns(colindex).OwnerBand.Index).Fixed = FixedStyle.Left
        End If
    End Sub
    ''' <summary>
    ''' Toggles the column at colindex between left-fixed and unfixed; colindex must already point
    ''' at a valid column.
    ''' </summary>
    Public Sub ColumnFreezing_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If CurrentView.Columns(colindex).Fixed = FixedStyle.Left Then
            CurrentView.Columns(colindex).Fixed = FixedStyle.None
        Else
            CurrentView.Columns(colindex).Fixed = FixedStyle.Left
        End If
    End Sub
    ''' <summary>
    ''' Passes the click straight to colCustmization.
    ''' </summary>
    Public Sub CustomColumn_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        colCustmization()
    End Sub

#Region " WinForm Designer "

#End Region

End Class
