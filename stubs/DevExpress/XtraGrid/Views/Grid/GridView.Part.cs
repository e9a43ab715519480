// Stands in for the grid/printing library: the stand-in part of the grid view (003 holds the other part):
// event keys, option sets, appearances, group rows, lookup and master-detail hooks.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using DevExpress.Data;
using DevExpress.Utils;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid.ViewInfo;

namespace DevExpress.XtraGrid.Views.Grid {
	public class GridViewAppearances {
		readonly Dictionary<string, AppearanceObject> items = new Dictionary<string, AppearanceObject>();
		AppearanceObject Get(string name) { AppearanceObject a; if(!items.TryGetValue(name, out a)) items[name] = a = new AppearanceObject(name); return a; }
		public AppearanceObject this[string name] { get { return Get(name); } }
		public AppearanceObject HeaderPanel { get { return Get("HeaderPanel"); } }
		public AppearanceObject FooterPanel { get { return Get("FooterPanel"); } }
		public AppearanceObject GroupFooter { get { return Get("GroupFooter"); } }
		public AppearanceObject GroupButton { get { return Get("GroupButton"); } }
		public AppearanceObject GroupRow { get { return Get("GroupRow"); } }
		public AppearanceObject GroupPanel { get { return Get("GroupPanel"); } }
		public AppearanceObject FilterCloseButton { get { return Get("FilterCloseButton"); } }
		public AppearanceObject ColumnFilterButton { get { return Get("ColumnFilterButton"); } }
		public AppearanceObject ColumnFilterButtonActive { get { return Get("ColumnFilterButtonActive"); } }
		public AppearanceObject Row { get { return Get("Row"); } }
		public AppearanceObject EvenRow { get { return Get("EvenRow"); } }
		public AppearanceObject OddRow { get { return Get("OddRow"); } }
		public AppearanceObject FocusedRow { get { return Get("FocusedRow"); } }
		public AppearanceObject FocusedCell { get { return Get("FocusedCell"); } }
		public AppearanceObject SelectedRow { get { return Get("SelectedRow"); } }
		public AppearanceObject HideSelectionRow { get { return Get("HideSelectionRow"); } }
		public AppearanceObject Preview { get { return Get("Preview"); } }
		public AppearanceObject Empty { get { return Get("Empty"); } }
		public AppearanceObject HorzLine { get { return Get("HorzLine"); } }
		public AppearanceObject VertLine { get { return Get("VertLine"); } }
		public AppearanceObject DetailTip { get { return Get("DetailTip"); } }
		public AppearanceObject FilterPanel { get { return Get("FilterPanel"); } }
		public AppearanceObject TopNewRow { get { return Get("TopNewRow"); } }
		public AppearanceObject ViewCaption { get { return Get("ViewCaption"); } }
	}
	public class GridViewScrollInfo {
		public bool HScrollVisible { get; set; }
		public bool VScrollVisible { get; set; }
		public DevExpress.XtraEditors.ScrollBarBase HScroll { get; set; }
		public DevExpress.XtraEditors.ScrollBarBase VScroll { get; set; }
	}

	public partial class GridView {
		static readonly object customDrawCell = new object(), customDrawRowFooterCell = new object(), customDrawFooterCell = new object(),
			customDrawRowPreview = new object(), customDrawGroupRow = new object(), customDrawRowFooter = new object(), customDrawFooter = new object(),
			groupLevelStyle = new object(), rowCellStyle = new object(), rowStyle = new object(), masterRowEmpty = new object(),
			masterRowExpanding = new object(), masterRowExpanded = new object(), masterRowCollapsing = new object(), masterRowCollapsed = new object(),
			masterRowGetLevelDefaultView = new object(), masterRowGetChildList = new object(), masterRowGetRelationName = new object(),
			masterRowGetRelationDisplayCaption = new object(), masterRowGetRelationCount = new object(), customRowCellEdit = new object(),
			leftCoordChanged = new object(), columnWidthChanged = new object(), topRowChanged = new object(), gridMenuItemClick = new object(),
			showGridMenu = new object(), calcRowHeight = new object(), customSummaryCalculate = new object(), customSummaryExists = new object(),
			calcPreviewText = new object(), measurePreviewHeight = new object(), groupRowExpanded = new object(), groupRowCollapsed = new object(),
			groupRowCollapsing = new object(), groupRowExpanding = new object(), showCustomizationForm = new object(),
			hideCustomizationForm = new object(), customColumnGroup = new object();
		int topRowIndex;
		bool firstMouseEnter;
		string extraFilterText = string.Empty, extraFilter = string.Empty;
		readonly MasterRowEmptyEventArgs isMasterRowEmptyEventArgs = new MasterRowEmptyEventArgs(0, 0, false);

