// Stands in for the grid/printing library: the grid's popup menus.
using DevExpress.Utils.Menu;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Grid;

namespace DevExpress.XtraGrid.Menu {
	public class GridViewMenu : DXPopupMenu {
		public GridViewMenu(GridView view) { View = view; }
		public GridView View { get; private set; }
	}
	public class GridViewColumnMenu : GridViewMenu {
		public GridViewColumnMenu(GridView view, GridColumn column) : base(view) { Column = column; }
		public GridColumn Column { get; private set; }
	}
}
