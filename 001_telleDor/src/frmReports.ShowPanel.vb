' Fills the reports form's editing panel from whichever table the current DataRow belongs to, and
' adds new report and level rows to the in-memory DataSet ds1. ShowDataInPanel hides every NavBar
' group, copies the row's columns into the controls for its table and shows only that table's
' group. The two menu handlers each build a row, add it to its DataTable, make it CurrentDataRow,
' call ShowDataInPanel and refresh GridControl1, so the panel and the grid follow the new row.
' Whenever a level is shown or added, QueryStore is first reloaded from the database with the rows
' for that row's domain.
Option Strict Off
Option Explicit On

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmReports
    Inherits System.Windows.Forms.Form

#Region "Functions / Procedures"
    ''' <summary>
    ''' The method branches on CData.Table.TableName. A row from a table not named in any case
    ''' leaves every group hidden and fills no controls. Nullable flag columns are checked with
    ''' IsDBNull and shown unchecked when empty. Many other columns pass through TCN before they are
    ''' trimmed or converted.
    ''' </summary>
    Private Sub ShowDataInPanel()
        ' Both query strings are cleared first, so no query text from a previously shown row
        ' carries over to this one.
        currQuery = ""
        currTQuery = ""

        Dim CData As DataRow = CurrentDataRow
        Dim ngr As NavBarGroup
        ' Every group is hidden first, so at most one group ends up visible: the one matching the
        ' current row's table.
        For Each ngr In NavBarControl1.Groups
            ngr.Visible = False
        Next
        Select Case CData.Table.TableName
            Case "RptMain"
                ReportContainer.Enabled = True
                If CData.RowState <> DataRowState.Added Then
                    txtRptID.Enabled = False
                Else
                    txtRptID.Enabled = False
                End If
                cboDomainID.SelectedValue = CInt(TCN(CData.Item("DomainId"), True))
                txtRptID.Text = Trim(TCN(CData.Item("RptId"), False))
                txtRptHead.Text = Trim(TCN(CData.Item("RptHead"), False))
                txtAppName.Text = Trim(TCN(CData.Item("AppName"), False))

                If IsDBNull(CData.Item("DateRange")) Then
                    chkDateRange.Checked = False
                Else
                    chkDateRange.Checked = CData.Item("DateRange")
                End If

                If IsDBNull(CData.Item("Excelchk")) Then
                    chkExcelChk.Checked = False
                Else
                    chkExcelChk.Checked = CData.Item("ExcelChk")
                End If

                If IsDBNull(CData.Item("IsPublic")) Then
                    chkIsPublic.Checked = False
                Else
                    chkIsPublic.Checked = CData.Item("IsPublic")
                End If

                GroupReport.Visible = True

                If IsDBNull(CData.Item("RptPath")) Then
                    txtRptPath.Text = ""
                Else
                    txtRptPath.Text = Trim(TCN(CData.Item("RptPath"), False))
                End If

                ' RptType is used directly as the list position. A stored 0, which is the value
                ' miReport_ItemClick gives new reports, selects the first entry.
                cboRptType.SelectedIndex = CData.Item("RptType")

            Case "RptLevel"
                ' QueryStore is emptied and refilled with only the current domain's queries before
                ' the level's QueryID is shown. The level panel therefore works against that
                ' domain's query list.
                ds1.Tables("QueryStore").Clear()

                'Open Recordset

                goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "<password>", Nothing, Nothing)
                sStr = "SELECT * FROM " & tboQueryStore & " WHERE DomainID = " & CurrentDataRow("DomainID")


                goCn.OpenRecordsetEditable(ds1, sStr, mCn, "QueryStore")
                ' The connection is closed right after the fill, while the loaded rows stay in
                ' ds1.
                CloseConnection(mCn)

                LevelContainer.Enabled = True
                ' The level ID can be typed only while the row is newly added; saved levels keep
                ' their ID locked.
                If CData.RowState <> DataRowState.Added Then
                    txtRptLevelID.Enabled = False
                Else
                    txtRptLevelID.Enabled = True
                End If

                txtRptLevelID.Text = Trim(TCN(CData.Item("RptLevelID"), False))
                txtLevelHead.Text = Trim(TCN(CData.Item("LevelHead"), False))
                txtParentLevelID.Text = Trim(TCN(CData.Item("ParentLevelID"), False))
                txtParentKeys.Text = Trim(TCN(CurrentDataRow("ParentKeys"), False))
                txtChildKeys.Text = Trim(TCN(CData.Item("ChildKeys"), False))


                cboQueryID.SelectedValue = CInt(TCN(CData.Item("QueryID"), True))
                cboViewType.SelectedIndex = CByte(TCN(CData.Item("ViewType"), True))

                If IsDBNull(CData.Item("DetailTab")) Then
                    chkDetailTab.Checked = False
                Else
                    chkDetailTab.Checked = CData.Item("DetailTab")
                End If

                txtTopColID.Text = CInt(TCN(CData.Item("TopColumnId"), False))
                txtTopRows.Text = CInt(TCN(CData.Item("TopRows"), False))
                cboBorderStyle.SelectedIndex = CByte(TCN(CData.Item("BorderStyle"), True))
                ' The card-caption combo is filled before its SelectedIndex is set from
                ' CardCaptionFormat, so the stored position refers to entries that already exist.
                Call FillCardCaptionCombo()
                cboCardCaptionFormat.SelectedIndex = TCN(CData.Item("CardCaptionFormat"), True)
                GroupLevel.Visible = True
            Case "RptBand"
                Dim heastrows() As System.Data.DataRow
                BandContainer.Enabled = True

                txtRptBandID.Text = Trim(TCN(CData.Item("RptBandID"), True))
                txtRptBandCap.Text = Trim(TCN(CData.Item("RptBandCap"), False))
                txtRptBandNm.Text = Trim(TCN(CData.Item("RptBandNm"), False))
                chkAutoFillDn.Checked = CData.Item("AutoFillDn")
                ' The header style is shown by name. RptStyles is searched for the row whose
                ' StyleID equals HeaderStyle, and the first match supplies StyleName. If
                ' HeaderStyle has no matching style row, indexing element 0 throws.
                heastrows = ds1.Tables("RptStyles").Select("StyleID = " & TCN(CData.Item("HeaderStyle"), True), "")
                cboHeaderStyle.Text = Trim(heastrows(0).Item("StyleName"))
                txtRowCount.Text = Trim(TCN(CData.Item("Row_Count"), True))
                chkBndVisible.Checked = CData.Item("Bndvisible")
                txtBndMinWidth.Text = Trim(TCN(CData.Item("BndMinWidth"), True))
                cboBndFixed.SelectedIndex = CByte(TCN(CData.Item("BndFixed"), True))
                txtBndOrder.Text = Trim(TCN(CData.Item("BndOrder"), True))
                chkBndOwnCols.Checked = CData.Item("BndOwnCols")
                GroupBand.Visible = True
            Case "RptPara"
                ParameterContainer.Enabled = True
                GroupParameters.Visible = True
                txtParaName.Text = TCN(CData.Item("ParaName"), False)
                chkIsParaActive.Checked = TCN(CData.Item("IsActive"), False)
                If IsDBNull(TCN(CData.Item("ParaQry"), False)) Then
                    cboParaQueryID.SelectedValue = -1
                Else
                    cboParaQueryID.SelectedValue = TCN(CData.Item("ParaQry"), False)
                End If
                cboParaType.Text = TCN(CData.Item("ParaType"), False)

            Case "RptComments"
                txtRptComments.Text = Trim(TCN(CData.Item("Comments"), True))
                If IsDBNull(CData.Item("IsActive")) Then
                    ChkIsCommentActive.Checked = False
                Else
                    ChkIsCommentActive.Checked = CData.Item("IsActive")
                End If
                spCommOrder.EditValue = TCN(CData.Item("CommentOrder"), False)
                GroupComment.Visible = True
            Case "RptMIS_Summary"
                cboMISQueryID.SelectedValue = CInt(TCN(CData.Item("QueryID"), True))
                If IsDBNull(CData.Item("IsActive")) Then
                    chkIsActiveMISQuery.Checked = False
                Else
                    chkIsActiveMISQuery.Checked = CData.Item("IsActive")
                End If

                txtCap.Text = TCN(CData.Item("Caption"), False)
                GroupSummary.Visible = True

            Case "RptColumn"
                ColumnContainer.Enabled = True
                txtRptBandIDc.Text = Trim(TCN(CData.Item("RptBandId"), True))
                txtRptColId.Text = Trim(TCN(CData.Item("RptColId"), True))
                txtColCaption.Text = Trim(TCN(CData.Item("ColCaption"), False))

                chkAutofillDn1.Checked = CData.Item("AutoFillDn")
                chkBestFit.Checked = CData.Item("BestFit")

                txtFieldName.Text = Trim(TCN(CData.Item("FieldName"), False))

                ' The one-letter code is trimmed and mapped to a display name, so "N " becomes
                ' "Numeric". A code other than C, N, D, L, M, P or H leaves cboColumnType's text
                ' as it was.
                Dim ColType As String = CData.Item("ColumnType")
                ColType = ColType.Trim
                Select Case ColType
                    Case "C"
                        cboColumnType.Text = "Char"
                    Case "N"
                        cboColumnType.Text = "Numeric"
                    Case "D"
                        cboColumnType.Text = "Date"
                    Case "L"
                        cboColumnType.Text = "Logical"
                    Case "M"
                        cboColumnType.Text = "Memo"
                    Case "P"
                        cboColumnType.Text = "Percent"
                    Case "H"
                        cboColumnType.Text = "HyperLink"
                End Select

                txtDisplayFmt.Text = Trim(TCN(CData.Item("DisplayFmt"), False))
                ' This is the same StyleID lookup as for bands, here for the column's header
                ' style, and it also needs a matching RptStyles row.
                Dim Hdstylerows() As System.Data.DataRow = ds1.Tables("RptStyles").Select("StyleID = " & TCN(CData.Item("HeaderStyle"), True), "")
                cboHeaderStyle1.Text = Trim(Hdstylerows(0).Item("StyleName"))
                txtMinWidth.Text = Trim(TCN(CData.Item("MinWidth"), True))
                txtWidth.Text = Trim(TCN(CData.Item("Width"), True))
                txtRowCount1.Text = Trim(TCN(CData.Item("rCount"), True))
                cboShowBtnMod.SelectedIndex = CByte(CData.Item("ShowBtnMod"))

                Dim srtOrder As String = CData.Item("SortOrder")
                srtOrder = srtOrder.Trim
                '"A = Ascending, D = Descending, N = None"
                Select Case srtOrder
                    ' A, D and N map to positions 0, 1 and 2. Any other code leaves the previous
                    ' selection in place.
                    Case "A"
                        cboSortOrder.SelectedIndex = 0
                    Case "D"
                        cboSortOrder.SelectedIndex = 1
                    Case "N"
                        cboSortOrder.SelectedIndex = 2

                End Select
                Dim styleRows() As System.Data.DataRow
                ' The column's own Style value is turned into a style name through the same
                ' RptStyles lookup.
                styleRows = ds1.Tables("RptStyles").Select("StyleID = " & TCN(CData.Item("Style"), True), "")
                cboStyle.Text = styleRows(0).Item("StyleName")
                chkColVisible.Checked = CData.Item("ColVisible")
                txtColOrder.Text = TCN(CData.Item("ColOrder"), True)
                txtBandRowId.Text = TCN(CData.Item("BandRowID"), True)
                txtGroupIndex.Text = TCN(CData.Item("GroupIndex"), True)
                cboColFixed.SelectedIndex = TCN(CData.Item("ColFixed"), True)

                'IsPivot and PivotArea
                If IsDBNull(CData.Item("IsPivot")) Then
                    chkIsPivot.Checked = False
                Else
                    chkIsPivot.Checked = CData.Item("IsPivot")
                End If

                'It is not like TCN always check the table 
                'column Datatype first and then think.. Integer or Bit(0,1) 
                cboPivotArea.SelectedIndex = CData.Item("PivotArea")
                ' These summary and grouping values are used directly as list positions, so each
                ' stored number must lie within the item range of its combo.
                cboSummaryCat.SelectedIndex = CData.Item("SummaryCatg")
                cboSummaryType.SelectedIndex = CData.Item("SummaryType")
                cboVariationType.SelectedIndex = CData.Item("SummaryVariationType")
                cboGroupInterval.SelectedIndex = CData.Item("GroupInterval")
                'DefaultValue column added with the check
                If IsDBNull(CData.Item("IsDefault")) Then
                    chkIsDefault.Checked = False
                Else
                    chkIsDefault.Checked = CData.Item("IsDefault")
                End If

                ' btnSetConditions is enabled only when the pivot-area combo sits at position 4,
                ' which follows from the PivotArea value assigned just above.
                If cboPivotArea.SelectedIndex <> 4 Then
                    btnSetConditions.Enabled = False
                Else
                    btnSetConditions.Enabled = True
                End If
                GroupColumn.Visible = True
        End Select
    End Sub
