// Stands in for the grid/printing library: the laid-out rows of a grid view.
using System.Collections;
using System.Drawing;
using DevExpress.XtraGrid.Views.Base;

namespace DevExpress.XtraGrid.Views.Grid.ViewInfo {
	public class GridRowInfo {
		public GridRowInfo(int rowHandle, int visibleIndex, Rectangle bounds, bool isGroupRow, int level) { RowHandle = rowHandle; VisibleIndex = visibleIndex; Bounds = bounds; IsGroupRow = isGroupRow; Level = level; }
		public int RowHandle { get; private set; }
		public int VisibleIndex { get; private set; }
		public Rectangle Bounds { get; set; }
		public bool IsGroupRow { get; private set; }
		public int Level { get; private set; }
	}
	public class GridRowInfoCollection : CollectionBase {
		public GridRowInfo this[int index] { get { return (GridRowInfo)List[index]; } }
		public int Add(GridRowInfo info) { return List.Add(info); }
		public GridRowInfo GetInfo(int x, int y) {
			foreach(GridRowInfo ri in List) if(ri.Bounds.Contains(x, y)) return ri;
			return null;
		}
		public GridRowInfo GetInfoByHandle(int rowHandle) {
			foreach(GridRowInfo ri in List) if(ri.RowHandle == rowHandle) return ri;
			return null;
		}
		public GridRowInfo GetFirstScrollableRow(BaseView view) { return Count > 0 ? this[0] : null; }
	}
	public class GridViewRects {
		public Rectangle Bounds { get; set; }
		public Rectangle GroupPanel { get; set; }
		public Rectangle ColumnPanel { get; set; }
		public Rectangle Rows { get; set; }
		public Rectangle Footer { get; set; }
		public Rectangle IndicatorWidth { get; set; }
	}
	public class GridFooterInfo {
		public bool IsDirty { get; private set; }
		public void SetDirty() { IsDirty = true; }
		internal void Clear() { IsDirty = false; }
	}
	public class GridViewInfo {
		readonly GridView view;
		readonly GridRowInfoCollection rowsInfo = new GridRowInfoCollection();
		readonly GridViewRects viewRects = new GridViewRects();
		readonly GridFooterInfo footerInfo = new GridFooterInfo();
		public GridViewInfo(GridView view) { this.view = view; }
		public GridView View { get { return view; } }
		public bool IsReady { get; set; }
		public GridRowInfoCollection RowsInfo { get { return rowsInfo; } }
		public GridViewRects ViewRects { get { return viewRects; } }
		public GridFooterInfo FooterInfo { get { return footerInfo; } }
		public int RowHeight { get; set; }
		public int ColumnHeight { get; set; }
		/// <summary>
		/// The new top index is ignored and only IsReady drops to false, so no rows are laid out
		/// again. The library recalculates the visible rows from that index.
		/// </summary>
		public void UpdateRowIndexes(int newTopRowIndex) { IsReady = false; }
		internal void Clear() { rowsInfo.Clear(); }
	}
}
