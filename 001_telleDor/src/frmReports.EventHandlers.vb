' Event handlers for the report-definition form, which edits a DataSet of report tables (RptMain,
' RptLevel, RptColumn, RptComments, RptMIS_Summary, RptPara) through one master-detail grid and an
' edit panel. The handlers share CurrentDataRow, the row being edited, and ApplyStat, which
' ApplyButton turns into the enabled state of btnAdd. Menu items that add a child record first
' disable btnAdd, then create a row under the current report, make it CurrentDataRow and call
' ShowDataInPanel. The matching Apply button then copies panel values back into that row and
' re-enables btnAdd. The key pickers share the chklbox field: the pop-up handler fills it and the
' result handlers read it back.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmReports
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Joins the field names of every checked item in the shared chklbox into a comma-separated
    ''' value. It relies on the pop-up handler having built chklbox first.
    ''' </summary>
    Private Sub txtParentKeys_QueryResultValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.QueryResultValueEventArgs) Handles txtParentKeys.QueryResultValue
        Dim oEdit As Control = CType(sender, Control)
        e.Value = ""
        For Each chki As CheckedListBoxItem In chklbox.Items
            If chki.CheckState = CheckState.Checked Then
                ' Each checked item is added with a leading comma. With A and C checked, the value
                ' grows from "" to ",A" and then to ",A,C".
                e.Value = e.Value & "," & chki.ToString
            End If
        Next

        ' Strips the single leading comma, so ",A,C" becomes "A,C". When nothing is checked, the
        ' value stays "".
        If CStr(e.Value).StartsWith(",") Then
            e.Value = CType(e.Value, String).Remove(0, 1)
        End If
    End Sub

    ''' <summary>
    ''' Builds a fresh checklist of candidate key columns each time the pop-up opens, hosts it in a
    ''' new PopupContainerControl, and pre-checks the names already stored in the editor.
    ''' </summary>
    Private Sub txtChildKeys_QueryPopUp(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtChildKeys.QueryPopUp
        ' A new control is created on every open, so checks from an earlier pop-up never carry
        ' over. The result handlers read whichever list was built last.
        chklbox = New DevExpress.XtraEditors.CheckedListBoxControl
        chklbox.Items.Clear()
        ' When the sender is named txtParentKeys, the columns come from the level typed in
        ' txtParentLevelID. Otherwise they come from the current row's own RptLevelId.
        If DirectCast(sender, Control).Name = "txtParentKeys" Then
            If Me.txtParentLevelID.Text.Length > 0 Then
                ' The filter is built by joining the raw RptId and the typed level ID inside
                ' single quotes.
                For Each row As DataRow In ds1.Tables("RptColumn").Select("RptId = '" & CurrentDataRow.Item("RptId") & "' and RptLevelID = '" & Me.txtParentLevelID.Text & "'", "")
                    chklbox.Items.Add(New DevExpress.XtraEditors.Controls.CheckedListBoxItem(row.Item("FieldName")))
                Next
            Else
                ' Leaving the handler here skips the PopupControl assignment, so no new column
                ' list is attached.
                MessageBox.Show("Please Enter ParentLevel ID", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Else
            ' Both key values go through MyMain.TCN with False before being quoted into the
            ' RptColumn filter.
            Dim strFilter As String = "RptId = '" & MyMain.TCN(CurrentDataRow.Item("RptId"), False) & "' and RptLevelID = '" & MyMain.TCN(CurrentDataRow.Item("RptLevelId"), False) & "'"
            Dim rowsOnScreen As DataRow() = ds1.Tables("RptColumn").Select(strFilter)
            If rowsOnScreen.Length > 0 Then
                For Each row As DataRow In rowsOnScreen
                    chklbox.Items.Add(New DevExpress.XtraEditors.Controls.CheckedListBoxItem(row.Item("FieldName")))
                Next
            Else
                ' Same early exit when the current level has no column rows: no checklist is
                ' attached.
                MessageBox.Show("Column Details Not Found", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If
        chklbox.Dock = DockStyle.Fill
        Dim t As New DevExpress.XtraEditors.PopupContainerControl
        t.Controls.Add(chklbox)
        ' The list is shown only because it is set as the PopupControl of the PopupContainerEdit
        ' that raised the event.
        CType(sender, DevExpress.XtraEditors.PopupContainerEdit).Properties.PopupControl = t
        Dim oEdit As DevExpress.XtraEditors.BaseEdit = DirectCast(sender, DevExpress.XtraEditors.BaseEdit)
        ' Pre-checking happens only when the editor already holds text.
        If (DirectCast(sender, Control).Text.ToString.Length > 0) Then
            ' The stored value is split on commas with no trimming, which matches the format the
            ' result handlers produce.
            Dim Values() As String = CStr(oEdit.EditValue).Split(","c)

            For Each check As CheckedListBoxItem In chklbox.Items
                ' Uses an exact match against the split names. For an edit value of "A,C" and
                ' items A, B and C, items A and C end up Checked and B ends up Unchecked.
                check.CheckState = CType(CInt(IIf(Array.IndexOf(Values, CStr(check.Value)) > -1, CheckState.Checked, CheckState.Unchecked)), CheckState)
            Next
        End If
        ' Moves the selection to the first item once the list is built.
        chklbox.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Works the same way as txtParentKeys_QueryResultValue: it concatenates the checked items of
    ''' chklbox and removes the leading comma.
    ''' </summary>
    Private Sub txtChildKeys_QueryResultValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.QueryResultValueEventArgs) Handles txtChildKeys.QueryResultValue
        Dim oEdit As Control = CType(sender, Control)
        e.Value = ""
        For Each chki As CheckedListBoxItem In chklbox.Items
            If chki.CheckState = CheckState.Checked Then
                e.Value = e.Value & "," & chki.ToString
            End If
        Next

        If CStr(e.Value).StartsWith(",") Then
            e.Value = CType(e.Value, String).Remove(0, 1)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Expands every top-level row of GridView1 and, through RecursExpand, every nested detail
    ''' level below it.
    ''' </summary>
    Private Sub InitMasterDetailAppearance()
        ' Wrapping the whole pass in BeginUpdate and EndUpdate defers repainting until all
        ' expansions are done.
        GridView1.BeginUpdate()
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        Dim begInd As Integer = 0
        ' DataRowCount covers only data rows, so row handles 0 through count minus 1 are the
        ' master rows visited.
        Dim endInd As Integer = (GridView1.DataRowCount - 1)

        ' For example, 3 master rows give handles 0, 1 and 2, and each is expanded to full depth.
        For i = begInd To endInd
            RecursExpand(GridView1, i)
        Next
        GridView1.EndUpdate()
    End Sub

    ''' <summary>
    ''' Depth-first expansion. It expands each detail relation of one master row, then recurses into
    ''' every row of the resulting detail view when that view is a GridView.
    ''' </summary>
    Public Sub RecursExpand(ByVal masterView As GridView, ByVal masterRowHandle As Integer)
        masterView.BeginUpdate()
        Try
            ' The relations are walked from the last index down to 0.
            Dim detailRelationIndex As Integer = 0
            Dim relCount As Integer = masterView.GetRelationCount(masterRowHandle)
            For detailRelationIndex = relCount - 1 To 0 Step -1
                ' expanding the master row expands all its detail relations, 
                ' the GridView.GetRelationCount method returns the number of relations 
                ' for the master rowhandle.
                masterView.SetMasterRowExpandedEx(masterRowHandle, _
                     detailRelationIndex, True)
                ' After expanding, get the detail view, the GridView.GetDetailView method, 
                ' provides access to the detail view.
                Dim detailView As ColumnView = CType(masterView.GetDetailView( _
                                               masterRowHandle, detailRelationIndex), ColumnView)
                ' Perform a recursive call if the detail view is a GridView.
                If TypeOf detailView Is GridView Then
                    ' These locals shadow the unused j and k of the caller. k holds the number of
                    ' data rows in the detail view.
                    Dim j As Integer = 0
                    Dim k As Integer = CType(detailView, GridView).DataRowCount
                    For j = 0 To k - 1
                        ' The GridView.DataRowCount property gives the number of rows in the view.
                        RecursExpand(CType(detailView, GridView), j)
                    Next
                End If
            Next
        Finally
        End Try
        ' it is advisable to call the EndUpdate method out of the try...finally 
        ' block since it does not depend on successful row expanding.
        masterView.EndUpdate()
    End Sub

    ''' <summary>
    ''' Expands all master-detail levels through InitMasterDetailAppearance.
    ''' </summary>
    Private Sub btnExpandAll_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnExpandAll.ItemClick
        InitMasterDetailAppearance()
    End Sub

    ''' <summary>
    ''' Collapses every expanded detail of the top-level view in a single call.
    ''' </summary>
    Private Sub btnCollapseAll_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCollapseAll.ItemClick
        GridView1.CollapseAllDetails()
    End Sub

    ''' <summary>
    ''' Deletes CurrentDataRow after confirmation, then re-reads the focused row of the focused view
    ''' so the panel shows what remains.
    ''' </summary>
    Private Sub btnDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDelete.ItemClick
        Try
            ' This cast assumes the focused view is a GridView. Any failure here is reported by
            ' the Catch below.
            Dim oDt As DevExpress.XtraGrid.Views.Grid.GridView = CType(GridControl1.FocusedView, DevExpress.XtraGrid.Views.Grid.GridView)

            If ds1.Tables("RptMain").Rows.Count = 0 Then
                MessageBox.Show("There is no Report", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim returnvalue As Int16
            ' The prompt names "Report" when GridView1 has focus, and otherwise the trimmed
            ' LevelName of the focused detail view.
            returnvalue = CShort(MessageBox.Show("Do you want to Delete " & IIf(oDt.Name = "GridView1", "Report", Trim(oDt.LevelName)) & "...?", "TELLEDOR", MessageBoxButtons.YesNo, MessageBoxIcon.Information))
            ' DialogResult.Yes has the numeric value 6, which is what the Short conversion of the
            ' answer gives.
            If returnvalue = 6 Then
                ApplyStat = True
                ApplyButton()
                ' Delete only marks the row, so the removal reaches storage when the DataSet is
                ' later saved.
                CurrentDataRow.Delete()
                GridControl1.RefreshDataSource()
                ' When no row is focused after the refresh, GetDataRow returns Nothing and the
                ' panel is left unchanged.
                CurrentDataRow = oDt.GetDataRow(oDt.FocusedRowHandle)
                If Not IsNothing(CurrentDataRow) Then
                    ShowDataInPanel()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error " & ex.Message)
        End Try
    End Sub

    Private Sub btnClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnClose.ItemClick
        ' Asks only when the DataSet has pending changes, and "No" is the default button. The form
        ' closes whichever way the user answers.
        If ds1.HasChanges() Then
            If MessageBox.Show("Do you want to Save Changes ?", "Save", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then SaveDetails()
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds a comment row to the current report. It is allowed only when CurrentDataRow is the
    ''' report itself or one of its comments, because RptID and DomainID are copied from that row.
    ''' </summary>
    Private Sub miComments_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles miComments.ItemClick
        If ds1.Tables("RptMain").Rows.Count = 0 Then
            MessageBox.Show("There is no Report", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If CurrentDataRow.Table.TableName = "RptMain" Or CurrentDataRow.Table.TableName = "RptComments" Then
            ' btnAdd stays disabled until btnRptCommApply_Click sets ApplyStat back to True.
            ApplyStat = False
            ApplyButton()
            mViewMode = ViewMode.Adding
            Dim dr As DataRow
            dr = ds1.Tables("RptComments").NewRow
            With dr
                .Item("RptID") = CurrentDataRow.Item("RptID")
                .Item("DomainID") = CurrentDataRow.Item("DomainID")
            End With
            ' The row is added to the table before it becomes CurrentDataRow, so the grid refresh
            ' shows it.
            ds1.Tables("RptComments").Rows.Add(dr)
            CurrentDataRow = dr
            ShowDataInPanel()
            GridControl1.RefreshDataSource()
            GridControl1.Refresh()
        Else
            MessageBox.Show("Default Report Not Found", "Which Report ?", MessageBoxButtons.OK, MessageBoxIcon.Question)
        End If
    End Sub

    ''' <summary>
    ''' Copies the comment panel fields into CurrentDataRow, but only when that row belongs to
    ''' RptComments. The grid is refreshed and the cursor reset even if the copy throws.
    ''' </summary>
    Private Sub btnRptCommApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRptCommApply.Click
        Try
            If CurrentDataRow.Table.TableName = "RptComments" Then
                ApplyStat = True
                ApplyButton()
                With CurrentDataRow
                    .Item("Comments") = Trim(txtRptComments.Text)
                    .Item("IsActive") = ChkIsCommentActive.Checked
                    ' CommentOrder takes the spin editor's EditValue unconverted.
                    .Item("CommentOrder") = spCommOrder.EditValue
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Comments Apply Changes", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        GridControl1.RefreshDataSource()
        GridControl1.Refresh()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Adds an MIS summary row from the report or from an existing summary row. The new row gets
    ''' the next SummaryID, IsActive True and the caption "Default".
    ''' </summary>
    Private Sub miMISSummary_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles miMISSummary.ItemClick
        If ds1.Tables("RptMain").Rows.Count = 0 Then
            MessageBox.Show("There is no Report", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If CurrentDataRow.Table.TableName = "RptMain" Or CurrentDataRow.Table.TableName = "RptMIS_Summary" Then
            ApplyStat = False
            ApplyButton()
            mViewMode = ViewMode.Adding
            Dim dr As DataRow
            dr = ds1.Tables("RptMIS_Summary").NewRow
            With dr
                ' The next ID is the table maximum plus one, passed through MyMain.TCN with True
                ' before CLng. If the largest SummaryID is 7, the new row gets 8.
                .Item("SummaryID") = CLng(MyMain.TCN(ds1.Tables("RptMIS_Summary").Compute("Max(SummaryID)", ""), True)) + 1
                .Item("RptID") = CurrentDataRow.Item("RptID")
                .Item("DomainID") = CurrentDataRow.Item("DomainID")
                .Item("IsActive") = True
                .Item("Caption") = "Default"
            End With
            ds1.Tables("RptMIS_Summary").Rows.Add(dr)
            CurrentDataRow = dr
            ShowDataInPanel()
            GridControl1.RefreshDataSource()
        Else
            MessageBox.Show("Default Report Not Found", "Which Report ?", MessageBoxButtons.OK, MessageBoxIcon.Question)
        End If
    End Sub

    ''' <summary>
    ''' Writes the MIS panel values into CurrentDataRow without checking which table it belongs to.
    ''' </summary>
    Private Sub btnMISSummaryApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMISSummaryApply.Click
        Try
            ApplyStat = True
            ApplyButton()
            With CurrentDataRow
                .Item("IsActive") = chkIsActiveMISQuery.Checked
                ' If no query is selected, SelectedValue may be Nothing.
                .Item("QueryID") = cboMISQueryID.SelectedValue
                .Item("Caption") = txtCap.Text
            End With
        Catch ex As Exception
            MessageBox.Show("Please Enter Data in All the Fields", "Column Apply Changes", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' On failure ApplyStat is set back to False, so btnAdd stays disabled until an apply
            ' succeeds.
            ApplyStat = False
            ApplyButton()
        End Try
        GridControl1.RefreshDataSource()
        GridControl1.Refresh()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Has no body, so changing the domain selection triggers nothing here.
    ''' </summary>
    Private Sub cboDomainID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDomainID.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Adds a parameter row, but only while a report row is current. It starts with an empty
    ''' ParaName, IsActive True and ParaQry 0.
    ''' </summary>
    Private Sub miParameter_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles miParameter.ItemClick
        If CurrentDataRow.Table.TableName = "RptMain" Then
            mViewMode = ViewMode.Adding
            Dim dr As DataRow
            dr = ds1.Tables("RptPara").NewRow
            With dr
                .Item("DomainID") = CurrentDataRow.Item("DomainID")
                .Item("RptID") = CurrentDataRow.Item("RptID")
                .Item("ParaName") = ""
                .Item("IsActive") = True
                .Item("ParaQry") = 0
            End With
            ds1.Tables("RptPara").Rows.Add(dr)
            CurrentDataRow = dr
            ' Expands detail relation 0 of the focused master row so the new parameter row is
            ' visible in the grid.
            GridView1.SetMasterRowExpandedEx(GridView1.FocusedRowHandle, 0, True)
            ShowDataInPanel()
        Else
            MessageBox.Show("Default Report Not Found", "Which Report ?", MessageBoxButtons.OK, MessageBoxIcon.Question)
        End If
    End Sub

    ''' <summary>
    ''' Asks Constant.goSvr for the table name of "query_info_master" and keeps it in tboQueryStore.
    ''' </summary>
    Sub AssignTableNames()
        tboQueryStore = Constant.goSvr.GetTableName("", "query_info_master", 0)
    End Sub

    ''' <summary>
    ''' Copies the trimmed parameter name and type into CurrentDataRow. Unlike the other Apply
    ''' handlers, it leaves ApplyStat untouched.
    ''' </summary>
    Private Sub btnParaApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParaApply.Click
        Try
            With CurrentDataRow
                .Item("ParaName") = Trim(txtParaName.Text)
                .Item("ParaType") = Trim(cboParaType.Text)
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Parameter Apply Changes", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        GridControl1.RefreshDataSource()
        GridControl1.Refresh()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens frmSummDet for the current column row. It requires a stored FieldName and non-blank
    ''' caption and field-name boxes, so the column must have been applied first.
    ''' </summary>
    Private Sub btnSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSummary.Click
        If Not IsDBNull(CurrentDataRow.Item("FieldName")) Then
            If Trim(txtColCaption.Text) <> "" And Trim(txtFieldName.Text) <> "" Then
                Dim f As New frmSummDet
                ' The sibling columns are chosen by domain, report and level. DomainID goes into
                ' the filter unquoted, while the other two values are quoted.
                f.pubdtCols = ds1.Tables("RptColumn").Select("DomainID = " & CurrentDataRow.Item("DomainID") & " and RptID = '" & CurrentDataRow.Item("RptID") & "' and RptLevelID = '" & CurrentDataRow.Item("RptLevelID") & "'", "")
                f.ColDataRow = CurrentDataRow
                f.ShowDialog()
            Else
                MessageBox.Show("Please Apply the setting's first....", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            MessageBox.Show("Please Apply the setting's first....", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Refills the card-caption combo with the colCaption of every column on the current row's
    ''' report level.
    ''' </summary>
    Private Sub FillCardCaptionCombo()
        Dim strFilter As String = "RptId = '" & MyMain.TCN(CurrentDataRow.Item("RptId"), False) & "' and RptLevelID = '" & MyMain.TCN(CurrentDataRow.Item("RptLevelId"), False) & "'"
        Dim rowsOnScreen As DataRow() = ds1.Tables("RptColumn").Select(strFilter)
        Dim row As DataRow
        ' Clearing first keeps repeated calls from stacking duplicate captions.
        cboCardCaptionFormat.Properties.Items.Clear()
        If rowsOnScreen.Length > 0 Then
            For Each row In rowsOnScreen
                cboCardCaptionFormat.Properties.Items.Add(CStr(row("colCaption")))
            Next
        End If
    End Sub
    ''' <summary>
    ''' Builds the printable document, then opens it in the preview window. CreateDocument raises
    ''' the header events below.
    ''' </summary>
    Private Sub btnPrint_ItemClick1(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnPrint.ItemClick
        PrintableComponentLink1.CreateDocument()
        PrintableComponentLink1.ShowPreview()
    End Sub

    ''' <summary>
    ''' Draws the inner page header: "Page x of y" on the right, the print date and time on the
    ''' left, and a centred navy title.
    ''' </summary>
    Private Sub PrintableComponentLink1_CreatePageHeader(ByVal sender As Object, ByVal e As DevExpress.XtraPrinting.CreateAreaEventArgs) Handles PrintableComponentLink1.CreateInnerPageHeaderArea
        Dim pageInfoBrick1, pageInfoBrick2 As DevExpress.XtraPrinting.PageInfoBrick
        Dim brickTitle As DevExpress.XtraPrinting.TextBrick
        Dim strFormat As String = "Page {0} of {1}"
        '  Get the page header's font.
        e.Graph.Font = e.Graph.DefaultFont
        e.Graph.BackColor = Color.Transparent
        ' The zero width is widened by AutoWidth on each brick. The height is one line of the
        ' header font.
        Dim rec As RectangleF = New RectangleF(0, 0, 0, e.Graph.Font.Height)
        pageInfoBrick1 = e.Graph.DrawPageInfo(DevExpress.XtraPrinting.PageInfo.NumberOfTotal, _
            strFormat, Color.Black, rec, DevExpress.XtraPrinting.BorderSide.None)
        pageInfoBrick1.Alignment = DevExpress.XtraPrinting.BrickAlignment.Far
        pageInfoBrick1.AutoWidth = True

        pageInfoBrick2 = e.Graph.DrawPageInfo(DevExpress.XtraPrinting.PageInfo.DateTime, _
            "", Color.Black, rec, DevExpress.XtraPrinting.BorderSide.None)
        pageInfoBrick2.Alignment = DevExpress.XtraPrinting.BrickAlignment.Near
        pageInfoBrick2.AutoWidth = True

        ' The title sits in a fixed 500 by 40 box, with the text centred inside that box.
        brickTitle = e.Graph.DrawString("TELLEDOR Reports List", Color.Navy, New RectangleF(0, 0, 500, 40), DevExpress.XtraPrinting.BorderSide.None)
        brickTitle.Font = New Font("Arial", 16)
        brickTitle.StringFormat = New DevExpress.XtraPrinting.BrickStringFormat(StringAlignment.Center)
    End Sub

    ''' <summary>
    ''' Has no body, so the report header area stays empty.
    ''' </summary>
    Private Sub PrintableComponentLink1_CreateReportHeaderArea(ByVal sender As Object, ByVal e As DevExpress.XtraPrinting.CreateAreaEventArgs) Handles PrintableComponentLink1.CreateReportHeaderArea

    End Sub
    ''' <summary>
    ''' Lets the user pick the report's executable through OpenFileDialog1. The name is cleared
    ''' first so no earlier choice is pre-filled.
    ''' </summary>
    Private Sub txtAppName_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAppName.ButtonClick
        OpenFileDialog1.Title = "Select the Executable file for Report..."
        OpenFileDialog1.FileName = ""
        Dim result As DialogResult = OpenFileDialog1.ShowDialog()
        ' A cancelled dialog leaves txtAppName unchanged.
        If (result = DialogResult.OK) Then
            txtAppName.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' Has no body.
    ''' </summary>
    Private Sub txtAppName_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAppName.EditValueChanged

    End Sub
    ''' <summary>
    ''' Mirrors ApplyStat into btnAdd.Enabled. Every place that changes ApplyStat calls this
    ''' straight after.
    ''' </summary>
    Private Sub ApplyButton()
        If ApplyStat Then
            btnAdd.Enabled = True
        Else
            btnAdd.Enabled = False
        End If
    End Sub
    Private Sub txtParentLevelID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtParentLevelID.KeyDown
    End Sub

    ''' <summary>
    ''' After the parent level ID is entered, looks up that level for the same report. If its
    ''' ViewType is 1, which the message calls a card view, the link is refused.
    ''' </summary>
    Private Sub txtParentLevelID_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtParentLevelID.Validated
        'Dont Add The  parent row to a child node
        Dim qRow As DataRow()
        qRow = ds1.Tables("RptLevel").Select("RptID = '" & CurrentDataRow.Item("RptID") & "' AND RptLevelID = '" & Me.txtParentLevelID.Text & "'")
        If qRow.Length <> 0 Then
            ' When no level matches the typed ID, the entry is accepted unchanged.
            If qRow(0).Item("ViewType") = 1 Then
                MessageBox.Show("Card View Can't Have Child Rows", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
                If AdLevel Then
                    ' While a new level is being added (AdLevel), the whole pending row is
                    ' discarded.
                    CurrentDataRow.Delete()
                Else
                    ' For an existing level, the parent is reset to the level's own ID and the
                    ' text box is refreshed to match.
                    CurrentDataRow.Item("ParentLevelID") = CurrentDataRow.Item("RptLevelID")
                    Me.txtParentLevelID.Text = Trim(CStr(CurrentDataRow.Item("ParentLevelID")))
                End If
                ApplyStat = True
                ApplyButton()
            End If
        End If
    End Sub

    Private Sub txtParentLevelID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtParentLevelID.Validating

    End Sub

    Private Sub cboQueryID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboQueryID.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Allows column generation only while a query is selected. SelectedIndex -1 means none.
    ''' </summary>
    Private Sub cboQueryID_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboQueryID.Validated
        If cboQueryID.SelectedIndex = -1 Then
            btnGenCols.Enabled = False
        Else
            btnGenCols.Enabled = True
        End If
    End Sub

    Private Sub cboQueryID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboQueryID.Validating

    End Sub

    ''' <summary>
    ''' Stores the selected MIS query in CurrentDataRow as soon as the combo loses focus, before any
    ''' Apply.
    ''' </summary>
    Private Sub cboMISQueryID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboMISQueryID.Validating
        CurrentDataRow.Item("QueryID") = cboMISQueryID.SelectedValue
    End Sub

    Private Sub txtColCaption_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtColCaption.KeyDown
    End Sub

    ''' <summary>
    ''' Has no body.
    ''' </summary>
    Private Sub txtRptBandIDc_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRptBandIDc.EditValueChanged

    End Sub
End Class