		readonly GridOptionsView optionsView = new GridOptionsView();
		readonly GridOptionsPrint optionsPrint;
		readonly GridOptionsDetail optionsDetail = new GridOptionsDetail();
		readonly GridOptionsMenu optionsMenu = new GridOptionsMenu();
		readonly GridOptionsCustomization optionsCustomization;
		readonly GridOptionsHint optionsHint;
		readonly GridViewAppearances appearance = new GridViewAppearances();
		readonly GridViewAppearances appearancePrint = new GridViewAppearances();
		readonly GridViewScrollInfo scrollInfo = new GridViewScrollInfo();
		readonly GridViewInfo viewInfo;
		readonly GridGroupSummaryItemCollection groupSummary;
		readonly StyleFormatConditionCollection formatConditions = new StyleFormatConditionCollection();

		public GridView() {
			optionsPrint = CreateOptionsPrint();
			optionsCustomization = CreateOptionsCustomization();
			optionsHint = CreateOptionsHint();
			viewInfo = new GridViewInfo(this);
			groupSummary = new GridGroupSummaryItemCollection(this);
			FocusRectStyle = DrawFocusRectStyle.CellFocus;
			DetailHeight = 350;
			LevelIndent = -1;
			optionsView.Changed += (s, e) => LayoutChanged();
			optionsPrint.Changed += (s, e) => { };
		}
		public GridView(GridControl ownerGrid) : this() { if(ownerGrid != null) ownerGrid.AttachView(this); }
		protected virtual GridOptionsPrint CreateOptionsPrint() { return new GridOptionsPrint(); }
		protected virtual GridOptionsCustomization CreateOptionsCustomization() { return new GridOptionsCustomization(); }
		protected virtual GridOptionsHint CreateOptionsHint() { return new GridOptionsHint(); }

		public GridOptionsView OptionsView { get { return optionsView; } }
		public GridOptionsPrint OptionsPrint { get { return optionsPrint; } }
		public GridOptionsDetail OptionsDetail { get { return optionsDetail; } }
		public GridOptionsMenu OptionsMenu { get { return optionsMenu; } }
		public GridOptionsCustomization OptionsCustomization { get { return optionsCustomization; } }
		public GridOptionsHint OptionsHint { get { return optionsHint; } }
		public GridViewAppearances Appearance { get { return appearance; } }
		public GridViewAppearances AppearancePrint { get { return appearancePrint; } }
		public GridViewScrollInfo ScrollInfo { get { return scrollInfo; } }
		public GridViewInfo ViewInfo { get { return viewInfo; } }
		public GridGroupSummaryItemCollection GroupSummary { get { return groupSummary; } }
		public StyleFormatConditionCollection FormatConditions { get { return formatConditions; } }
		public DrawFocusRectStyle FocusRectStyle { get; set; }
		public string GroupPanelText { get { return OptionsView.GroupPanelText; } set { OptionsView.GroupPanelText = value; } }
		public string PreviewFieldName { get; set; }
		public int DetailHeight { get; set; }
		/// <summary>
		/// LevelIndent, GroupRowHeight, ColumnPanelRowHeight, FooterPanelHeight and PreviewIndent
		/// are only stored in this stub, and the drawing code never reads them. In DevExpress they
		/// set those indents and heights on screen.
		/// </summary>
		public int LevelIndent { get; set; }
		public int RowHeight { get; set; }
		public int GroupRowHeight { get; set; }
		public int ColumnPanelRowHeight { get; set; }
		public int FooterPanelHeight { get; set; }
		public int PreviewIndent { get; set; }
		public int HorzScrollStep { get; set; }
		public ScrollVisibility HorzScrollVisibility { get; set; }
		public ScrollVisibility VertScrollVisibility { get; set; }
		public ShowButtonModeEnum ShowButtonMode { get; set; }
		/// <summary>
		/// GroupFormat is stored but never applied here. GetGroupRowDisplayText always builds
		/// "caption: value" plus the summary text, whereas DevExpress formats group rows through
		/// this pattern.
		/// </summary>
		public string GroupFormat { get; set; }
		public System.Drawing.Rectangle CustomizationFormBounds { get; set; }
		public string ChildGridLevelName { get; set; }
		public GroupFooterShowMode GroupFooterShowMode { get { return OptionsView.GroupFooterShowMode; } set { OptionsView.GroupFooterShowMode = value; } }
		public DevExpress.Utils.ViewStyleCollection PrintStyles { get; } = new DevExpress.Utils.ViewStyleCollection();
		public DevExpress.Utils.ElementStyleNames ViewStyles { get; } = new DevExpress.Utils.ElementStyleNames();
		public bool SynchronizeClones { get; set; }

