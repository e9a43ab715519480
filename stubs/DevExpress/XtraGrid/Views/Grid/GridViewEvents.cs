// Stands in for the grid/printing library: event delegates and arguments of grid views.
using System;
using System.Collections;
using System.Drawing;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;

namespace DevExpress.XtraGrid.Views.Grid {
	/// <summary>
	/// Only the row handle and column are carried here. The library's arguments also expose the
	/// footer cell's Info and Appearance.
	/// </summary>
	public class FooterCellCustomDrawEventArgs : CustomDrawEventArgs {
		public FooterCellCustomDrawEventArgs(Graphics graphics, Rectangle bounds, int rowHandle, GridColumn column) : base(graphics, bounds) { RowHandle = rowHandle; Column = column; }
		public int RowHandle { get; private set; }
		public GridColumn Column { get; private set; }
	}
	public delegate void FooterCellCustomDrawEventHandler(object sender, FooterCellCustomDrawEventArgs e);
	public class GroupLevelStyleEventArgs : EventArgs {
		public int Level { get; set; }
		public DevExpress.Utils.AppearanceObject LevelAppearance { get; set; }
	}
	public delegate void GroupLevelStyleEventHandler(object sender, GroupLevelStyleEventArgs e);
	public class RowCellStyleEventArgs : EventArgs {
		public RowCellStyleEventArgs(int rowHandle, GridColumn column, DevExpress.Utils.AppearanceObject appearance) { RowHandle = rowHandle; Column = column; Appearance = appearance; }
		public int RowHandle { get; private set; }
		public GridColumn Column { get; private set; }
		public DevExpress.Utils.AppearanceObject Appearance { get; private set; }
	}
	public delegate void RowCellStyleEventHandler(object sender, RowCellStyleEventArgs e);
	public class RowStyleEventArgs : EventArgs {
		public RowStyleEventArgs(int rowHandle, DevExpress.Utils.AppearanceObject appearance) { RowHandle = rowHandle; Appearance = appearance; }
		public int RowHandle { get; private set; }
		public DevExpress.Utils.AppearanceObject Appearance { get; private set; }
	}
	public delegate void RowStyleEventHandler(object sender, RowStyleEventArgs e);
	public class MasterRowEmptyEventArgs : EventArgs {
		internal int rowHandle, relationIndex;
		internal bool isEmpty;
		public MasterRowEmptyEventArgs(int rowHandle, int relationIndex, bool isEmpty) { this.rowHandle = rowHandle; this.relationIndex = relationIndex; this.isEmpty = isEmpty; }
		public int RowHandle { get { return rowHandle; } }
		public int RelationIndex { get { return relationIndex; } }
		public bool IsEmpty { get { return isEmpty; } set { isEmpty = value; } }
	}
	public delegate void MasterRowEmptyEventHandler(object sender, MasterRowEmptyEventArgs e);
	public class CustomMasterRowEventArgs : EventArgs {
		public CustomMasterRowEventArgs(int rowHandle, int relationIndex) { RowHandle = rowHandle; RelationIndex = relationIndex; }
		public int RowHandle { get; private set; }
		public int RelationIndex { get; private set; }
	}
	public delegate void CustomMasterRowEventHandler(object sender, CustomMasterRowEventArgs e);
	public class MasterRowCanExpandEventArgs : CustomMasterRowEventArgs {
		public MasterRowCanExpandEventArgs(int rowHandle, int relationIndex, bool allow) : base(rowHandle, relationIndex) { Allow = allow; }
		public bool Allow { get; set; }
	}
	public delegate void MasterRowCanExpandEventHandler(object sender, MasterRowCanExpandEventArgs e);
	public class MasterRowGetLevelDefaultViewEventArgs : CustomMasterRowEventArgs {
		public MasterRowGetLevelDefaultViewEventArgs(int rowHandle, int relationIndex, BaseView defaultView) : base(rowHandle, relationIndex) { DefaultView = defaultView; }
		public BaseView DefaultView { get; set; }
	}
	public delegate void MasterRowGetLevelDefaultViewEventHandler(object sender, MasterRowGetLevelDefaultViewEventArgs e);
	public class MasterRowGetChildListEventArgs : CustomMasterRowEventArgs {
		public MasterRowGetChildListEventArgs(int rowHandle, int relationIndex, IList childList) : base(rowHandle, relationIndex) { ChildList = childList; }
		public IList ChildList { get; set; }
	}
	public delegate void MasterRowGetChildListEventHandler(object sender, MasterRowGetChildListEventArgs e);
	public class MasterRowGetRelationNameEventArgs : CustomMasterRowEventArgs {
		public MasterRowGetRelationNameEventArgs(int rowHandle, int relationIndex, string name) : base(rowHandle, relationIndex) { RelationName = name; }
		public string RelationName { get; set; }
	}
	public delegate void MasterRowGetRelationNameEventHandler(object sender, MasterRowGetRelationNameEventArgs e);
	public class MasterRowGetRelationCountEventArgs : EventArgs {
		public MasterRowGetRelationCountEventArgs(int rowHandle, int relationCount) { RowHandle = rowHandle; RelationCount = relationCount; }
		public int RowHandle { get; private set; }
		public int RelationCount { get; set; }
	}
	public delegate void MasterRowGetRelationCountEventHandler(object sender, MasterRowGetRelationCountEventArgs e);
	public class CustomRowCellEditEventArgs : EventArgs {
		public CustomRowCellEditEventArgs(int rowHandle, GridColumn column, DevExpress.XtraEditors.Repository.RepositoryItem item) { RowHandle = rowHandle; Column = column; RepositoryItem = item; }
		public int RowHandle { get; private set; }
		public GridColumn Column { get; private set; }
		public DevExpress.XtraEditors.Repository.RepositoryItem RepositoryItem { get; set; }
	}
	public delegate void CustomRowCellEditEventHandler(object sender, CustomRowCellEditEventArgs e);
	public class GridMenuItemClickEventArgs : EventArgs {
		public GridMenuItemClickEventArgs(GridColumn column, DevExpress.Utils.Menu.DXMenuItem item) { Column = column; Item = item; }
		public GridColumn Column { get; private set; }
		public DevExpress.Utils.Menu.DXMenuItem Item { get; private set; }
		public bool Handled { get; set; }
	}
	public delegate void GridMenuItemClickEventHandler(object sender, GridMenuItemClickEventArgs e);
	public class GridMenuEventArgs : EventArgs {
		public GridMenuEventArgs(DevExpress.XtraGrid.Menu.GridViewMenu menu) { Menu = menu; Allow = true; }
		public DevExpress.XtraGrid.Menu.GridViewMenu Menu { get; private set; }
		public bool Allow { get; set; }
	}
	public delegate void GridMenuEventHandler(object sender, GridMenuEventArgs e);
	public class RowHeightEventArgs : RowEventArgs {
		public RowHeightEventArgs(int rowHandle, int rowHeight) : base(rowHandle) { RowHeight = rowHeight; }
		public int RowHeight { get; set; }
	}
	public delegate void RowHeightEventHandler(object sender, RowHeightEventArgs e);
	public class CalcPreviewTextEventArgs : EventArgs {
		public CalcPreviewTextEventArgs(int dataSourceRowIndex, int rowHandle, string previewText) { DataSourceRowIndex = dataSourceRowIndex; RowHandle = rowHandle; PreviewText = previewText; }
		public int DataSourceRowIndex { get; private set; }
		public int RowHandle { get; private set; }
		public string PreviewText { get; set; }
	}
	public delegate void CalcPreviewTextEventHandler(object sender, CalcPreviewTextEventArgs e);
}
