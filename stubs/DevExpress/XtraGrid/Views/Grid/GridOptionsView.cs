// Stands in for the grid/printing library: the view, selection and navigation option sets of grid views.
using DevExpress.Utils.Serializing;
using DevExpress.XtraGrid.Views.Base;

namespace DevExpress.XtraGrid.Views.Grid {
	public enum NewItemRowPosition { None, Top, Bottom }
	public enum DrawFocusRectStyle { None, CellFocus, RowFocus, RowFullFocus }
	public enum GroupFooterShowMode { Hidden, VisibleIfExpanded, VisibleAlways }
	public enum DetailExpandButtonMode { Default, AlwaysEnabled, CheckAllDetails, CheckDefaultDetail }

	public class GridOptionsView : ColumnViewOptionsView {
		bool showGroupPanel = true, showIndicator = true, showFooter, showColumnHeaders = true, showVertLines = true, showHorzLines = true,
			showPreview, showChildrenInGroupPanel, columnAutoWidth = true, showAutoFilterRow, showGroupedColumns, showDetailButtons = true,
			enableAppearanceEvenRow, enableAppearanceOddRow, showBands = true, autoCalcPreviewLineCount, rowAutoHeight;
		NewItemRowPosition newItemRowPosition = NewItemRowPosition.None;
		GroupFooterShowMode groupFooterShowMode = GroupFooterShowMode.VisibleIfExpanded;
		int previewLineCount = -1;
		string groupPanelText = string.Empty;
		[XtraSerializableProperty] public virtual bool ShowGroupPanel { get { return showGroupPanel; } set { Set(ref showGroupPanel, value, "ShowGroupPanel"); } }
		[XtraSerializableProperty] public virtual bool ShowIndicator { get { return showIndicator; } set { Set(ref showIndicator, value, "ShowIndicator"); } }
		[XtraSerializableProperty] public virtual bool ShowFooter { get { return showFooter; } set { Set(ref showFooter, value, "ShowFooter"); } }
		[XtraSerializableProperty] public virtual bool ShowColumnHeaders { get { return showColumnHeaders; } set { Set(ref showColumnHeaders, value, "ShowColumnHeaders"); } }
		[XtraSerializableProperty] public virtual bool ShowVertLines { get { return showVertLines; } set { Set(ref showVertLines, value, "ShowVertLines"); } }
		[XtraSerializableProperty] public virtual bool ShowHorzLines { get { return showHorzLines; } set { Set(ref showHorzLines, value, "ShowHorzLines"); } }
		[XtraSerializableProperty] public virtual bool ShowPreview { get { return showPreview; } set { Set(ref showPreview, value, "ShowPreview"); } }
		[XtraSerializableProperty] public virtual bool ShowChildrenInGroupPanel { get { return showChildrenInGroupPanel; } set { Set(ref showChildrenInGroupPanel, value, "ShowChildrenInGroupPanel"); } }
		[XtraSerializableProperty] public virtual bool ColumnAutoWidth { get { return columnAutoWidth; } set { Set(ref columnAutoWidth, value, "ColumnAutoWidth"); } }
		[XtraSerializableProperty] public virtual bool ShowAutoFilterRow { get { return showAutoFilterRow; } set { Set(ref showAutoFilterRow, value, "ShowAutoFilterRow"); } }
		[XtraSerializableProperty] public virtual bool ShowGroupedColumns { get { return showGroupedColumns; } set { Set(ref showGroupedColumns, value, "ShowGroupedColumns"); } }
		[XtraSerializableProperty] public virtual bool ShowDetailButtons { get { return showDetailButtons; } set { Set(ref showDetailButtons, value, "ShowDetailButtons"); } }
		[XtraSerializableProperty] public virtual bool EnableAppearanceEvenRow { get { return enableAppearanceEvenRow; } set { Set(ref enableAppearanceEvenRow, value, "EnableAppearanceEvenRow"); } }
		[XtraSerializableProperty] public virtual bool EnableAppearanceOddRow { get { return enableAppearanceOddRow; } set { Set(ref enableAppearanceOddRow, value, "EnableAppearanceOddRow"); } }
		[XtraSerializableProperty] public virtual bool ShowBands { get { return showBands; } set { Set(ref showBands, value, "ShowBands"); } }
		[XtraSerializableProperty] public virtual bool AutoCalcPreviewLineCount { get { return autoCalcPreviewLineCount; } set { Set(ref autoCalcPreviewLineCount, value, "AutoCalcPreviewLineCount"); } }
		[XtraSerializableProperty] public virtual bool RowAutoHeight { get { return rowAutoHeight; } set { Set(ref rowAutoHeight, value, "RowAutoHeight"); } }
		[XtraSerializableProperty] public virtual NewItemRowPosition NewItemRowPosition { get { return newItemRowPosition; } set { Set(ref newItemRowPosition, value, "NewItemRowPosition"); } }
		[XtraSerializableProperty] public virtual GroupFooterShowMode GroupFooterShowMode { get { return groupFooterShowMode; } set { Set(ref groupFooterShowMode, value, "GroupFooterShowMode"); } }
		[XtraSerializableProperty] public virtual int PreviewLineCount { get { return previewLineCount; } set { Set(ref previewLineCount, value, "PreviewLineCount"); } }
		[XtraSerializableProperty] public virtual string GroupPanelText { get { return groupPanelText; } set { Set(ref groupPanelText, value, "GroupPanelText"); } }
	}
	public class GridOptionsSelection : ColumnViewOptionsSelection {
		bool invertSelection;
		[XtraSerializableProperty] public virtual bool InvertSelection { get { return invertSelection; } set { Set(ref invertSelection, value, "InvertSelection"); } }
	}
	public class GridOptionsNavigation : ColumnViewOptionsNavigation { }
	public class GridOptionsBehavior : ColumnViewOptionsBehavior {
		bool allowIncrementalSearch;
		[XtraSerializableProperty] public override bool AllowIncrementalSearch { get { return allowIncrementalSearch; } set { Set(ref allowIncrementalSearch, value, "AllowIncrementalSearch"); } }
	}
}