		#region lookup
		public DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit LookUpOwner { get; internal set; }
		public GridColumn LookUpDisplayColumn { get { return LookUpOwner == null ? null : Columns.ColumnByFieldName(LookUpOwner.DisplayMember); } }
		public bool WorkAsLookup { get { return LookUpOwner != null; } }
		#endregion

		#region layout hooks used by 003
		protected internal void SetLayoutDirty() { viewInfo.IsReady = false; Invalidate(); }
		protected internal void UpdateScrollBars() { if(GridControl != null) GridControl.UpdateScrollBar(); }
		protected internal void InvalidateFooter() { Invalidate(); }
		protected internal void LayoutChangedSynchronized() { LayoutChanged(); }
		protected internal void UpdateBorderAppearance(AppearanceObject appearance) { }
		#endregion

		#region raising the event-key events
		protected TDelegate Handler<TDelegate>(object key) where TDelegate : class { return Events[key] as TDelegate; }
		protected internal string RaiseGetRelationName(MasterRowGetRelationNameEventArgs e) {
			var h = Handler<MasterRowGetRelationNameEventHandler>(masterRowGetRelationName); if(h != null) h(this, e); return e.RelationName;
		}
		protected internal string RaiseGetRelationDisplayCaption(MasterRowGetRelationNameEventArgs e) {
			var h = Handler<MasterRowGetRelationNameEventHandler>(masterRowGetRelationDisplayCaption); if(h != null) h(this, e); return e.RelationName;
		}
		protected internal void RaiseMasterRowEmpty(MasterRowEmptyEventArgs e) {
			var h = Handler<MasterRowEmptyEventHandler>(masterRowEmpty); if(h != null) h(this, e);
		}
		internal void RaiseShowGridMenu(GridMenuEventArgs e) { var h = Handler<GridMenuEventHandler>(showGridMenu); if(h != null) h(this, e); }
		internal void RaiseGridMenuItemClick(GridMenuItemClickEventArgs e) { var h = Handler<GridMenuItemClickEventHandler>(gridMenuItemClick); if(h != null) h(this, e); }
		internal string RaiseCalcPreviewText(int rowHandle) {
			string text = string.IsNullOrEmpty(PreviewFieldName) ? string.Empty : GetRowCellDisplayText(rowHandle, PreviewFieldName);
			var e = new CalcPreviewTextEventArgs(GetDataSourceRowIndex(rowHandle), rowHandle, text);
			var h = Handler<CalcPreviewTextEventHandler>(calcPreviewText); if(h != null) h(this, e);
			return e.PreviewText;
		}
		internal void RaiseCustomDrawCell(RowCellCustomDrawEventArgs e) { var h = Handler<RowCellCustomDrawEventHandler>(customDrawCell); if(h != null) h(this, e); }
		internal void RaiseRowCellStyle(RowCellStyleEventArgs e) { var h = Handler<RowCellStyleEventHandler>(rowCellStyle); if(h != null) h(this, e); }
		internal void RaiseRowStyle(RowStyleEventArgs e) { var h = Handler<RowStyleEventHandler>(rowStyle); if(h != null) h(this, e); }
		internal void RaiseTopRowChanged() { var h = Handler<EventHandler>(topRowChanged); if(h != null) h(this, EventArgs.Empty); }
		internal void RaiseColumnWidthChanged(GridColumn c) { var h = Handler<ColumnEventHandler>(columnWidthChanged); if(h != null) h(this, new ColumnEventArgs(c)); }
		internal void RaiseShowCustomizationForm() { var h = Handler<EventHandler>(showCustomizationForm); if(h != null) h(this, EventArgs.Empty); }
		internal void RaiseHideCustomizationForm() { var h = Handler<EventHandler>(hideCustomizationForm); if(h != null) h(this, EventArgs.Empty); }
		internal bool RaiseGroupRowChanging(int rowHandle, bool expanding) {
			var e = new RowAllowEventArgs(rowHandle, true);
			var h = Handler<RowAllowEventHandler>(expanding ? groupRowExpanding : groupRowCollapsing); if(h != null) h(this, e);
			return e.Allow;
		}
		internal void RaiseGroupRowChanged(int rowHandle, bool expanded) {
			var h = Handler<RowEventHandler>(expanded ? groupRowExpanded : groupRowCollapsed); if(h != null) h(this, new RowEventArgs(rowHandle));
		}
		internal bool RaiseMasterRowChanging(int rowHandle, int relationIndex, bool expanding) {
			var e = new MasterRowCanExpandEventArgs(rowHandle, relationIndex, true);
			var h = Handler<MasterRowCanExpandEventHandler>(expanding ? masterRowExpanding : masterRowCollapsing); if(h != null) h(this, e);
			return e.Allow;
		}
		internal void RaiseMasterRowChanged(int rowHandle, int relationIndex, bool expanded) {
			var h = Handler<CustomMasterRowEventHandler>(expanded ? masterRowExpanded : masterRowCollapsed); if(h != null) h(this, new CustomMasterRowEventArgs(rowHandle, relationIndex));
		}
		#endregion

