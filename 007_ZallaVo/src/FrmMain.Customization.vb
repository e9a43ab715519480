' Handles the main form's runtime customization of the report grid: date interval grouping,
' formula (calculated) columns, toolbar display toggles and dock panel visibility. The level combo
' boxes pick either the main view (index 0) or a detail level. A detail level is resolved through
' the report level table by its LevelHead to a RptLevelId, which must equal a grid view's trimmed
' Name. Choosing a level for interval grouping fills cboDateField with the columns whose report
' column metadata has ColumnType D, and a non-empty list enables btnIntervalGrouping. Formula
' columns are added to the level's data table as DataColumn expressions, CreateGridColumn then
' rebuilds the grid columns, and the level selector is reset.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the GroupInterval chosen in cboGroupinterval to the date column picked in
    ''' cboDateField. For index 0 this is done in the main view; otherwise it is done in the
    ''' expanded detail view whose Name equals the level's RptLevelId. The column must already be
    ''' grouped, and its caption is then rewritten as the field name with the interval in
    ''' parentheses.
    ''' </summary>
    Private Sub btnIntervalGrouping_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIntervalGrouping.Click
        ' There is nothing to apply until a level has been chosen.
        If cboLevelIntervalGrouping.EditValue Is Nothing Then Exit Sub
        Dim rw() As DataRow
        If cboLevelIntervalGrouping.SelectedIndex = 0 Then

            ' Index 0 of the level combo stands for the main view, so the column is looked up
            ' there by the field name held in cboDateField.
            Dim olrptcol As GridColumn = CType(CType(MyGrid.MainView, GridView).Columns.[Item](cboDateField.EditValue), GridColumn)

            ' GroupInterval only changes how grouped rows are bucketed, so a column with
            ' GroupIndex -1 (not grouped) is refused.
            If olrptcol.GroupIndex < 0 Then
                MsgBox("This Feature is applicable for Group Columns")
                Exit Sub
            End If

            If olrptcol Is Nothing Then Exit Sub
            olrptcol.GroupInterval = CInt(cboGroupinterval.EditValue)
            ' The interval's enum name, with the text Date removed, becomes the caption suffix.
            ' For example, field OrderDt with interval DateMonth gives OrderDt(Month), and plain
            ' Date gives OrderDt().
            olrptcol.Caption = String.Format(olrptcol.FieldName & "({0})", olrptcol.GroupInterval.ToString().Replace("Date", ""))
        Else
            ' Walks the grid's views looking for the one that shows the selected detail level; a
            ' level's view is only present in Views once that level has been expanded.
            For i As Integer = 0 To MyGrid.Views.Count - 1
                ' Maps the level caption to its report level row; the first match's RptLevelId is
                ' what view names are compared against below.
                rw = dsRpt.Tables(tborptlevel).Select("LevelHead='" & Trim(CType(cboLevelIntervalGrouping.EditValue, String)) & "'")
                ' Card views cannot be grouped, so a card view is only checked in order to report
                ' that the chosen level is one.
                If Not MyGrid.Views(i).GetType.Name = "CardView" Then
                    Dim Olview As GridView = CType(MyGrid.Views(i), GridView)
                    Dim OlViewName As String = Trim(Olview.Name)
                    ' When levelSelectflag is set, the main view is used whatever level is
                    ' selected, and the handler ends at the first non-card view it reaches.
                    If levelSelectflag Then
                        Olview = CType(MyGrid.MainView, GridView)
                        Dim olrptcol As GridColumn = CType(Olview.Columns.[Item](cboDateField.EditValue), GridColumn)
                        If olrptcol.GroupIndex < 0 Then
                            MsgBox("This Feature is applicable for Group Columns")
                            Exit Sub
                        End If
                        If olrptcol Is Nothing Then Exit Sub
                        olrptcol.GroupInterval = CInt(cboGroupinterval.EditValue)
                        olrptcol.Caption = String.Format(olrptcol.FieldName & "({0})", olrptcol.GroupInterval.ToString().Replace("Date", ""))
                        Exit Sub
                    End If
                    ' A view's Name carries its RptLevelId, which is how a grid view is tied to
                    ' its report level.
                    If OlViewName = Trim(CType(rw(0)("RptLevelId"), String)) Then
                        Dim olrptcol As GridColumn = CType(Olview.Columns.[Item](cboDateField.EditValue), GridColumn)

                        If olrptcol.GroupIndex < 0 Then
                            MsgBox("This Feature is applicable for Group Columns")
                            Exit Sub
                        End If

                        If olrptcol Is Nothing Then Exit Sub
                        olrptcol.GroupInterval = CInt(cboGroupinterval.EditValue)
                        olrptcol.Caption = String.Format(olrptcol.FieldName & "({0})", olrptcol.GroupInterval.ToString().Replace("Date", ""))
                        Exit Sub
                    End If
                Else
                    If MyGrid.Views(i).Name = Trim(CType(rw(0)("RptLevelId"), String)) Then
                        MsgBox("Style conditions are not applicable to CardView")
                        Exit Sub
                    End If
                End If
            Next
            ' Reached only when no view in the loop matched the level, meaning the detail level
            ' has not been expanded yet.
            MsgBox("This Level Is Not Exapanded. First expand it then apply style conditions")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds cboDateField with the date-typed columns of the level just selected. Report column
    ''' metadata for that level is loaded for the current RptId and the level's RptLevelId. Each
    ''' grid column is then matched to a metadata row by smyfieldNm, with a fallback on colName.
    ''' </summary>
    Private Sub cboLevelIntervalGrouping_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLevelIntervalGrouping.SelectedIndexChanged
        Dim dtVal As New DataSet
        Dim ds() As DataRow
        Dim i As Integer

        ' While levelSelectflag is set, the combo is pinned to the value of tboLevelNames;
        ' reassigning it raises this handler again, this time with matching values.
        If levelSelectflag And cboLevelIntervalGrouping.EditValue <> tboLevelNames.EditValue Then
            MsgBox("First select All Levels")
            cboLevelIntervalGrouping.EditValue = tboLevelNames.EditValue
            Exit Sub
        End If
        Dim SelectLevelColumnName() As DataRow
        SelectLevelColumnName = dsRpt.Tables(tborptlevel).Select("LevelHead='" & Trim(CType(cboLevelIntervalGrouping.EditValue, String)) & "'")
        ' An unknown level has no date fields, so the list is emptied and EnableDisable refreshes
        ' the control states.
        If SelectLevelColumnName.Length = 0 Then
            cboDateField.Properties.Items.Clear()
            EnableDisable()
            Exit Sub
        End If
        Dim str2 As String
        ' The query text is built by concatenation from the current report id and the level's
        ' RptLevelId.
        str2 = "Select * from " + tboRptCol + " where Rptid ='" + Constant.goSvr.RptId + "' and rptlevelid='" & SelectLevelColumnName(0)("RptLevelId") & "'"

        ' Fills dtVal with a table named after tboRptCol, which the Select calls below read from.
        Constant.goCn.OpenRecordsetEditable(dtVal, str2, Constant.mCn, tboRptCol)
        cboDateField.Properties.Items.Clear()
        cboDateField.SelectedIndex = 0

        If Not cboLevelIntervalGrouping.EditValue Is Nothing Then
            Dim rw() As DataRow
            Dim MyDataCol As GridColumn
            If cboLevelIntervalGrouping.SelectedIndex = 0 Then

                If Not MyGrid.ViewCollection(i).GetType.Name = "CardView" Then
                    For Each MyDataCol In CType(CType(MyGrid.MainView, GridView).Columns, CollectionBase)
                        ' A grid column is matched to metadata first by field name, then by
                        ' caption. ColumnType D marks date columns, which are the only ones
                        ' offered for interval grouping.
                        ds = dtVal.Tables(tboRptCol).Select("smyfieldNm='" & MyDataCol.FieldName & "'")
                        If ds.Length = 0 Then ds = dtVal.Tables(tboRptCol).Select("colName='" & MyDataCol.Caption & "'")
                        If Not ds.Length = 0 Then
                            If ds(0)("ColumnType") = "D" Then
                                cboDateField.Properties.Items.Add(MyDataCol.FieldName)
                            End If
                        End If
                    Next
                    ' Selecting the first item raises cboDateField_SelectedIndexChanged, which
                    ' enables the grouping button when the list is non-empty.
                    cboDateField.SelectedIndex = 0
                    EnableDisable()
                    Exit Sub
                Else
                    MsgBox("Interval Grouping is not applicable to CardView")
                    EnableDisable()
                    Exit Sub
                End If

            Else
                ' Only the view whose Name equals the level's RptLevelId has its columns scanned,
                ' and the loop stops after that match.
                For i = 0 To MyGrid.ViewCollection.Count - 1
                    rw = dsRpt.Tables(tborptlevel).Select("LevelHead='" & Trim(CType(cboLevelIntervalGrouping.EditValue, String)) & "'")
                    If Not MyGrid.ViewCollection(i).GetType.Name = "CardView" Then
                        Dim Olview As GridView = CType(MyGrid.ViewCollection(i), GridView)
                        Dim OlViewName As String = Trim(Olview.Name)
                        If OlViewName = Trim(CType(rw(0)("RptLevelId"), String)) Then
                            For Each MyDataCol In CType(CType(Olview, GridView).Columns, CollectionBase)
                                ds = dtVal.Tables(tboRptCol).Select("smyfieldNm='" & MyDataCol.FieldName & "'")
                                ' In this branch the colName fallback is compared with the
                                ' column's field name.
                                If ds.Length = 0 Then ds = dtVal.Tables(tboRptCol).Select("colName='" & MyDataCol.FieldName & "'")
                                If Not ds.Length = 0 Then
                                    If ds(0)("ColumnType") = "D" Then
                                        cboDateField.Properties.Items.Add(MyDataCol.FieldName)
                                    End If
                                End If
                            Next
                            cboDateField.SelectedIndex = 0
                            EnableDisable()
                            Exit For
                        End If
                    Else
                        If MyGrid.ViewCollection(i).Name = Trim(CType(rw(0)("RptLevelId"), String)) Then
                            MsgBox("Interval Grouping is not applicable to CardView")
                            Exit Sub
                        End If
                    End If
                Next

            End If
        End If
        ' Runs after the detail-level loop, whether or not a matching view was found.
        EnableDisable()
    End Sub


    ''' <summary>
    ''' Adds a calculated column named by txtName, using the expression in txtbtnFormula and the
    ''' .NET type named in cboType. The column goes into the dsleveldata table of the target level,
    ''' which is either the main view or the detail view matched by RptLevelId; as a DataColumn
    ''' expression, its values are computed by the DataTable. CreateGridColumn then regenerates the
    ''' grid columns, and the new grid column gets the next id as its Name.
    ''' </summary>
    Private Sub btnFormula_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFormula.Click
        ' Both the column name and the formula are required before anything is changed.
        If Trim(txtName.Text) = "" Then
            MsgBox("Enter Name Of Column")
            Exit Sub
        ElseIf Trim(txtbtnFormula.Text) = "" Then
            MsgBox("Enter Formula")
            Exit Sub
        End If

        Dim myCol As DevExpress.XtraGrid.Columns.GridColumn
        Dim rw() As DataRow
        Try
            For i As Integer = 0 To MyGrid.ViewCollection.Count - 1

                If Not MyGrid.ViewCollection(i).GetType.Name = "CardView" Then
                    Dim Olview As GridView = CType(MyGrid.ViewCollection(i), GridView)
                    Dim OlViewName As String = Trim(Olview.Name)
                    If cboLevelFormulaColumn.SelectedIndex = 0 Then
                        ' Duplicates are checked against the Name of the columns already in the
                        ' view.
                        If Not Olview.Columns.ColumnByName(txtName.Text) Is Nothing Then
                            MsgBox("Column Of this Name already exist. Enter different name")
                            Exit Sub
                        Else
                            ' The main view's data table is looked up by the view's Name; an
                            ' expression that cannot be parsed makes Columns.Add throw, and the
                            ' Catch shows that message.
                            dsleveldata.Tables(MyGrid.MainView.Name).Columns.Add(txtName.Text, Type.GetType(CType(cboType.EditValue, String)), txtbtnFormula.Text)
                            ' LevelDefaults are cleared so that CreateGridColumn can rebuild the
                            ' views, new column included, for the report id in the first main
                            ' report row.
                            MyGrid.LevelDefaults.Clear()
                            CreateGridColumn(CType(dsRpt.Tables(tboRptMain).Rows(0)("RptId"), String).Trim)
                            myCol = CType(MyGrid.MainView, GridView).Columns.ColumnByFieldName(txtName.Text)
                            ' id is a form-level counter; each new formula column takes the next
                            ' value as its Name, which the duplicate check above then sees.
                            id = id + 1
                            myCol.Name = CStr(id)
                            ' Reselecting the first level and calling its handler directly
                            ' refreshes the controls that depend on the level.
                            If cboLevel.Properties.Items.Count > 0 Then
                                cboLevel.SelectedIndex = 0
                                cboLevel_SelectedIndexChanged(sender, e)
                            End If
                            Exit Sub
                        End If
                    Else
                        ' For a detail level, only the view named by the level's RptLevelId
                        ' receives the column.
                        rw = dsRpt.Tables(tborptlevel).Select("LevelHead='" & Trim(CType(cboLevelFormulaColumn.EditValue, String)) & "'")
                        If OlViewName = Trim(CType(rw(0)("RptLevelId"), String)) Then
                            If Not Olview.Columns.ColumnByName(txtName.Text) Is Nothing Then
                                MsgBox("Column Of this Name already exist. Enter different name")
                                Exit Sub
                            Else
                                dsleveldata.Tables(Trim(Olview.Name)).Columns.Add(txtName.Text, Type.GetType(CType(cboType.EditValue, String)), txtbtnFormula.Text)
                                MyGrid.LevelDefaults.Clear()
                                CreateGridColumn(CType(dsRpt.Tables(tboRptMain).Rows(0)("RptId"), String).Trim)
                                ' After the rebuild, the views are searched again for the one
                                ' named like the target view, because CreateGridColumn regenerated
                                ' its columns.
                                For j As Integer = 0 To MyGrid.ViewCollection.Count - 1
                                    If Not MyGrid.ViewCollection(j).GetType.Name = "CardView" Then
                                        Dim OlcardView As GridView = CType(MyGrid.ViewCollection(j), GridView)
                                        OlViewName = Trim(Olview.Name)
                                        If OlViewName = Trim(OlcardView.Name) Then
                                            myCol = OlcardView.Columns.ColumnByFieldName(txtName.Text)
                                            id = id + 1
                                            myCol.Name = CStr(id)
                                            If cboLevel.Properties.Items.Count > 0 Then
                                                cboLevel.SelectedIndex = 0
                                                cboLevel_SelectedIndexChanged(sender, e)
                                            End If
                                            Exit For
                                        End If
                                    End If
                                Next
                                ' Leaves the outer loop so that control falls through to the level
                                ' reset and the clearing of the inputs.
                                Exit For
                            End If
                        End If

                    End If
                End If
            Next
            ' Reached after a detail-level add, or when no view matched the level; it resets the
            ' level selector to its first item.
            If cboLevel.Properties.Items.Count > 0 Then
                cboLevel.SelectedIndex = 0
                cboLevel_SelectedIndexChanged(sender, e)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' The inputs are cleared after a detail-level add or a reported error; the main-view add
        ' and the duplicate-name exits leave them as typed. Clearing the formula raises
        ' TextChanged, which disables btnFormula.
        txtbtnFormula.Text = ""
        txtName.Text = ""
    End Sub

    ''' <summary>
    ''' Opens frmFormulaColumn to edit the expression for the chosen level, passing the view, the
    ''' current text, the chosen type and the level's data table. On OK, the dialog's formulaString
    ''' replaces the formula text.
    ''' </summary>
    Private Sub txtbtnFormula_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbtnFormula.Click

        If Trim(txtName.Text) = "" Then
            MsgBox("Enter Name Of Column")
            Exit Sub
        End If
        Dim rw() As DataRow
        For i As Integer = 3 To MyGrid.ViewCollection.Count - 1

            rw = dsRpt.Tables(tborptlevel).Select("LevelHead='" & Trim(CType(cboLevelFormulaColumn.EditValue, String)) & "'")
            If Not MyGrid.ViewCollection(i).GetType.Name = "CardView" Then
                Dim Olview As GridView = CType(MyGrid.ViewCollection(i), GridView)
                Dim OlViewName As String = Trim(Olview.Name)
                ' For the main level, the dialog works on MyGrid.MainView and its table, and it
                ' opens at the first non-card view the loop reaches.
                If cboLevelFormulaColumn.SelectedIndex = 0 Then
                    Olview = CType(MyGrid.MainView, GridView)
                    Dim frm As New frmFormulaColumn(Olview, txtbtnFormula.Text, Trim(CType(cboType.EditValue, String)), dsleveldata.Tables(Trim(Olview.Name)))
                    ' ShowDialog blocks until the dialog closes; the outcome is then read back
                    ' from frm.DialogResult.
                    Dim msgResult As String = CType(frm.ShowDialog(), String)
                    If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                        txtbtnFormula.Text = frm.formulaString
                    End If
                    ' A form shown with ShowDialog is not disposed when it closes, so it is
                    ' disposed here.
                    frm.Dispose()
                    Exit Sub
                ElseIf OlViewName = Trim(CType(rw(0)("RptLevelId"), String)) Then
                    Dim frm As New frmFormulaColumn(Olview, txtbtnFormula.Text, Trim(CType(cboType.EditValue, String)), dsleveldata.Tables(Trim(Olview.Name)))
                    Dim msgResult As String = CType(frm.ShowDialog(), String)
                    If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                        txtbtnFormula.Text = frm.formulaString
                    End If
                    frm.Dispose()
                    Exit Sub
                End If
            Else
                If MyGrid.ViewCollection(i).Name = Trim(CType(rw(0)("RptLevelId"), String)) Then
                    MsgBox("Formula Columns are not applicable to CardView")
                    Exit Sub
                End If
            End If
        Next
    End Sub