#End Region
    Private Sub GridControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridControl1.Click
    End Sub
    Private Sub miReport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles miReport.ItemClick
        ' ApplyStat is set False and ApplyButton is called before the row is built.
        ' miLevel_ItemClick uses the same sequence before adding a level.
        ApplyStat = False
        Call ApplyButton()
        mViewMode = ViewMode.Adding
        Dim NewRow As DataRow
        NewRow = ds1.Tables("RptMain").NewRow
        ' The new report takes its domain from the first DomainMaster row, so DomainMaster must
        ' hold at least one row or Rows(0) throws.
        NewRow.Item("DomainId") = ds1.Tables("DomainMaster").Rows(0).Item("DomainID")
        NewRow.Item("RptType") = 0
        NewRow.Item("RptID") = GenRptID()
        ' The row is added to RptMain before it becomes CurrentDataRow. ShowDataInPanel then sees
        ' an Added row from RptMain and opens the report group.
        ds1.Tables("RptMain").Rows.Add(NewRow)
        CurrentDataRow = NewRow
        ShowDataInPanel()
        GridControl1.RefreshDataSource()
        ARght = True
    End Sub
    Private Sub miLevel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles miLevel.ItemClick
        ' There are two guards: at least one report must exist, and the focused row must itself be
        ' a report. Both are needed because the new level copies DomainID and RptID from
        ' CurrentDataRow.
        If ds1.Tables("RptMain").Rows.Count = 0 Then
            System.Windows.Forms.MessageBox.Show("There is no Report", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If CurrentDataRow.Table.TableName <> "RptMain" Then
            System.Windows.Forms.MessageBox.Show("Default Report Not Found", "Which Report ?", MessageBoxButtons.OK, MessageBoxIcon.Question)
            Exit Sub
        End If

        'New Rule of Card View Check:
        'Anybody how want to insert Card View for already Frst level added(Master Card View)
        'then Don't add Card View
        'Later it may be required to allow to add Child Card View (say for Photos etc.) as ELSE
        'of Firt Level when First Level is Card View Itself. but it is not that worth to implement this feature

        Dim CardViewRows() As System.Data.DataRow = ds1.Tables("RptLevel").Select("RptID = '" & CurrentDataRow("RptID") & "' AND ParentLevelID = " & "'000001'")
        Dim stopFlg As Boolean
        If CardViewRows.Length <> 0 Then
            If CardViewRows(0).Item("ViewType") = 1 Then
                MessageBox.Show("Card View Can't Have Child Rows", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
                stopFlg = True
                ' ApplyButton is called with ApplyStat True before the handler leaves at the
                ' stopFlg check, and that check shows a second message.
                ApplyStat = True
                Call ApplyButton()
            Else
                stopFlg = False
            End If
        Else
            stopFlg = False
        End If

        If stopFlg Then
            MessageBox.Show("Level Can't be added for this report as First Level is Card View", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        btnGenCols.Enabled = False

        ApplyStat = False
        Call ApplyButton()
        mViewMode = ViewMode.Adding

        ' As in ShowDataInPanel, QueryStore is reloaded for the report's domain before the new
        ' level is shown.
        ds1.Tables("QueryStore").Clear()

        'Open Recordset

        goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "<password>", Nothing, Nothing)
        sStr = "SELECT * FROM " & tboQueryStore & " WHERE DomainID = " & CurrentDataRow("DomainID")


        goCn.OpenRecordsetEditable(ds1, sStr, mCn, "QueryStore")
        CloseConnection(mCn)

        Dim rLevel As System.Data.DataRow
        rLevel = ds1.Tables("RptLevel").NewRow
        With rLevel
            .Item("DomainID") = CurrentDataRow("DomainID")
            .Item("RptID") = CurrentDataRow("RptID")
            ' The new ID is one more than the highest RptLevelID for this domain and report,
            ' turned into text and left-padded to six digits. For example, a highest ID of
            ' "000003" gives 3 + 1 = 4, so the new ID is "000004". The fixed width keeps text
            ' order the same as numeric order ("000010" sorts after "000009"), which the Max over
            ' the IDs depends on.
            .Item("RptLevelID") = CStr(CLng(TCN(ds1.Tables("RptLevel").Compute("Max(RptLevelID)", "DomainId = " & CurrentDataRow("DomainId") & " and RptID = '" & CType(CurrentDataRow("RptID"), String).Trim & "'"), True)) + 1).Trim.PadLeft(6, "0")
            ' A new level starts out as its own parent.
            .Item("ParentLevelID") = .Item("RptLevelID")
            ' The name and heading default to "Level" followed by the padded ID, for example
            ' "Level000004".
            .Item("RptLevelNm") = "Level" & .Item("RptLevelID")
            .Item("LevelHead") = "Level" & .Item("RptLevelID")
            .Item("DetailTab") = True
            ' The appearance columns get consecutive values from 1 to 35, in the order they are
            ' listed.
            .Item("BandPanel") = 1
            .Item("BandPanelBackground") = 2
            .Item("ColumnFilterButton") = 3
            .Item("ColumnFilterButtonActive") = 4
            .Item("DetailTip") = 5
            .Item("Empty") = 6
            .Item("EvenRow") = 7
            .Item("FilterCloseButton") = 8
            .Item("FilterPanel") = 9
            .Item("FixedLine") = 10
            .Item("FocusedCell") = 11
            .Item("FocusedRow") = 12
            .Item("FooterPanel") = 13
            .Item("GroupButton") = 14
            .Item("GroupFooter") = 15
            .Item("GroupPanel") = 16
            .Item("GroupRow") = 17
            .Item("HeaderPanel") = 18
            .Item("HeaderPanelBackground") = 19
            .Item("HideSelectionRow") = 20
            .Item("HorzLine") = 21
            .Item("OddRow") = 22
            .Item("Preview") = 23
            .Item("Row") = 24
            .Item("RowSeparator") = 25
            .Item("SelectedRow") = 26
            .Item("VertLine") = 27
            .Item("CardBorder") = 28
            .Item("CardButton") = 29
            .Item("CardCaption") = 30
            .Item("EmptySpace") = 31
            .Item("FieldCaption") = 32
            .Item("FieldValue") = 33
            .Item("FocusedCardCaption") = 34
            .Item("SeparatorLine") = 35
            ' The top-rows setting starts off, with TopColumnId and TopRows at 0. ShowDataInPanel
            ' later displays these two values through CInt.
            .Item("IsTopRows") = False
            .Item("TopColumnId") = 0
            .Item("TopRows") = 0
        End With
        ds1.Tables("RptLevel").Rows.Add(rLevel)
        AdLevel = True
        CurrentDataRow = rLevel
        ' For the report's first level, the focused master row in GridView1 is expanded on detail
        ' relation 0, so the new level appears under its report.
        If rLevel.Item("RptLevelID") = 1 Then
            Call GridView1.SetMasterRowExpandedEx(GridView1.FocusedRowHandle, 0, True)
        End If
        ShowDataInPanel()
        GridControl1.RefreshDataSource()

    End Sub
End Class