		#region groups
		public void ExpandAllGroups() { DataController.SetAllGroupsExpanded(true); LayoutChanged(); }
		public void CollapseAllGroups() { DataController.SetAllGroupsExpanded(false); LayoutChanged(); }
		public bool GetRowExpanded(int rowHandle) { GroupRowInfo g = DataController.GetGroup(rowHandle); return g != null && g.Expanded; }
		public void SetRowExpanded(int rowHandle, bool expanded) { SetRowExpanded(rowHandle, expanded, false); }
		public void SetRowExpanded(int rowHandle, bool expanded, bool recursive) {
			if(!IsGroupRow(rowHandle) || GetRowExpanded(rowHandle) == expanded) return;
			if(!RaiseGroupRowChanging(rowHandle, expanded)) return;
			DataController.SetGroupExpanded(rowHandle, expanded, recursive);
			RaiseGroupRowChanged(rowHandle, expanded);
			LayoutChanged();
		}
		public int GetRowLevel(int rowHandle) { GroupRowInfo g = DataController.GetGroup(rowHandle); return g != null ? g.Level : GroupCount; }
		public object GetGroupRowValue(int rowHandle) { GroupRowInfo g = DataController.GetGroup(rowHandle); return g == null ? null : g.Value; }
		public string GetGroupRowDisplayText(int rowHandle) {
			GroupRowInfo g = DataController.GetGroup(rowHandle);
			if(g == null) return string.Empty;
			GridColumn c = Columns.ColumnByFieldName(g.FieldName);
			string value = c == null ? Convert.ToString(g.Value) : c.DisplayFormat.GetDisplayText(g.Value);
			if(c != null && g.Value is DateTime) {
				if(c.GroupInterval == ColumnGroupInterval.DateMonth) value = ((DateTime)g.Value).ToString("MMMM yyyy");
				else if(c.GroupInterval == ColumnGroupInterval.DateYear) value = ((DateTime)g.Value).ToString("yyyy");
				else if(c.GroupInterval == ColumnGroupInterval.Date) value = ((DateTime)g.Value).ToShortDateString();
			}
			// The caption, value and summary are joined in a fixed order. This ignores
			// GroupFormat, which DevExpress uses to lay out group row text.
			string text = (c == null ? g.FieldName : c.GetTextCaption()) + ": " + value;
			string summary = GetGroupSummaryText(rowHandle);
			return summary.Length > 0 ? text + " " + summary : text;
		}
		public int GetChildRowCount(int rowHandle) { GroupRowInfo g = DataController.GetGroup(rowHandle); return g == null ? 0 : g.ChildCount; }
		public int GetDataRowHandleByGroupRowHandle(int rowHandle) { GroupRowInfo g = DataController.GetGroup(rowHandle); return g == null ? rowHandle : g.ChildStart; }
		internal string GetGroupSummaryText(int groupHandle) {
			var parts = new List<string>();
			foreach(GridGroupSummaryItem item in groupSummary) {
				object v = CalcSummary(item.SummaryType, item.FieldName, DataController.GetChildRows(groupHandle));
				parts.Add(item.GetDisplayText(v));
			}
			return parts.Count == 0 ? string.Empty : "(" + string.Join(", ", parts) + ")";
		}
		#endregion