#Region " ToolBarItem Click Events"
    ''' <summary>
    ''' Each toolbar toggle passes a setting label and its new checked state to GridProperties.
    ''' </summary>
    Private Sub tlbgrouppanel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbgrouppanel.ItemClick
        GridProperties("Show Group Panel", tlbgrouppanel.Checked)
    End Sub

    Private Sub tlbindicator_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbindicator.ItemClick
        GridProperties("Show Indicator", tlbindicator.Checked)
    End Sub

    Private Sub tlbsummaryfot_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbsummaryfot.ItemClick
        GridProperties("Show Summary Footer", tlbsummaryfot.Checked)
    End Sub

    Private Sub tlbgrpsummary_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbgrpsummary.ItemClick
        GridProperties("Show Group Summary Footer", tlbgrpsummary.Checked)
    End Sub

    Private Sub tlbheader_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbheader.ItemClick
        GridProperties("Show Headers", tlbheader.Checked)
    End Sub

    Private Sub tlbbands_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbbands.ItemClick
        GridProperties("Show Bands", tlbbands.Checked)
    End Sub

    Private Sub tlbvertical_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbvertical.ItemClick
        GridProperties("Show Vertical Lines", tlbvertical.Checked)
    End Sub

    Private Sub tlbhorizontal_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbhorizontal.ItemClick
        GridProperties("Show Horizontal Lines", tlbhorizontal.Checked)
    End Sub

    Private Sub tlbmulticol_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbmulticol.ItemClick
        GridProperties("Multiselection Row", tlbmulticol.Checked)
    End Sub

    ''' <summary>
    ''' The caption of mnufullcoll holds the state. Full Collapse means the groups are currently
    ''' expanded, so the click collapses them and swaps the caption, the hint and the check state;
    ''' otherwise it expands them.
    ''' </summary>
    Private Sub tlbfullexp_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbfullexp.ItemClick
        If CurrentView.GetType.Name <> "CardView" Then
            If mnufullcoll.Caption = "Full Collapse" Then
                tlbfullexp.Hint = "Full Expands"
                mnufullcoll.Caption = "Full Expands"
                tlbfullexp.Checked = False
                CurrentView.CollapseAllGroups()
            Else
                tlbfullexp.Hint = "Full Collapse"
                mnufullcoll.Caption = "Full Collapse"
                tlbfullexp.Checked = True
                CurrentView.ExpandAllGroups()
            End If
        Else
            MsgBox("This Option is not applicable for CardView")
        End If
    End Sub

    Private Sub tlbbestfit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbbestfit.ItemClick
        GridProperties("BestFit", tlbbestfit.Checked)
    End Sub
