// Stands in for the grid/printing library: grid accessibility objects (shapes only).
using DevExpress.Accessibility;
using DevExpress.XtraGrid.Views.Grid;

namespace DevExpress.XtraGrid.Accessibility {
	/// <summary>
	/// Accessibility shapes that only hold the view and row handle they are given.
	/// </summary>
	public class GridViewAccessibleObject : BaseAccessible {
		public GridViewAccessibleObject(GridView view) { View = view; }
		public GridView View { get; private set; }
	}
	public class GridAccessibleDataRow : IAccessibleGridRow {
		public GridAccessibleDataRow(GridView view, int rowHandle) { View = view; RowHandle = rowHandle; }
		public GridView View { get; private set; }
		public int RowHandle { get; private set; }
	}
	public class GridAccessibleGroupRow : GridAccessibleDataRow {
		public GridAccessibleGroupRow(GridView view, int rowHandle) : base(view, rowHandle) { }
	}
}