		#region summaries
		internal object CalcSummary(SummaryItemType type, string fieldName, IEnumerable<int> handles) {
			var values = new List<object>();
			int count = 0;
			foreach(int h in handles) { count++; object v = GetRowCellValue(h, fieldName); if(v != null && !(v is DBNull)) values.Add(v); }
			switch(type) {
				case SummaryItemType.Count: return count;
				case SummaryItemType.Sum: return values.Count == 0 ? (object)0m : values.Sum(v => ToDecimal(v));
				case SummaryItemType.Average: return values.Count == 0 ? null : (object)(values.Sum(v => ToDecimal(v)) / values.Count);
				case SummaryItemType.Min: return values.Count == 0 ? null : values.OrderBy(v => v, Comparer<object>.Create(DataController.CompareValues)).First();
				case SummaryItemType.Max: return values.Count == 0 ? null : values.OrderBy(v => v, Comparer<object>.Create(DataController.CompareValues)).Last();
				// Custom summaries here raise CustomSummaryCalculate only once, with empty
				// arguments, and return whatever TotalValue the handler sets. DevExpress raises it
				// in start, per-row calculate and finalize stages, passing each row's value.
				case SummaryItemType.Custom: {
					var e = new CustomSummaryEventArgs();
					var h = Handler<CustomSummaryEventHandler>(customSummaryCalculate); if(h != null) h(this, e);
					return e.TotalValue;
				}
				default: return null;
			}
		}
		static decimal ToDecimal(object v) { try { return Convert.ToDecimal(v); } catch { return 0m; } }
		IEnumerable<int> AllDataRows() { for(int i = 0; i < DataRowCount; i++) yield return i; }
		public object GetColumnSummaryValue(GridColumn column) {
			if(column == null || column.SummaryItem.SummaryType == SummaryItemType.None) return null;
			object v = CalcSummary(column.SummaryItem.SummaryType, string.IsNullOrEmpty(column.SummaryItem.FieldName) ? column.FieldName : column.SummaryItem.FieldName, AllDataRows());
			column.SummaryItem.SummaryValue = v;
			return v;
		}
		public string GetColumnSummaryText(GridColumn column) {
			object v = GetColumnSummaryValue(column);
			return v == null ? string.Empty : column.SummaryItem.GetDisplayText(v);
		}
		#endregion

		#region master-detail
		protected internal BaseView GetLevelDefault(int controllerRow, int relationIndex, out string caption) {
			caption = GetRelationNameCore(controllerRow, relationIndex);
			return GridControl == null ? null : GridControl.GetLevelDefaultView(this, caption);
		}
		/// <summary>
		/// Child lists come only from DataRowView rows and their DataTable child relations, and any
		/// other row type gives null. DevExpress also takes relations from other data sources, for
		/// example lists that implement its relation interfaces.
		/// </summary>
		protected internal IList GetChildDataView(int controllerRow, int relationIndex) {
			DataRowView rv = GetRow(controllerRow) as DataRowView;
			// When the row is not a DataRowView, this returns null before MasterRowGetChildList is
			// raised, so the event never fires for such rows in this stub.
			if(rv == null) return null;
			DataRelationCollection rels = rv.Row.Table.ChildRelations;
			if(relationIndex < 0 || relationIndex >= rels.Count) return null;
			IList list = rv.CreateChildView(rels[relationIndex]);
			var h = Handler<MasterRowGetChildListEventHandler>(masterRowGetChildList);
			if(h != null) { var e = new MasterRowGetChildListEventArgs(controllerRow, relationIndex, list); h(this, e); list = e.ChildList; }
			return list;
		}
		internal string GetRelationNameCore(int controllerRow, int relationIndex) {
			DataRowView rv = GetRow(controllerRow) as DataRowView;
			if(rv == null) return string.Empty;
			DataRelationCollection rels = rv.Row.Table.ChildRelations;
			return relationIndex >= 0 && relationIndex < rels.Count ? rels[relationIndex].RelationName : string.Empty;
		}
		/// <summary>
		/// The relation count comes from the DataTable's child relations, or 0 for any other row
		/// type. That count is then passed through the view's
		/// IDataControllerRelationSupport.GetRelationCount.
		/// </summary>
		internal int GetRelationCountCore(int controllerRow) {
			DataRowView rv = GetRow(controllerRow) as DataRowView;
			int count = rv == null ? 0 : rv.Row.Table.ChildRelations.Count;
			return ((DevExpress.Data.IDataControllerRelationSupport)this).GetRelationCount(count, controllerRow);
		}
		#endregion
	}
}
namespace DevExpress.XtraGrid.Views.Base {
	public enum ScrollVisibility { Never, Always, Auto }
	public enum ShowButtonModeEnum { Default, ShowAlways, ShowForFocusedCell, ShowForFocusedRow, ShowOnlyInEditor }
}
