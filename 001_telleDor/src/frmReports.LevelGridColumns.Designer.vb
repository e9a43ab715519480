Partial Class frmReports
    Inherits System.Windows.Forms.Form

    Friend WithEvents miColumn As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnExpandAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCollapseAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnClose As DevExpress.XtraBars.BarButtonItem

    Friend WithEvents ParameterContainer As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView4 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView5 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView6 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView7 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView8 As DevExpress.XtraGrid.Views.Grid.GridView

    Friend WithEvents colRptID1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colRptLevelId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDomainID1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colRptLevelNm As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLevelHead As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colQueryID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colParentLevelId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colParentKeys As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colChildKeys As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colViewType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBorderStyle As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGrFtrShMod As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGrpPnlText As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDetailTab As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCardCaptionFormat As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBandPanel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBandPanelBackground As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colColumnFilterButton As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colColumnFilterButtonActive As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDetailTip As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEmpty As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEvenRow As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFilterCloseButton As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFilterPanel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFixedLine As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFocusedCell As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFocusedRow As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFooterPanel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGroupButton As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGroupFooter As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGroupPanel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGroupRow As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHeaderPanel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHeaderPanelBackground As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHideSelectionRow As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHorzLine As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOddRow As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPreview As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colRow As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colRowSeparator As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSelectedRow As DevExpress.XtraGrid.Columns.GridColumn
End Class
