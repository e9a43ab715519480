' Edits an in-memory report definition held in the DataSet ds1, using the form's detail panels.
' The DataSet has report, level, band, column, rights and style tables. The two menu handlers
' build a new column or band row under the current level with default values. They then make that
' row CurrentDataRow and show it through ShowDataInPanel. The Apply buttons copy the panel
' controls back into CurrentDataRow, turning style names into StyleIDs through RptStyles. Every
' handler sets ApplyStat before calling ApplyButton, and most end by refreshing GridControl1 so
' the grid shows the changed rows; nothing here writes to the database.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmReports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds a column to the level of the current row. The current row must be a level or a column
    ''' row; both carry DomainID, RptID and RptLevelID, so a column selected in the grid gets a
    ''' sibling column.
    ''' </summary>
    Private Sub miColumn_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles miColumn.ItemClick
        If ds1.Tables("RptMain").Rows.Count <> 0 Then
            If CurrentDataRow.Table.TableName = "RptLevel" Or CurrentDataRow.Table.TableName = "RptColumn" Then
                ' ApplyStat is set before ApplyButton so that call sees the adding state, and the
                ' mode switches to Adding for the apply handlers that follow.
                ApplyStat = False
                ApplyButton()
                mViewMode = ViewMode.Adding

                Dim dr As DataRow = ds1.Tables("RptColumn").NewRow
                With dr
                    .Item("DomainID") = CurrentDataRow.Item("DomainId")
                    .Item("RptID") = CurrentDataRow.Item("RptID")
                    .Item("RptLevelID") = CurrentDataRow.Item("RptLevelID")
                    ' New columns start in band 1 whatever bands the level has.
                    .Item("RptBandID") = 1
                    ' The new ID is one more than the largest RptColID among columns with the same
                    ' trimmed RptID and RptLevelID; existing IDs 1, 2 and 5 give 6.
                    .Item("RptColID") = CType(TCN(ds1.Tables("RptColumn").Compute("Max(RptColID)", "RptID = '" & CStr(CurrentDataRow.Item("RptID")).Trim & "' and RptLevelID = '" & CStr(CurrentDataRow.Item("RptLevelID")).Trim & "'"), True), Long) + 1
                    .Item("AutoFillDn") = True
                    .Item("BestFit") = False
                    .Item("ColumnType") = "C"
                    .Item("ShowBtnMod") = 0
                    .Item("SortOrder") = "N"
                    .Item("HeaderStyle") = 1
                    .Item("Style") = 1
                    .Item("ColVisible") = True
                    .Item("PivotArea") = 1
                    .Item("SummaryCatg") = 1
                    .Item("SummaryType") = 1
                    .Item("SummaryVariationType") = 1
                    .Item("GroupInterval") = 1
                    ' Name, caption and field name all come from the new ID, so ID 6 gives Column6
                    ' for each until the column panel is applied.
                    .Item("ColName") = "Column" & .Item("RptColID")
                    .Item("ColCaption") = "Column" & .Item("RptColID")
                    .Item("FieldName") = "Column" & .Item("RptColID")
                End With
                ' The row is added to the table before it becomes CurrentDataRow, so
                ' ShowDataInPanel and the grid refresh both see a row that is already in
                ' RptColumn.
                ds1.Tables("RptColumn").Rows.Add(dr)
                CurrentDataRow = dr
                ShowDataInPanel()
                GridControl1.RefreshDataSource()
            Else
                MessageBox.Show("Default Level Not Found", "Which Level ?", MessageBoxButtons.OK, MessageBoxIcon.Question)
            End If
        Else
            MessageBox.Show("There is no Report", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Writes the report panel into CurrentDataRow. ApplyStat and ApplyButton run before
    ''' validation, so they still run when an empty ID or head makes the method return early.
    ''' </summary>
    Private Sub btnRepApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRepApply.Click
        ApplyStat = True
        ApplyButton()
        If txtRptID.Text.Trim.Length = 0 Then
            MessageBox.Show("Report Id can not be Empty", "Grid Wizard", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRptID.Focus()
            Exit Sub
        End If
        If txtRptHead.Text.Trim.Length = 0 Then
            MessageBox.Show("Report Head can not be Empty", "Grid Wizard", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRptHead.Focus()
            Exit Sub
        End If
        Try
            With CurrentDataRow
                .Item("DomainID") = cboDomainID.SelectedValue
                ' RptType stores the combo's position, not its text, so the item order in
                ' cboRptType must stay in step with stored values.
                .Item("RptType") = cboRptType.SelectedIndex
                .Item("RptId") = txtRptID.Text
                ' Only the head is trimmed; RptId and RptPath are stored exactly as typed.
                .Item("RptHead") = Trim(txtRptHead.Text)
                .Item("AppName") = txtAppName.Text
                .Item("DateRange") = chkDateRange.Checked
                .Item("IsPublic") = chkIsPublic.Checked
                .Item("ExcelChk") = chkExcelChk.Checked
                ' The current user is set as owner and CreatedDateTime is set only when adding.
                If mViewMode = ViewMode.Adding Then
                    .Item("OwnerUser") = UserProf.u_UserID
                End If
                ' Every apply resets RecStat to False and stamps the last-modified user and time,
                ' whether the row is new or edited.
                .Item("RecStat") = False
                If mViewMode = ViewMode.Adding Then
                    .Item("CreatedDateTime") = Now()
                End If
                .Item("LastModifiedUserID") = UserProf.u_UserID
                .Item("LastModifiedDateTime") = Now()
                .Item("RptPath") = txtRptPath.Text
            End With
            ' The default rights row is added only while adding and while ARght is set. Clearing
            ' ARght afterwards stops a second apply on the same new report from adding a duplicate
            ' rights row.
            If ARght = True AndAlso mViewMode = ViewMode.Adding Then
                Dim i As DataRow = ds1.Tables("RptURights").NewRow
                With i
                    .Item("RptID") = txtRptID.Text
                    .Item("UserID") = UserProf.u_UserID
                    ' The new report's owner gets the fixed rights string shown here, tied to the
                    ' report ID as typed in the panel.
                    .Item("Rights") = "ERP,VRP"
                    .Item("Comments") = "Default Rights"
                    .Item("Owner") = UserProf.u_UserID
                    .Item("Recstat") = False
                    .Item("CreatedDateTime") = Now()
                End With
                ds1.Tables("RptURights").Rows.Add(i)
                ARght = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Report Apply Changes", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The grid is refreshed even after an error, so it shows whichever fields were assigned
        ' before the exception.
        GridControl1.RefreshDataSource()
    End Sub

    ''' <summary>
    ''' Writes the level panel into CurrentDataRow. The wait cursor is set before validation, so
    ''' each early exit must reset it itself.
    ''' </summary>
    Private Sub btnLevelApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLevelApply.Click
        ApplyStat = True
        ' AdLevel is cleared on every apply, including ones that then fail validation.
        AdLevel = False
        ApplyButton()
        Me.Cursor = Cursors.WaitCursor
        If txtRptLevelID.Text.Trim.Length = 0 Then
            MessageBox.Show("Level ID can not be Empty", "Grid Wizard", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRptLevelID.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If txtLevelHead.Text.Trim.Length = 0 Then
            MessageBox.Show("Level Head can not be Empty", "Grid Wizard", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLevelHead.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Dim ParentKeys() As String
        Dim ChildKeys() As String
        ' The key counts are compared only when either box has text. "A,B" against "X" is rejected
        ' as 2 against 1. An empty box against a non-empty box is rejected as well.
        If txtParentKeys.Text.Length > 0 Or txtChildKeys.Text.Length > 0 Then
            ParentKeys = txtParentKeys.Text.Split(","c)
            ChildKeys = txtChildKeys.Text.Split(","c)
            ' Splitting an empty string still yields one element, so the explicit empty-text
            ' checks are needed. Without them, "" against "X" would compare 1 with 1 and pass.
            If ParentKeys.Length <> ChildKeys.Length OrElse txtParentKeys.Text.Length = 0 OrElse txtChildKeys.Text.Length = 0 Then
                MessageBox.Show("Parent and Child Keys should be Equal", "Grid Wizard", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtParentKeys.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        Try

            With CurrentDataRow
                .Item("RptLevelID") = txtRptLevelID.Text
                .Item("LevelHead") = txtLevelHead.Text
                .Item("ParentLevelID") = txtParentLevelID.Text
                .Item("ParentKeys") = txtParentKeys.Text
                .Item("ChildKeys") = txtChildKeys.Text
                ' ViewType, BorderStyle and CardCaptionFormat store combo positions, so reordering
                ' those combos changes what the stored numbers mean.
                .Item("ViewType") = cboViewType.SelectedIndex
                .Item("BorderStyle") = cboBorderStyle.SelectedIndex
                .Item("DetailTab") = chkDetailTab.Checked
                .Item("CardCaptionFormat") = cboCardCaptionFormat.SelectedIndex
                .Item("IsTopRows") = chkIsTopRows.Checked
                ' TopColumnId and TopRows are assigned from raw text; the column types decide
                ' whether non-numeric text raises and reaches the Catch below.
                .Item("TopColumnId") = txtTopColID.Text
                .Item("TopRows") = txtTopRows.Text
                ' QueryID is written last, so a failure here leaves every earlier level field
                ' already updated.
                .Item("QueryID") = cboQueryID.SelectedValue
            End With
        Catch ex As Exception
            ' When no query is selected, the message names the missing query. Otherwise the
            ' exception text is shown.
            If cboQueryID.SelectedValue Is Nothing OrElse IsDBNull(cboQueryID.SelectedValue) Then
                MessageBox.Show("Level Query Can't be Blank", "Report Apply Changes", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show(ex.Message, "Report Apply Changes", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
        GridControl1.RefreshDataSource()
        GridControl1.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes the column panel into CurrentDataRow. The header style is checked before any field is
    ''' written, but the body style lookup and the text conversions can still raise partway through.
    ''' </summary>
    Private Sub btnColApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColApply.Click
        Dim DR2() As DataRow
        Dim DR1() As DataRow
        Try
            ApplyStat = True
            ApplyButton()
            ' The match is on the exact combo text against StyleName, so a style name differing
            ' only in spaces is not found.
            DR2 = ds1.Tables("RptStyles").Select("StyleName = '" & cboHeaderStyle1.Text & "'", "")
            If DR2.Length = 0 Then
                MessageBox.Show("Header Style Not Found", "Column Apply Changes", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            With CurrentDataRow
                .Item("RptBandId") = txtRptBandIDc.Text
                .Item("RptColId") = txtRptColId.Text
                .Item("ColCaption") = txtColCaption.Text
                .Item("AutoFillDn") = chkAutofillDn1.Checked
                .Item("BestFit") = chkBestFit.Checked
                .Item("FieldName") = txtFieldName.Text
                ' ColName is filled only when empty: field "Amount" gives "CAmount". Columns made
                ' by miColumn already have "ColumnN", so their name is kept.
                If TCN(.Item("ColName"), False).Length = 0 Then .Item("ColName") = "C" & txtFieldName.Text.Trim
                .Item("ColFixed") = cboColFixed.SelectedIndex
                ' Combo positions 0 to 6 map to the one-letter type codes. Any other index,
                ' including -1 when nothing is selected, falls back to "C".
                Select Case cboColumnType.SelectedIndex
                    Case 0
                        .Item("ColumnType") = "C"
                    Case 1
                        .Item("ColumnType") = "N"
                    Case 2
                        .Item("ColumnType") = "D"
                    Case 3
                        .Item("ColumnType") = "L"
                    Case 4
                        .Item("ColumnType") = "M"
                    Case 5
                        .Item("ColumnType") = "P"
                    Case 6
                        .Item("ColumnType") = "H"
                    Case Else
                        .Item("ColumnType") = "C"
                End Select
                .Item("DisplayFmt") = txtDisplayFmt.Text
                ' The header style name must match a StyleName in RptStyles. With no match, the
                ' apply stops before any field is written.
                .Item("HeaderStyle") = CStr(DR2(0).Item("StyleID"))
                .Item("MinWidth") = txtMinWidth.Text
                .Item("Width") = txtWidth.Text
                .Item("rCount") = txtRowCount1.Text
                .Item("ShowBtnMod") = cboShowBtnMod.SelectedIndex
                ' Sort order is chosen by display text; text other than the three listed leaves
                ' the stored SortOrder unchanged.
                Dim Index As String = cboSortOrder.Text.Trim
                If Index = "Ascending" Then
                    .Item("SortOrder") = "A"
                ElseIf Index = "Descending" Then
                    .Item("SortOrder") = "D"
                ElseIf Index = "None" Then
                    .Item("SortOrder") = "N"
                End If

                ' The body style has no empty check before DR1(0). An unmatched name raises here,
                ' the Catch shows the message, and the fields assigned above keep their new
                ' values.
                DR1 = ds1.Tables("RptStyles").Select("StyleName = '" & cboStyle.Text & "'", "")
                .Item("Style") = CStr(DR1(0).Item("StyleID"))
                .Item("ColVisible") = chkColVisible.Checked
                .Item("ColOrder") = txtColOrder.Text
                .Item("BandRowId") = txtBandRowId.Text
                .Item("GroupIndex") = txtGroupIndex.Text
                .Item("IsPivot") = chkIsPivot.Checked
                ' The pivot and summary settings store combo positions, matching the numeric
                ' defaults of 1 set when miColumn creates a column.
                .Item("PivotArea") = cboPivotArea.SelectedIndex
                .Item("SummaryCatg") = cboSummaryCat.SelectedIndex
                .Item("SummaryType") = cboSummaryType.SelectedIndex
                .Item("SummaryVariationType") = cboVariationType.SelectedIndex
                .Item("GroupInterval") = cboGroupInterval.SelectedIndex
                .Item("IsDefault") = chkIsDefault.Checked
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Column Apply Changes", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' The cursor is reset here as in the other apply handlers, although this handler does not
        ' set the wait cursor itself.
        GridControl1.RefreshDataSource()
        GridControl1.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes the band panel into CurrentDataRow after requiring a name and caption that are not
    ''' blank once trimmed.
    ''' </summary>
    Private Sub btnBandApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBandApply.Click
        Dim DR() As DataRow
        Try
            ApplyStat = True
            ApplyButton()
            If Trim(txtRptBandNm.Text) = "" Then
                MessageBox.Show("Band Name can not be Empty...!")
                Exit Sub
            End If
            If Trim(txtRptBandCap.Text) = "" Then
                MessageBox.Show("Band Caption can not be Empty...!")
                Exit Sub
            End If
            With CurrentDataRow
                .Item("RptBandID") = txtRptBandID.Text
                .Item("RptBandCap") = txtRptBandCap.Text
                .Item("RptBandNm") = txtRptBandNm.Text
                .Item("AutoFillDn") = chkAutoFillDn.Checked
                ' The header style is looked up inside the With block. An unmatched name raises at
                ' DR(0), leaving ID, caption, name and AutoFillDn already changed.
                DR = ds1.Tables("RptStyles").Select("StyleName = '" & cboHeaderStyle.Text & "'", "")
                .Item("HeaderStyle") = CStr(DR(0).Item("StyleID"))
                .Item("Row_Count") = txtRowCount.Text
                .Item("Bndvisible") = chkBndVisible.Checked
                .Item("BndMinWidth") = txtBndMinWidth.Text
                .Item("BndFixed") = cboBndFixed.SelectedIndex
                .Item("BndOrder") = txtBndOrder.Text
                .Item("BndOwnCols") = chkBndOwnCols.Checked
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Report Apply Changes", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        GridControl1.RefreshDataSource()
        GridControl1.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Adds a band to the current level. Unlike miColumn, only a level row qualifies; with a band
    ''' or column selected, the level message is shown.
    ''' </summary>
    Private Sub miBand_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles miBand.ItemClick
        If ds1.Tables("RptMain").Rows.Count <> 0 Then
            If CurrentDataRow.Table.TableName = "RptLevel" Then
                ApplyStat = False
                ApplyButton()
                mViewMode = ViewMode.Adding
                Dim dr As DataRow = ds1.Tables("RptBand").NewRow
                With dr
                    .Item("DomainID") = CurrentDataRow.Item("DomainID")
                    .Item("RptID") = CurrentDataRow.Item("RptID")
                    .Item("RptLevelID") = CurrentDataRow.Item("RptLevelID")
                    ' Same numbering as for columns, within the bands of one report and level:
                    ' bands 1 and 2 give 3, named b3 and captioned Band3.
                    .Item("RptBandID") = CType(TCN(ds1.Tables("RptBand").Compute("Max(RptBandID)", "RptID = '" & CStr(CurrentDataRow.Item("RptID")).Trim & "' and RptLevelID = '" & CStr(CurrentDataRow.Item("RptLevelID")).Trim & "'"), True), Long) + 1
                    .Item("RptBandNm") = "b" & CStr(.Item("RptBandID"))
                    .Item("RptBandCap") = "Band" & .Item("RptBandID")
                    .Item("AutoFillDn") = True
                    .Item("BndVisible") = True
                    .Item("BndOwnCols") = True
                    .Item("BndFixed") = 0
                    ' Bands start with style ID 1, like the header style that miColumn gives new
                    ' columns.
                    .Item("HeaderStyle") = 1
                    .Item("BndWidth") = 100
                End With
                ds1.Tables("RptBand").Rows.Add(dr)
                CurrentDataRow = dr
                ShowDataInPanel()
                GridControl1.RefreshDataSource()
            Else
                MessageBox.Show("Default Level Not Found", "Which Level ?", MessageBoxButtons.OK, MessageBoxIcon.Question)
            End If
        Else
            MessageBox.Show("There is no Report", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub cboSummaryType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSummaryType.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Opens the style conditions dialog with ds1 and the current row's report, column, domain and
    ''' level keys. CurrentDataRow must be a column row, since it reads RptColID.
    ''' </summary>
    Private Sub btnSetConditions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetConditions.Click
        Dim frmNew As New frmStyleConditions
        frmNew.dsStyle = Me.ds1
        frmNew.stcRptID = CurrentDataRow.Item("RptID")
        frmNew.stcRptColID = CurrentDataRow.Item("RptColID")
        frmNew.stcDomainID = CurrentDataRow.Item("DomainID")
        frmNew.stcRptLevelID = CurrentDataRow.Item("RptLevelID")
        frmNew.StartPosition = FormStartPosition.CenterScreen
        frmNew.ShowDialog()
        ' On OK it reports only the row count of the first table in the dialog's dsStyle.
        If frmNew.DialogResult = DialogResult.OK Then
            MsgBox(frmNew.dsStyle.Tables(0).Rows.Count)
        End If
    End Sub

    ''' <summary>
    ''' The conditions button is enabled only while the pivot area combo is at position 4; every
    ''' other position, including no selection, disables it.
    ''' </summary>
    Private Sub cboPivotArea_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPivotArea.SelectedIndexChanged
        If cboPivotArea.SelectedIndex = 4 Then
            btnSetConditions.Enabled = True
        Else
            btnSetConditions.Enabled = False
        End If
    End Sub

End Class