#End Region

    ''' <summary>
    ''' btnFormula is enabled only while the formula text has non-blank content.
    ''' </summary>
    Private Sub txtbtnFormula_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbtnFormula.TextChanged
        If Trim(txtbtnFormula.Text).Length > 0 Then
            btnFormula.Enabled = True
        Else
            btnFormula.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The grouping button follows whether any date field is listed.
    ''' </summary>
    Private Sub cboDateField_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDateField.SelectedIndexChanged
        If cboDateField.Properties.Items.Count = 0 Then
            btnIntervalGrouping.Enabled = False
        Else
            btnIntervalGrouping.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the RuntimeCustomization dock panel to match the check item; any exception
    ''' thrown is discarded.
    ''' </summary>
    Private Sub BarCheckItem1_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarCheckItem1.CheckedChanged
        Try
            If BarCheckItem1.Checked Then
                RuntimeCustomization.Show()
            Else
                RuntimeCustomization.Hide()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keeps the check item in step when the panel is closed with its own close button.
    ''' </summary>
    Private Sub RuntimeCustomization_ClosedPanel(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Docking.DockPanelEventArgs) Handles RuntimeCustomization.ClosedPanel
        BarCheckItem1.Checked = False
    End Sub

    Private Sub chkcomments_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles chkcomments.ItemClick
        If chkcomments.Checked = True Then
            ' The comments panel is docked to the bottom each time before it is shown.
            DockPanel2.Dock = DevExpress.XtraBars.Docking.DockingStyle.Bottom
            DockPanel2.Show()
        Else
            DockPanel2.Hide()
        End If
    End Sub

    Private Sub chkSummary_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles chkSummary.ItemClick
        If chkSummary.Checked Then
            DockPanel1.Show()
        Else
            DockPanel1.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Unchecks the summary toggle when its panel is closed directly.
    ''' </summary>
    Private Sub DockPanel1_ClosedPanel(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Docking.DockPanelEventArgs) Handles DockPanel1.ClosedPanel
        chkSummary.Checked = False
    End Sub



    ''' <summary>
    ''' Unchecks the comments toggle when its panel is closed directly.
    ''' </summary>
    Private Sub DockPanel2_ClosedPanel(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Docking.DockPanelEventArgs) Handles DockPanel2.ClosedPanel
        chkcomments.Checked = False
    End Sub

    Private Sub BarButtonItem25_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Close()
    End Sub

    ''' <summary>
    ''' Any change to the row filter check enables btnRowFilter; this handler never disables it.
    ''' </summary>
    Private Sub chkRowFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRowFilter.CheckedChanged
        btnRowFilter.Enabled = True
    End Sub


    ''' <summary>
    ''' Closes the form from the btnexit toolbar item.
    ''' </summary>
    Private Sub btnclose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnexit.ItemClick
        Me.Close()
    End Sub


End Class
