// Stands in for the grid/printing library: master-detail rows of a grid view (detail views are clones of the
// level's template view, bound to the master row's child rows, and listed in GridControl.Views while open).
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;

namespace DevExpress.XtraGrid.Views.Grid {
	public partial class GridView {
		readonly Dictionary<int, Dictionary<int, BaseView>> details = new Dictionary<int, Dictionary<int, BaseView>>();

		public int GetRelationCount(int rowHandle) { return IsDataRow(rowHandle) ? GetRelationCountCore(rowHandle) : 0; }
		public string GetRelationName(int rowHandle, int relationIndex) {
			return ((DevExpress.Data.IDataControllerRelationSupport)this).GetRelationName(GetRelationNameCore(rowHandle, relationIndex), rowHandle, relationIndex);
		}
		public bool GetMasterRowExpanded(int rowHandle) { Dictionary<int, BaseView> d; return details.TryGetValue(rowHandle, out d) && d.Count > 0; }
		public bool GetMasterRowExpandedEx(int rowHandle, int relationIndex) { Dictionary<int, BaseView> d; return details.TryGetValue(rowHandle, out d) && d.ContainsKey(relationIndex); }
		public void SetMasterRowExpanded(int rowHandle, bool expand) { SetMasterRowExpandedEx(rowHandle, -1, expand); }
		public void SetMasterRowExpandedEx(int rowHandle, int relationIndex, bool expand) {
			if(!IsDataRow(rowHandle)) return;
			int count = GetRelationCount(rowHandle);
			if(relationIndex < 0) relationIndex = 0;
			if(relationIndex >= count) return;
			if(expand) {
				if(GetMasterRowExpandedEx(rowHandle, relationIndex)) return;
				if(!OptionsDetail.AllowExpandEmptyDetails && ((DevExpress.Data.IDataControllerRelationSupport)this).IsMasterRowEmpty(IsChildListEmpty(rowHandle, relationIndex), rowHandle, relationIndex)) return;
				if(!RaiseMasterRowChanging(rowHandle, relationIndex, true)) return;
				if(OptionsDetail.AllowOnlyOneMasterRowExpanded) foreach(int h in details.Keys.ToList()) if(h != rowHandle) CollapseDetails(h);
				Dictionary<int, BaseView> d;
				if(!details.TryGetValue(rowHandle, out d)) details[rowHandle] = d = new Dictionary<int, BaseView>();
				d.Clear();
				BaseView view = CreateDetailView(rowHandle, relationIndex);
				d[relationIndex] = view;
				if(GridControl != null) GridControl.Views.Add(view);
				RaiseMasterRowChanged(rowHandle, relationIndex, true);
			} else {
				if(!GetMasterRowExpanded(rowHandle)) return;
				if(!RaiseMasterRowChanging(rowHandle, relationIndex, false)) return;
				CollapseDetails(rowHandle);
				RaiseMasterRowChanged(rowHandle, relationIndex, false);
			}
			LayoutChanged();
		}
		bool IsChildListEmpty(int rowHandle, int relationIndex) { IList l = GetChildDataView(rowHandle, relationIndex); return l == null || l.Count == 0; }
		void CollapseDetails(int rowHandle) {
			Dictionary<int, BaseView> d;
			if(!details.TryGetValue(rowHandle, out d)) return;
			foreach(BaseView v in d.Values) {
				GridView gv = v as GridView;
				if(gv != null) gv.CollapseAllDetails();
				if(GridControl != null) GridControl.Views.Remove(v);
			}
			details.Remove(rowHandle);
		}
		public void CollapseAllDetails() { foreach(int h in details.Keys.ToList()) CollapseDetails(h); LayoutChanged(); }
		public void ExpandAllDetails() { for(int i = 0; i < DataRowCount; i++) SetMasterRowExpanded(i, true); }
		public BaseView GetDetailView(int rowHandle, int relationIndex) {
			Dictionary<int, BaseView> d; BaseView v;
			return details.TryGetValue(rowHandle, out d) && d.TryGetValue(relationIndex, out v) ? v : null;
		}
		public BaseView GetVisibleDetailView(int rowHandle) {
			Dictionary<int, BaseView> d;
			return details.TryGetValue(rowHandle, out d) ? d.Values.FirstOrDefault() : null;
		}
		// The height this view needs shown as a detail: its panels, rows, open details (each at most
		// DetailHeight high) and a spare row.
		internal int CalcDetailHeight() {
			int rowHeight = RowHeightFor(GridControl != null ? GridControl.Font : System.Windows.Forms.Control.DefaultFont);
			int height = (OptionsView.ShowGroupPanel ? rowHeight + 8 : 0) + (OptionsView.ShowColumnHeaders ? rowHeight : 0) + (OptionsView.ShowFooter ? rowHeight + 4 : 0) + rowHeight;
			for(int vi = 0; vi < RowCount; vi++) {
				int handle = GetVisibleRowHandle(vi);
				GridView detail = IsGroupRow(handle) ? null : GetVisibleDetailView(handle) as GridView;
				height += rowHeight + (detail == null ? 0 : Math.Min(DetailHeight > 0 ? DetailHeight : 350, detail.CalcDetailHeight()));
			}
			return height;
		}
		// A detail view: a copy of the level's template (or of this view's kind) bound to the child rows.
		internal BaseView CreateDetailView(int rowHandle, int relationIndex) {
			string caption;
			BaseView template = GetLevelDefault(rowHandle, relationIndex, out caption);
			var h = Handler<MasterRowGetLevelDefaultViewEventHandler>(masterRowGetLevelDefaultView);
			if(h != null) { var e = new MasterRowGetLevelDefaultViewEventArgs(rowHandle, relationIndex, template); h(this, e); template = e.DefaultView; }
			BaseView view = template == null ? new GridView() : template.CreateInstance();
			if(template != null) view.Assign(template, true);
			view.ParentView = this;
			view.SourceView = template;
			view.SourceRowHandle = rowHandle;
			view.LevelName = GetRelationNameCore(rowHandle, relationIndex);
			if(GridControl != null) view.SetGridControl(GridControl);
			ColumnView cv = view as ColumnView;
			if(cv != null) {
				if(template is ColumnView) {
					foreach(GridColumn c in ((ColumnView)template).Columns) {
						GridColumn copy = cv.CreateColumnInstance();
						// Only these column settings reach the copy. The library's detail clones
						// also keep the other column properties, such as column options, editors
						// and appearances.
						copy.FieldName = c.FieldName; copy.Caption = c.Caption; copy.Name = c.Name; copy.Width = c.Width;
						copy.DisplayFormat.FormatType = c.DisplayFormat.FormatType; copy.DisplayFormat.FormatString = c.DisplayFormat.FormatString;
						cv.Columns.Add(copy);
						copy.VisibleIndex = c.VisibleIndex;
						copy.SortOrder = c.SortOrder;
						copy.GroupIndex = c.GroupIndex;
						var band = c is BandedGrid.BandedGridColumn ? ((BandedGrid.BandedGridColumn)c).OwnerBand : null;
						if(band != null) ((BandedGrid.BandedGridColumn)copy).OwnerBand = ((BandedGrid.BandedGridView)cv).Bands[band.Index];
					}
				}
				cv.SetDataSourceCore(GetChildDataView(rowHandle, relationIndex), null);
			}
			return view;
		}
		public override void Assign(BaseView v, bool copyEvents) {
			base.Assign(v, copyEvents);
			GridView gv = v as GridView;
			if(gv == null) return;
			OptionsView.Assign(gv.OptionsView);
			OptionsPrint.Assign(gv.OptionsPrint);
			OptionsDetail.Assign(gv.OptionsDetail);
			OptionsMenu.Assign(gv.OptionsMenu);
			OptionsCustomization.Assign(gv.OptionsCustomization);
			// Of OptionsBehavior only Editable is copied here, while the library's Assign copies
			// the whole behavior option set.
			OptionsBehavior.Editable = gv.OptionsBehavior.Editable;
			ChildGridLevelName = gv.ChildGridLevelName;
			DetailHeight = gv.DetailHeight;
			Name = gv.Name;
			if(copyEvents) foreach(object key in EventKeys) Events.AddHandler(key, gv.Events[key]);
		}
		static IEnumerable<object> EventKeys {
			get {
				return new[] { customDrawCell, rowCellStyle, rowStyle, masterRowEmpty, masterRowExpanding, masterRowExpanded, masterRowCollapsing, masterRowCollapsed,
					masterRowGetLevelDefaultView, masterRowGetChildList, masterRowGetRelationName, masterRowGetRelationDisplayCaption, masterRowGetRelationCount,
					showGridMenu, gridMenuItemClick, calcPreviewText, showCustomizationForm, hideCustomizationForm };
			}
		}
	}
}
