Partial Public Class frmReports
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'GridView3
        '
        Me.GridView3.Name = "GridView3"
        Me.GridView3.OptionsBehavior.Editable = False
        Me.GridView3.OptionsMenu.EnableColumnMenu = False
        Me.GridView3.OptionsView.ColumnAutoWidth = False
        Me.GridView3.OptionsView.ShowGroupPanel = False
        '
        'colcolorder
        '
        Me.colcolorder.Caption = "colorder"
        Me.colcolorder.FieldName = "colorder"
        Me.colcolorder.Name = "colcolorder"
        Me.colcolorder.Visible = True
        Me.colcolorder.VisibleIndex = 0
        Me.colcolorder.Width = 51
        '
        'colRptId2
        '
        Me.colRptId2.Caption = "Report ID"
        Me.colRptId2.FieldName = "RptId"
        Me.colRptId2.Name = "colRptId2"
        Me.colRptId2.Visible = True
        Me.colRptId2.VisibleIndex = 3
        Me.colRptId2.Width = 59
        '
        'colRptLevelId1
        '
        Me.colRptLevelId1.Caption = "Level ID"
        Me.colRptLevelId1.FieldName = "RptLevelId"
        Me.colRptLevelId1.Name = "colRptLevelId1"
        Me.colRptLevelId1.Visible = True
        Me.colRptLevelId1.VisibleIndex = 4
        Me.colRptLevelId1.Width = 51
        '
        'colRptBandId
        '
        Me.colRptBandId.Caption = "Band ID"
        Me.colRptBandId.FieldName = "RptBandId"
        Me.colRptBandId.Name = "colRptBandId"
        Me.colRptBandId.Visible = True
        Me.colRptBandId.VisibleIndex = 5
        Me.colRptBandId.Width = 50
        '
        'colRptColId
        '
        Me.colRptColId.Caption = "Column ID"
        Me.colRptColId.FieldName = "RptColId"
        Me.colRptColId.Name = "colRptColId"
        Me.colRptColId.Visible = True
        Me.colRptColId.VisibleIndex = 6
        Me.colRptColId.Width = 61
        '
        'colColName
        '
        Me.colColName.Caption = "ColName"
        Me.colColName.FieldName = "ColName"
        Me.colColName.Name = "colColName"
        Me.colColName.Visible = True
        Me.colColName.VisibleIndex = 1
        Me.colColName.Width = 198
        '
        'colColCaption
        '
        Me.colColCaption.Caption = "ColCaption"
        Me.colColCaption.FieldName = "ColCaption"
        Me.colColCaption.Name = "colColCaption"
        Me.colColCaption.Visible = True
        Me.colColCaption.VisibleIndex = 2
        Me.colColCaption.Width = 173
        '
        'colAutoFilldn
        '
        Me.colAutoFilldn.Caption = "AutoFilldn"
        Me.colAutoFilldn.FieldName = "AutoFilldn"
        Me.colAutoFilldn.Name = "colAutoFilldn"
        Me.colAutoFilldn.Width = 59
        '
        'colBestFit
        '
        Me.colBestFit.Caption = "BestFit"
        Me.colBestFit.FieldName = "BestFit"
        Me.colBestFit.Name = "colBestFit"
        Me.colBestFit.Width = 45
        '
        'colFieldName
        '
        Me.colFieldName.Caption = "FieldName"
        Me.colFieldName.FieldName = "FieldName"
        Me.colFieldName.Name = "colFieldName"
        Me.colFieldName.Width = 61
        '
        'colColumnType
        '
        Me.colColumnType.Caption = "ColumnType"
        Me.colColumnType.FieldName = "ColumnType"
        Me.colColumnType.Name = "colColumnType"
        Me.colColumnType.Width = 71
        '
        'colDisplayFmt
        '
        Me.colDisplayFmt.Caption = "DisplayFmt"
        Me.colDisplayFmt.FieldName = "DisplayFmt"
        Me.colDisplayFmt.Name = "colDisplayFmt"
        Me.colDisplayFmt.Width = 64
        '
        'colHeaderStyle
        '
        Me.colHeaderStyle.Caption = "HeaderStyle"
        Me.colHeaderStyle.FieldName = "HeaderStyle"
        Me.colHeaderStyle.Name = "colHeaderStyle"
        Me.colHeaderStyle.Width = 71
        '
        'colImageAlign
        '
        Me.colImageAlign.Caption = "ImageAlign"
        Me.colImageAlign.FieldName = "ImageAlign"
        Me.colImageAlign.Name = "colImageAlign"
        Me.colImageAlign.Width = 65
        '
        'colImgIndex
        '
        Me.colImgIndex.Caption = "ImgIndex"
        Me.colImgIndex.FieldName = "ImgIndex"
        Me.colImgIndex.Name = "colImgIndex"
        Me.colImgIndex.Width = 58
        '
        'colminwidth
        '
        Me.colminwidth.Caption = "minwidth"
        Me.colminwidth.FieldName = "minwidth"
        Me.colminwidth.Name = "colminwidth"
        Me.colminwidth.Width = 54
        '
        'colrCount
        '
        Me.colrCount.Caption = "rCount"
        Me.colrCount.FieldName = "rCount"
        Me.colrCount.Name = "colrCount"
        '
        'colShowBtnMod
        '
        Me.colShowBtnMod.Caption = "ShowBtnMod"
        Me.colShowBtnMod.FieldName = "ShowBtnMod"
        Me.colShowBtnMod.Name = "colShowBtnMod"
        Me.colShowBtnMod.Width = 74
        '
        'colsortorder
        '
        Me.colsortorder.Caption = "sortorder"
        Me.colsortorder.FieldName = "sortorder"
        Me.colsortorder.Name = "colsortorder"
        Me.colsortorder.Width = 57
        '
        'colstyle
        '
        Me.colstyle.Caption = "style"
        Me.colstyle.FieldName = "style"
        Me.colstyle.Name = "colstyle"
        Me.colstyle.Width = 35
        '
        'colsmyfieldnm
        '
        Me.colsmyfieldnm.Caption = "smyfieldnm"
        Me.colsmyfieldnm.FieldName = "smyfieldnm"
        Me.colsmyfieldnm.Name = "colsmyfieldnm"
        Me.colsmyfieldnm.Width = 65
        '
        'colsmydisplayfmt
        '
        Me.colsmydisplayfmt.Caption = "smydisplayfmt"
        Me.colsmydisplayfmt.FieldName = "smydisplayfmt"
        Me.colsmydisplayfmt.Name = "colsmydisplayfmt"
        Me.colsmydisplayfmt.Width = 80
        '
        'colSmytype
        '
        Me.colSmytype.Caption = "Smytype"
        Me.colSmytype.FieldName = "Smytype"
        Me.colSmytype.Name = "colSmytype"
        Me.colSmytype.Width = 54
        '
        'colcolvisible
        '
        Me.colcolvisible.Caption = "colvisible"
        Me.colcolvisible.FieldName = "colvisible"
        Me.colcolvisible.Name = "colcolvisible"
        Me.colcolvisible.Width = 54
        '
        'colwidth
        '
        Me.colwidth.Caption = "width"
        Me.colwidth.FieldName = "width"
        Me.colwidth.Name = "colwidth"
        Me.colwidth.Width = 38
        '
        'colGrpFieldNm
        '
        Me.colGrpFieldNm.Caption = "GrpFieldNm"
        Me.colGrpFieldNm.FieldName = "GrpFieldNm"
        Me.colGrpFieldNm.Name = "colGrpFieldNm"
        Me.colGrpFieldNm.Width = 66
        '
        'colGrpDisplayFmt
        '
        Me.colGrpDisplayFmt.Caption = "GrpDisplayFmt"
        Me.colGrpDisplayFmt.FieldName = "GrpDisplayFmt"
        Me.colGrpDisplayFmt.Name = "colGrpDisplayFmt"
        Me.colGrpDisplayFmt.Width = 81
        '
        'colGrpSmyType
        '
        Me.colGrpSmyType.Caption = "GrpSmyType"
        Me.colGrpSmyType.FieldName = "GrpSmyType"
        Me.colGrpSmyType.Name = "colGrpSmyType"
        Me.colGrpSmyType.Width = 73
        '
        'colBandRowId
        '
        Me.colBandRowId.Caption = "BandRowId"
        Me.colBandRowId.FieldName = "BandRowId"
        Me.colBandRowId.Name = "colBandRowId"
        Me.colBandRowId.Width = 67
        '
        'colGroupIndex
        '
        Me.colGroupIndex.Caption = "GroupIndex"
        Me.colGroupIndex.FieldName = "GroupIndex"
        Me.colGroupIndex.Name = "colGroupIndex"
        Me.colGroupIndex.Width = 69
        '
        'colIsEditable
        '
        Me.colIsEditable.Caption = "IsEditable"
        Me.colIsEditable.FieldName = "IsEditable"
        Me.colIsEditable.Name = "colIsEditable"
        Me.colIsEditable.Width = 59
        '
        'colcolfixed
        '
        Me.colcolfixed.Caption = "colfixed"
        Me.colcolfixed.FieldName = "colfixed"
        Me.colcolfixed.Name = "colcolfixed"
        Me.colcolfixed.Width = 49
        '
        'colIsPivot
        '
        Me.colIsPivot.Caption = "IsPivot"
        Me.colIsPivot.FieldName = "IsPivot"
        Me.colIsPivot.Name = "colIsPivot"
        Me.colIsPivot.Width = 45
        '
        'colPivotArea
        '
        Me.colPivotArea.Caption = "PivotArea"
        Me.colPivotArea.FieldName = "PivotArea"
        Me.colPivotArea.Name = "colPivotArea"
        Me.colPivotArea.Width = 59
        '
        'colSummaryCatg
        '
        Me.colSummaryCatg.Caption = "SummaryCatg"
        Me.colSummaryCatg.FieldName = "SummaryCatg"
        Me.colSummaryCatg.Name = "colSummaryCatg"
        Me.colSummaryCatg.Width = 79
        '
        'colSummaryType
        '
        Me.colSummaryType.Caption = "SummaryType"
        Me.colSummaryType.FieldName = "SummaryType"
        Me.colSummaryType.Name = "colSummaryType"
        Me.colSummaryType.Width = 80
        '
        'colSummaryVariationType
        '
        Me.colSummaryVariationType.Caption = "SummaryVariationType"
        Me.colSummaryVariationType.FieldName = "SummaryVariationType"
        Me.colSummaryVariationType.Name = "colSummaryVariationType"
        Me.colSummaryVariationType.Width = 122
        '
        'colGroupInterval
        '
        Me.colGroupInterval.Caption = "GroupInterval"
        Me.colGroupInterval.FieldName = "GroupInterval"
        Me.colGroupInterval.Name = "colGroupInterval"
        Me.colGroupInterval.Width = 79
        '
        'colIsDefault
        '
        Me.colIsDefault.Caption = "IsDefault"
        Me.colIsDefault.FieldName = "IsDefault"
        Me.colIsDefault.Name = "colIsDefault"
        Me.colIsDefault.Width = 56
        '
        'colDomainID2
        '
        Me.colDomainID2.Caption = "DomainID"
        Me.colDomainID2.FieldName = "DomainID"
        Me.colDomainID2.Name = "colDomainID2"
        Me.colDomainID2.Width = 58
        '
        'GridView4
        '
        Me.GridView4.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colRptId3, Me.colRptColId1, Me.colStyleId, Me.colDomainID3, Me.colCondition, Me.colValue1, Me.colValue2, Me.colIsCell, Me.colIsGrandTotalCell, Me.colIsTotalCell, Me.colIsCustomTotalCell, Me.colBackColor, Me.colForeColor})
        Me.GridView4.GridControl = Me.GridControl1
        Me.GridView4.Name = "GridView4"
        Me.GridView4.OptionsBehavior.Editable = False
        Me.GridView4.OptionsMenu.EnableColumnMenu = False
        Me.GridView4.OptionsView.ColumnAutoWidth = False
        Me.GridView4.OptionsView.ShowGroupPanel = False
        '
        'colRptId3
        '
        Me.colRptId3.Caption = "Report ID"
        Me.colRptId3.FieldName = "RptId"
        Me.colRptId3.Name = "colRptId3"
        Me.colRptId3.Visible = True
        Me.colRptId3.VisibleIndex = 0
        Me.colRptId3.Width = 59
        '
        'colRptColId1
        '
        Me.colRptColId1.Caption = "Column ID"
        Me.colRptColId1.FieldName = "RptColId"
        Me.colRptColId1.Name = "colRptColId1"
        Me.colRptColId1.Visible = True
        Me.colRptColId1.VisibleIndex = 1
        Me.colRptColId1.Width = 61
        '
        'colStyleId
        '
        Me.colStyleId.Caption = "StyleId"
        Me.colStyleId.FieldName = "StyleId"
        Me.colStyleId.Name = "colStyleId"
        Me.colStyleId.Visible = True
        Me.colStyleId.VisibleIndex = 2
        Me.colStyleId.Width = 46
        '
        'colDomainID3
        '
        Me.colDomainID3.Caption = "DomainID"
        Me.colDomainID3.FieldName = "DomainID"
        Me.colDomainID3.Name = "colDomainID3"
        Me.colDomainID3.Visible = True
        Me.colDomainID3.VisibleIndex = 3
        Me.colDomainID3.Width = 58
        '
        'colCondition
        '
        Me.colCondition.Caption = "Condition"
        Me.colCondition.FieldName = "Condition"
        Me.colCondition.Name = "colCondition"
        Me.colCondition.Visible = True
        Me.colCondition.VisibleIndex = 4
        Me.colCondition.Width = 131
        '
        'colValue1
        '
        Me.colValue1.Caption = "Value1"
        Me.colValue1.FieldName = "Value1"
        Me.colValue1.Name = "colValue1"
        '
        'colValue2
        '
        Me.colValue2.Caption = "Value2"
        Me.colValue2.FieldName = "Value2"
        Me.colValue2.Name = "colValue2"
        Me.colValue2.Width = 70
        '
        'colIsCell
        '
        Me.colIsCell.Caption = "IsCell"
        Me.colIsCell.FieldName = "IsCell"
        Me.colIsCell.Name = "colIsCell"
        Me.colIsCell.Width = 38
        '
        'colIsGrandTotalCell
        '
        Me.colIsGrandTotalCell.Caption = "IsGrandTotalCell"
        Me.colIsGrandTotalCell.FieldName = "IsGrandTotalCell"
        Me.colIsGrandTotalCell.Name = "colIsGrandTotalCell"
        Me.colIsGrandTotalCell.Width = 91
        '
        'colIsTotalCell
        '
        Me.colIsTotalCell.Caption = "IsTotalCell"
        Me.colIsTotalCell.FieldName = "IsTotalCell"
        Me.colIsTotalCell.Name = "colIsTotalCell"
        Me.colIsTotalCell.Width = 62
        '
        'colIsCustomTotalCell
        '
        Me.colIsCustomTotalCell.Caption = "IsCustomTotalCell"
        Me.colIsCustomTotalCell.FieldName = "IsCustomTotalCell"
        Me.colIsCustomTotalCell.Name = "colIsCustomTotalCell"
        Me.colIsCustomTotalCell.Width = 98
        '
        'colBackColor
        '
        Me.colBackColor.Caption = "BackColor"
        Me.colBackColor.FieldName = "BackColor"
        Me.colBackColor.Name = "colBackColor"
        Me.colBackColor.Width = 59
        '
        'colForeColor
        '
        Me.colForeColor.Caption = "ForeColor"
        Me.colForeColor.FieldName = "ForeColor"
        Me.colForeColor.Name = "colForeColor"
        Me.colForeColor.Width = 59
        '
        'GridView5
        '
        Me.GridView5.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colRptID4, Me.colRptLevelId2, Me.colRptBandId1, Me.colDomainID4, Me.colRptBandCap, Me.colRptBandNm, Me.colAutoFillDn1, Me.colHeaderStyle1, Me.GridColumn2, Me.colBndVisible, Me.colBndMinWidth, Me.colBndWidth, Me.colBndFixed, Me.colBndOrder, Me.colBndOwnCols})
        Me.GridView5.GridControl = Me.GridControl1
        Me.GridView5.Name = "GridView5"
        Me.GridView5.OptionsBehavior.Editable = False
        Me.GridView5.OptionsMenu.EnableColumnMenu = False
        Me.GridView5.OptionsView.ColumnAutoWidth = False
        Me.GridView5.OptionsView.ShowGroupPanel = False
        '
        'colRptID4
        '
        Me.colRptID4.Caption = "Report ID"
        Me.colRptID4.FieldName = "RptID"
        Me.colRptID4.Name = "colRptID4"
        Me.colRptID4.Visible = True
        Me.colRptID4.VisibleIndex = 0
        Me.colRptID4.Width = 59
        '
        'colRptLevelId2
        '
        Me.colRptLevelId2.Caption = "Level ID"
        Me.colRptLevelId2.FieldName = "RptLevelId"
        Me.colRptLevelId2.Name = "colRptLevelId2"
        Me.colRptLevelId2.Visible = True
        Me.colRptLevelId2.VisibleIndex = 1
        Me.colRptLevelId2.Width = 51
        '
        'colRptBandId1
        '
        Me.colRptBandId1.Caption = "Band ID"
        Me.colRptBandId1.FieldName = "RptBandId"
        Me.colRptBandId1.Name = "colRptBandId1"
        Me.colRptBandId1.Visible = True
        Me.colRptBandId1.VisibleIndex = 2
        Me.colRptBandId1.Width = 50
        '
        'colDomainID4
        '
        Me.colDomainID4.Caption = "DomainID"
        Me.colDomainID4.FieldName = "DomainID"
        Me.colDomainID4.Name = "colDomainID4"
        Me.colDomainID4.Visible = True
        Me.colDomainID4.VisibleIndex = 3
        Me.colDomainID4.Width = 58
        '
        'colRptBandCap
        '
        Me.colRptBandCap.Caption = "Band Caption"
        Me.colRptBandCap.FieldName = "RptBandCap"
        Me.colRptBandCap.Name = "colRptBandCap"
        Me.colRptBandCap.Visible = True
        Me.colRptBandCap.VisibleIndex = 4
        Me.colRptBandCap.Width = 76
        '
        'colRptBandNm
        '
        Me.colRptBandNm.Caption = "Band Name"
        Me.colRptBandNm.FieldName = "RptBandNm"
        Me.colRptBandNm.Name = "colRptBandNm"
        Me.colRptBandNm.Visible = True
        Me.colRptBandNm.VisibleIndex = 5
        Me.colRptBandNm.Width = 66
        '
        'colAutoFillDn1
        '
        Me.colAutoFillDn1.Caption = "AutoFillDn"
        Me.colAutoFillDn1.FieldName = "AutoFillDn"
        Me.colAutoFillDn1.Name = "colAutoFillDn1"
        Me.colAutoFillDn1.Width = 60
        '
        'colHeaderStyle1
        '
        Me.colHeaderStyle1.Caption = "HeaderStyle"
        Me.colHeaderStyle1.FieldName = "HeaderStyle"
        Me.colHeaderStyle1.Name = "colHeaderStyle1"
        Me.colHeaderStyle1.Width = 71
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "[RowCount]"
        Me.GridColumn2.FieldName = "[RowCount]"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Width = 70
        '
        'colBndVisible
        '
        Me.colBndVisible.Caption = "BndVisible"
        Me.colBndVisible.FieldName = "BndVisible"
        Me.colBndVisible.Name = "colBndVisible"
        Me.colBndVisible.Width = 59
        '
        'colBndMinWidth
        '
        Me.colBndMinWidth.Caption = "BndMinWidth"
        Me.colBndMinWidth.FieldName = "BndMinWidth"
        Me.colBndMinWidth.Name = "colBndMinWidth"
        Me.colBndMinWidth.Width = 74
        '
        'colBndWidth
        '
        Me.colBndWidth.Caption = "BndWidth"
        Me.colBndWidth.FieldName = "BndWidth"
        Me.colBndWidth.Name = "colBndWidth"
        Me.colBndWidth.Width = 58
        '
        'colBndFixed
        '
        Me.colBndFixed.Caption = "BndFixed"
        Me.colBndFixed.FieldName = "BndFixed"
        Me.colBndFixed.Name = "colBndFixed"
        Me.colBndFixed.Width = 56
        '
        'colBndOrder
        '
        Me.colBndOrder.Caption = "BndOrder"
        Me.colBndOrder.FieldName = "BndOrder"
        Me.colBndOrder.Name = "colBndOrder"
        Me.colBndOrder.Width = 58
        '
        'colBndOwnCols
        '
        Me.colBndOwnCols.Caption = "BndOwnCols"
        Me.colBndOwnCols.FieldName = "BndOwnCols"
        Me.colBndOwnCols.Name = "colBndOwnCols"
        Me.colBndOwnCols.Width = 72
        '
        'BarManager1
        '
        Me.BarManager1.AllowCustomization = False
        Me.BarManager1.AllowQuickCustomization = False
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.DockManager = Me.DockManager1
        Me.BarManager1.Form = Me
        Me.BarManager1.Images = Me.ImageList1
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem1, Me.BarButtonItem2, Me.btnAdd, Me.miReport, Me.miLevel, Me.miBand, Me.miColumn, Me.btnRefresh, Me.btnExpandAll, Me.btnCollapseAll, Me.btnDelete, Me.btnPrint, Me.btnSave, Me.btnClose, Me.miComments, Me.miMISSummary, Me.miParameter})
        Me.BarManager1.LargeImages = Me.ImageList1
        Me.BarManager1.MaxItemId = 18
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 1"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnAdd, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnDelete, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnExpandAll, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnCollapseAll, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnRefresh, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnPrint, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnSave, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnClose, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar1.Text = "Custom 1"
        '
        'btnAdd
        '
        Me.btnAdd.Caption = "Add"
        Me.btnAdd.Id = 3
        Me.btnAdd.ImageIndex = 0
        Me.btnAdd.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.miReport), New DevExpress.XtraBars.LinkPersistInfo(Me.miLevel), New DevExpress.XtraBars.LinkPersistInfo(Me.miBand), New DevExpress.XtraBars.LinkPersistInfo(Me.miColumn), New DevExpress.XtraBars.LinkPersistInfo(Me.miComments), New DevExpress.XtraBars.LinkPersistInfo(Me.miMISSummary), New DevExpress.XtraBars.LinkPersistInfo(Me.miParameter)})
        Me.btnAdd.Name = "btnAdd"
        '
        'miReport
        '
        Me.miReport.Caption = "Report"
        Me.miReport.Id = 4
        Me.miReport.ImageIndex = 12
        Me.miReport.Name = "miReport"
        '
        'miLevel
        '
        Me.miLevel.Caption = "Level"
        Me.miLevel.Id = 5
        Me.miLevel.ImageIndex = 14
        Me.miLevel.Name = "miLevel"
        '
        'miBand
        '
        Me.miBand.Caption = "Band"
        Me.miBand.Id = 6
        Me.miBand.ImageIndex = 10
        Me.miBand.Name = "miBand"
        '
        'miColumn
        '
        Me.miColumn.Caption = "Column"
        Me.miColumn.Id = 7
        Me.miColumn.ImageIndex = 11
        Me.miColumn.Name = "miColumn"
        '
        'miComments
        '
        Me.miComments.Caption = "Comments"
        Me.miComments.Id = 15
        Me.miComments.ImageIndex = 13
        Me.miComments.Name = "miComments"
        '
        'miMISSummary
        '
        Me.miMISSummary.Caption = "MIS Summary"
        Me.miMISSummary.Id = 16
        Me.miMISSummary.ImageIndex = 15
        Me.miMISSummary.Name = "miMISSummary"
        '
        'miParameter
        '
        Me.miParameter.Caption = "Parameter"
        Me.miParameter.Id = 17
        Me.miParameter.ImageIndex = 16
        Me.miParameter.Name = "miParameter"
        Me.miParameter.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnDelete
        '
        Me.btnDelete.Caption = "Delete"
        Me.btnDelete.Id = 11
        Me.btnDelete.ImageIndex = 2
        Me.btnDelete.Name = "btnDelete"
        '
        'btnExpandAll
        '
        Me.btnExpandAll.Caption = "Expand All"
        Me.btnExpandAll.Id = 9
        Me.btnExpandAll.ImageIndex = 7
        Me.btnExpandAll.Name = "btnExpandAll"
        '
        'btnCollapseAll
        '
        Me.btnCollapseAll.Caption = "Collapse All"
        Me.btnCollapseAll.Id = 10
        Me.btnCollapseAll.ImageIndex = 8
        Me.btnCollapseAll.Name = "btnCollapseAll"
        '
        'btnRefresh
        '
        Me.btnRefresh.Caption = "Refresh"
        Me.btnRefresh.Id = 8
        Me.btnRefresh.ImageIndex = 3
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnPrint
        '
        Me.btnPrint.Caption = "Print"
        Me.btnPrint.Id = 12
        Me.btnPrint.ImageIndex = 9
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnSave
        '
        Me.btnSave.Caption = "Save"
        Me.btnSave.Id = 13
        Me.btnSave.ImageIndex = 6
        Me.btnSave.Name = "btnSave"
        '
        'btnClose
        '
        Me.btnClose.Caption = "E&xit"
        Me.btnClose.Id = 14
        Me.btnClose.ImageIndex = 4
        Me.btnClose.Name = "btnClose"
        '
        'DockManager1
        '
        Me.DockManager1.Form = Me
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.SettingPanels})
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "System.Windows.Forms.StatusBar"})
        '
        'SettingPanels
        '
        Me.SettingPanels.Controls.Add(Me.DockPanel1_Container)
        Me.SettingPanels.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.SettingPanels.ID = New System.Guid("08fbb526-72a6-4c15-9a11-503fcdf55608")
        Me.SettingPanels.Location = New System.Drawing.Point(756, 26)
        Me.SettingPanels.Name = "SettingPanels"
        Me.SettingPanels.Size = New System.Drawing.Size(270, 718)
        Me.SettingPanels.Text = "Setting Panels"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.NavBarControl1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(2, 24)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(266, 692)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'NavBarControl1
        '
        Me.NavBarControl1.ActiveGroup = Me.GroupReport
        Me.NavBarControl1.Controls.Add(Me.ReportContainer)
        Me.NavBarControl1.Controls.Add(Me.BandContainer)
        Me.NavBarControl1.Controls.Add(Me.ColumnContainer)
        Me.NavBarControl1.Controls.Add(Me.LevelContainer)
        Me.NavBarControl1.Controls.Add(Me.ParameterContainer)
        Me.NavBarControl1.Controls.Add(Me.NavBarGroupControlContainer2)
        Me.NavBarControl1.Controls.Add(Me.NavBarGroupControlContainer3)
        Me.NavBarControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavBarControl1.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.GroupReport, Me.GroupLevel, Me.GroupBand, Me.GroupColumn, Me.GroupParameters, Me.GroupComment, Me.GroupSummary})
        Me.NavBarControl1.Location = New System.Drawing.Point(0, 0)
        Me.NavBarControl1.Name = "NavBarControl1"
        Me.NavBarControl1.Size = New System.Drawing.Size(266, 692)
        Me.NavBarControl1.TabIndex = 0
        Me.NavBarControl1.Text = "NavBarControl1"
        '
        'GroupReport
        '
        Me.GroupReport.Caption = "Report Details"
        Me.GroupReport.ControlContainer = Me.ReportContainer
        Me.GroupReport.GroupClientHeight = 170
        Me.GroupReport.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.GroupReport.Name = "GroupReport"
        '
        'ReportContainer
        '
        Me.ReportContainer.Controls.Add(Me.cboRptType)
        Me.ReportContainer.Controls.Add(Me.chkIsPublic)
        Me.ReportContainer.Controls.Add(Me.btnRepApply)
        Me.ReportContainer.Controls.Add(Me.chkExcelChk)
        Me.ReportContainer.Controls.Add(Me.chkDateRange)
        Me.ReportContainer.Controls.Add(Me.txtRptPath)
        Me.ReportContainer.Controls.Add(Me.Label5)
        Me.ReportContainer.Controls.Add(Me.txtAppName)
        Me.ReportContainer.Controls.Add(Me.Label4)
        Me.ReportContainer.Controls.Add(Me.Label3)
        Me.ReportContainer.Controls.Add(Me.cboDomainID)
        Me.ReportContainer.Controls.Add(Me.txtRptHead)
        Me.ReportContainer.Controls.Add(Me.Label2)
        Me.ReportContainer.Controls.Add(Me.txtRptID)
        Me.ReportContainer.Controls.Add(Me.Label1)
        Me.ReportContainer.Name = "ReportContainer"
        Me.ReportContainer.Size = New System.Drawing.Size(261, 165)
        Me.ReportContainer.TabIndex = 0
        '
        'cboRptType
        '
        Me.cboRptType.Location = New System.Drawing.Point(106, 75)
        Me.cboRptType.Name = "cboRptType"
        Me.cboRptType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboRptType.Properties.Items.AddRange(New Object() {"Normal Report", "Cube", "Chart", "KPI", "DashBoard", "Mixed"})
        Me.cboRptType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboRptType.Size = New System.Drawing.Size(126, 20)
        Me.cboRptType.TabIndex = 16
        '
        'chkIsPublic
        '
        Me.chkIsPublic.Location = New System.Drawing.Point(39, 124)
        Me.chkIsPublic.Name = "chkIsPublic"
        Me.chkIsPublic.Properties.Caption = "Published Report"
        Me.chkIsPublic.Size = New System.Drawing.Size(113, 18)
        Me.chkIsPublic.TabIndex = 15
        '
        'btnRepApply
        '
        Me.btnRepApply.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnRepApply.Location = New System.Drawing.Point(0, 143)
        Me.btnRepApply.Name = "btnRepApply"
        Me.btnRepApply.Size = New System.Drawing.Size(261, 22)
        Me.btnRepApply.TabIndex = 14
        Me.btnRepApply.Text = "&Accept Changes"
        '
        'chkExcelChk
        '
        Me.chkExcelChk.Location = New System.Drawing.Point(95, 148)
        Me.chkExcelChk.Name = "chkExcelChk"
        Me.chkExcelChk.Properties.Caption = "To Excel"
        Me.chkExcelChk.Size = New System.Drawing.Size(90, 18)
        Me.chkExcelChk.TabIndex = 13
        Me.chkExcelChk.Visible = False
        '
        'chkDateRange
        '
        Me.chkDateRange.Location = New System.Drawing.Point(39, 148)
        Me.chkDateRange.Name = "chkDateRange"
        Me.chkDateRange.Properties.Caption = "Date Range"
        Me.chkDateRange.Size = New System.Drawing.Size(26, 18)
        Me.chkDateRange.TabIndex = 12
        Me.chkDateRange.Visible = False
        '
        'txtRptPath
        '
        Me.txtRptPath.Location = New System.Drawing.Point(3, 146)
        Me.txtRptPath.Name = "txtRptPath"
        Me.txtRptPath.Size = New System.Drawing.Size(10, 20)
        Me.txtRptPath.TabIndex = 11
        Me.txtRptPath.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(36, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Application Name"
        '
        'txtAppName
        '
        Me.txtAppName.Location = New System.Drawing.Point(133, 98)
        Me.txtAppName.Name = "txtAppName"
        Me.txtAppName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtAppName.Properties.MaxLength = 50
        Me.txtAppName.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.txtAppName.Size = New System.Drawing.Size(100, 20)
        Me.txtAppName.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(37, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Report Type"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(15, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Domain Name"
        '
        'cboDomainID
        '
        Me.cboDomainID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDomainID.Enabled = False
        Me.cboDomainID.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboDomainID.FormattingEnabled = True
        Me.cboDomainID.Location = New System.Drawing.Point(95, 50)
        Me.cboDomainID.Name = "cboDomainID"
        Me.cboDomainID.Size = New System.Drawing.Size(138, 21)
        Me.cboDomainID.TabIndex = 4
        '
        'txtRptHead
        '
        Me.txtRptHead.Location = New System.Drawing.Point(95, 26)
        Me.txtRptHead.Name = "txtRptHead"
        Me.txtRptHead.Properties.MaxLength = 200
        Me.txtRptHead.Size = New System.Drawing.Size(138, 20)
        Me.txtRptHead.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(36, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Caption"
        '
        'txtRptID
        '
        Me.txtRptID.Location = New System.Drawing.Point(95, 3)
        Me.txtRptID.Name = "txtRptID"
        Me.txtRptID.Size = New System.Drawing.Size(138, 20)
        Me.txtRptID.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(36, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Report ID"
        '
        'BandContainer
        '
        Me.BandContainer.Controls.Add(Me.btnBandApply)
        Me.BandContainer.Controls.Add(Me.chkAutoFillDn)
        Me.BandContainer.Controls.Add(Me.chkBndOwnCols)
        Me.BandContainer.Controls.Add(Me.chkBndVisible)
        Me.BandContainer.Controls.Add(Me.Label26)
        Me.BandContainer.Controls.Add(Me.cboBndFixed)
        Me.BandContainer.Controls.Add(Me.Label24)
        Me.BandContainer.Controls.Add(Me.txtBndMinWidth)
        Me.BandContainer.Controls.Add(Me.Label25)
        Me.BandContainer.Controls.Add(Me.txtRowCount)
        Me.BandContainer.Controls.Add(Me.Label23)
        Me.BandContainer.Controls.Add(Me.cboHeaderStyle)
        Me.BandContainer.Controls.Add(Me.Label22)
        Me.BandContainer.Controls.Add(Me.txtBndOrder)
        Me.BandContainer.Controls.Add(Me.Label21)
        Me.BandContainer.Controls.Add(Me.txtRptBandNm)
        Me.BandContainer.Controls.Add(Me.Label20)
        Me.BandContainer.Controls.Add(Me.txtRptBandCap)
        Me.BandContainer.Controls.Add(Me.Label19)
        Me.BandContainer.Controls.Add(Me.txtRptBandID)
        Me.BandContainer.Name = "BandContainer"
        Me.BandContainer.Size = New System.Drawing.Size(261, 206)
        Me.BandContainer.TabIndex = 2
        '
        'btnBandApply
        '
        Me.btnBandApply.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnBandApply.Location = New System.Drawing.Point(0, 184)
        Me.btnBandApply.Name = "btnBandApply"
        Me.btnBandApply.Size = New System.Drawing.Size(261, 22)
        Me.btnBandApply.TabIndex = 29
        Me.btnBandApply.Text = "&Accept Changes"
        '
        'chkAutoFillDn
        '
        Me.chkAutoFillDn.Location = New System.Drawing.Point(90, 213)
        Me.chkAutoFillDn.Name = "chkAutoFillDn"
        Me.chkAutoFillDn.Properties.Caption = "Auto Fill Empty Space"
        Me.chkAutoFillDn.Size = New System.Drawing.Size(27, 18)
        Me.chkAutoFillDn.TabIndex = 20
        Me.chkAutoFillDn.Visible = False
        '
        'chkBndOwnCols
        '
        Me.chkBndOwnCols.Location = New System.Drawing.Point(123, 166)
        Me.chkBndOwnCols.Name = "chkBndOwnCols"
        Me.chkBndOwnCols.Properties.Caption = "Owned Columns"
        Me.chkBndOwnCols.Size = New System.Drawing.Size(106, 18)
        Me.chkBndOwnCols.TabIndex = 19
        '
        'chkBndVisible
        '
        Me.chkBndVisible.Location = New System.Drawing.Point(50, 166)
        Me.chkBndVisible.Name = "chkBndVisible"
        Me.chkBndVisible.Properties.Caption = "Visible"
        Me.chkBndVisible.Size = New System.Drawing.Size(67, 18)
        Me.chkBndVisible.TabIndex = 18
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Location = New System.Drawing.Point(50, 143)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(33, 13)
        Me.Label26.TabIndex = 17
        Me.Label26.Text = "Freez"
        '
        'cboBndFixed
        '
        Me.cboBndFixed.EditValue = "None"
        Me.cboBndFixed.Location = New System.Drawing.Point(133, 140)
        Me.cboBndFixed.Name = "cboBndFixed"
        Me.cboBndFixed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboBndFixed.Properties.Items.AddRange(New Object() {"None", "Left", "Right"})
        Me.cboBndFixed.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboBndFixed.Size = New System.Drawing.Size(100, 20)
        Me.cboBndFixed.TabIndex = 16
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Location = New System.Drawing.Point(50, 120)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(55, 13)
        Me.Label24.TabIndex = 15
        Me.Label24.Text = "Min Width"
        '
        'txtBndMinWidth
        '
        Me.txtBndMinWidth.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtBndMinWidth.Location = New System.Drawing.Point(133, 117)
        Me.txtBndMinWidth.Name = "txtBndMinWidth"
        Me.txtBndMinWidth.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtBndMinWidth.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtBndMinWidth.Size = New System.Drawing.Size(100, 20)
        Me.txtBndMinWidth.TabIndex = 14
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(50, 97)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(60, 13)
        Me.Label25.TabIndex = 13
        Me.Label25.Text = "Row Count"
        '
        'txtRowCount
        '
        Me.txtRowCount.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtRowCount.Location = New System.Drawing.Point(134, 94)
        Me.txtRowCount.Name = "txtRowCount"
        Me.txtRowCount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtRowCount.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtRowCount.Size = New System.Drawing.Size(100, 20)
        Me.txtRowCount.TabIndex = 12
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(47, 218)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(42, 13)
        Me.Label23.TabIndex = 11
        Me.Label23.Text = "Header"
        Me.Label23.Visible = False
        '
        'cboHeaderStyle
        '
        Me.cboHeaderStyle.Location = New System.Drawing.Point(123, 212)
        Me.cboHeaderStyle.Name = "cboHeaderStyle"
        Me.cboHeaderStyle.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboHeaderStyle.Size = New System.Drawing.Size(100, 20)
        Me.cboHeaderStyle.TabIndex = 10
        Me.cboHeaderStyle.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(50, 73)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(33, 13)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "Order"
        '
        'txtBndOrder
        '
        Me.txtBndOrder.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtBndOrder.Location = New System.Drawing.Point(134, 70)
        Me.txtBndOrder.Name = "txtBndOrder"
        Me.txtBndOrder.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtBndOrder.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtBndOrder.Size = New System.Drawing.Size(100, 20)
        Me.txtBndOrder.TabIndex = 8
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(50, 50)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(35, 13)
        Me.Label21.TabIndex = 7
        Me.Label21.Text = "Name"
        '
        'txtRptBandNm
        '
        Me.txtRptBandNm.Location = New System.Drawing.Point(134, 47)
        Me.txtRptBandNm.Name = "txtRptBandNm"
        Me.txtRptBandNm.Properties.MaxLength = 200
        Me.txtRptBandNm.Size = New System.Drawing.Size(100, 20)
        Me.txtRptBandNm.TabIndex = 6
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(50, 27)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(43, 13)
        Me.Label20.TabIndex = 5
        Me.Label20.Text = "Caption"
        '
        'txtRptBandCap
        '
        Me.txtRptBandCap.Location = New System.Drawing.Point(134, 24)
        Me.txtRptBandCap.Name = "txtRptBandCap"
        Me.txtRptBandCap.Properties.MaxLength = 200
        Me.txtRptBandCap.Size = New System.Drawing.Size(100, 20)
        Me.txtRptBandCap.TabIndex = 4
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(50, 4)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(46, 13)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "Band ID"
        '
        'txtRptBandID
        '
        Me.txtRptBandID.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtRptBandID.Enabled = False
        Me.txtRptBandID.Location = New System.Drawing.Point(134, 1)
        Me.txtRptBandID.Name = "txtRptBandID"
        Me.txtRptBandID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtRptBandID.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtRptBandID.Size = New System.Drawing.Size(100, 20)
        Me.txtRptBandID.TabIndex = 0
        '
        'ColumnContainer
        '
        Me.ColumnContainer.Controls.Add(Me.btnSetConditions)
        Me.ColumnContainer.Controls.Add(Me.btnColApply)
        Me.ColumnContainer.Controls.Add(Me.chkIsDefault)
        Me.ColumnContainer.Controls.Add(Me.chkIsPivot)
        Me.ColumnContainer.Controls.Add(Me.chkAutofillDn1)
        Me.ColumnContainer.Controls.Add(Me.chkBestFit)
        Me.ColumnContainer.Controls.Add(Me.chkColVisible)
        Me.ColumnContainer.Controls.Add(Me.cboGroupInterval)
        Me.ColumnContainer.Controls.Add(Me.Label49)
        Me.ColumnContainer.Controls.Add(Me.Label47)
        Me.ColumnContainer.Controls.Add(Me.cboVariationType)
        Me.ColumnContainer.Controls.Add(Me.cboSummaryType)
        Me.ColumnContainer.Controls.Add(Me.Label48)
        Me.ColumnContainer.Controls.Add(Me.Label45)
        Me.ColumnContainer.Controls.Add(Me.cboSummaryCat)
        Me.ColumnContainer.Controls.Add(Me.cboPivotArea)
        Me.ColumnContainer.Controls.Add(Me.Label46)
        Me.ColumnContainer.Controls.Add(Me.btnSummary)
        Me.ColumnContainer.Controls.Add(Me.Label44)
        Me.ColumnContainer.Controls.Add(Me.Label43)
        Me.ColumnContainer.Controls.Add(Me.cboColFixed)
        Me.ColumnContainer.Controls.Add(Me.Label41)
        Me.ColumnContainer.Controls.Add(Me.txtGroupIndex)
        Me.ColumnContainer.Controls.Add(Me.Label42)
        Me.ColumnContainer.Controls.Add(Me.txtBandRowId)
        Me.ColumnContainer.Controls.Add(Me.Label40)
        Me.ColumnContainer.Controls.Add(Me.cboStyle)
        Me.ColumnContainer.Controls.Add(Me.cboSortOrder)
        Me.ColumnContainer.Controls.Add(Me.Label39)
        Me.ColumnContainer.Controls.Add(Me.cboShowBtnMod)
        Me.ColumnContainer.Controls.Add(Me.Label38)
        Me.ColumnContainer.Controls.Add(Me.Label35)
        Me.ColumnContainer.Controls.Add(Me.txtRowCount1)
        Me.ColumnContainer.Controls.Add(Me.Label36)
        Me.ColumnContainer.Controls.Add(Me.txtWidth)
    End Sub
End Class
