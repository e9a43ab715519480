// Stands in for the grid/printing library: event delegates and arguments of column views.
using System;
using System.Drawing;
using DevExpress.XtraGrid.Columns;

namespace DevExpress.XtraGrid.Views.Base {
	public class RowEventArgs : EventArgs {
		public RowEventArgs(int rowHandle) { RowHandle = rowHandle; }
		public int RowHandle { get; private set; }
	}
	public delegate void RowEventHandler(object sender, RowEventArgs e);
	public class RowAllowEventArgs : RowEventArgs {
		public RowAllowEventArgs(int rowHandle, bool allow) : base(rowHandle) { Allow = allow; }
		public bool Allow { get; set; }
	}
	public delegate void RowAllowEventHandler(object sender, RowAllowEventArgs e);
	public class RowObjectEventArgs : RowEventArgs {
		public RowObjectEventArgs(int rowHandle, object row) : base(rowHandle) { Row = row; }
		public object Row { get; private set; }
	}
	public delegate void RowObjectEventHandler(object sender, RowObjectEventArgs e);
	public class InitNewRowEventArgs : RowEventArgs {
		public InitNewRowEventArgs(int rowHandle) : base(rowHandle) { }
	}
	public delegate void InitNewRowEventHandler(object sender, InitNewRowEventArgs e);
	public class ValidateRowEventArgs : RowObjectEventArgs {
		public ValidateRowEventArgs(int rowHandle, object row) : base(rowHandle, row) { Valid = true; ErrorText = string.Empty; }
		public bool Valid { get; set; }
		public string ErrorText { get; set; }
	}
	public delegate void ValidateRowEventHandler(object sender, ValidateRowEventArgs e);
	public class ColumnEventArgs : EventArgs {
		public ColumnEventArgs(GridColumn column) { Column = column; }
		public GridColumn Column { get; private set; }
	}
	public delegate void ColumnEventHandler(object sender, ColumnEventArgs e);
	public class FocusedRowChangedEventArgs : EventArgs {
		public FocusedRowChangedEventArgs(int prevFocusedRowHandle, int focusedRowHandle) { PrevFocusedRowHandle = prevFocusedRowHandle; FocusedRowHandle = focusedRowHandle; }
		public int PrevFocusedRowHandle { get; private set; }
		public int FocusedRowHandle { get; private set; }
	}
	public delegate void FocusedRowChangedEventHandler(object sender, FocusedRowChangedEventArgs e);
	public class FocusedColumnChangedEventArgs : EventArgs {
		public FocusedColumnChangedEventArgs(GridColumn prevFocusedColumn, GridColumn focusedColumn) { PrevFocusedColumn = prevFocusedColumn; FocusedColumn = focusedColumn; }
		public GridColumn PrevFocusedColumn { get; private set; }
		public GridColumn FocusedColumn { get; private set; }
	}
	public delegate void FocusedColumnChangedEventHandler(object sender, FocusedColumnChangedEventArgs e);
	public class CellValueChangedEventArgs : EventArgs {
		public CellValueChangedEventArgs(int rowHandle, GridColumn column, object value) { RowHandle = rowHandle; Column = column; Value = value; }
		public int RowHandle { get; private set; }
		public GridColumn Column { get; private set; }
		public object Value { get; private set; }
	}
	public delegate void CellValueChangedEventHandler(object sender, CellValueChangedEventArgs e);
	public class CustomDrawEventArgs : EventArgs {
		public CustomDrawEventArgs(Graphics graphics, Rectangle bounds) { Graphics = graphics; Bounds = bounds; }
		public Graphics Graphics { get; private set; }
		public Rectangle Bounds { get; private set; }
		public bool Handled { get; set; }
	}
	public class RowCellCustomDrawEventArgs : CustomDrawEventArgs {
		/// <summary>
		/// Appearance starts as a new, empty AppearanceObject here, while the library hands the
		/// handler the appearance the cell is painted with.
		/// </summary>
		public RowCellCustomDrawEventArgs(Graphics graphics, Rectangle bounds, int rowHandle, GridColumn column, object cellValue, string displayText)
			: base(graphics, bounds) { RowHandle = rowHandle; Column = column; CellValue = cellValue; DisplayText = displayText; Appearance = new DevExpress.Utils.AppearanceObject(); }
		public int RowHandle { get; private set; }
		public GridColumn Column { get; private set; }
		public object CellValue { get; private set; }
		public string DisplayText { get; set; }
		public DevExpress.Utils.AppearanceObject Appearance { get; private set; }
	}
	public delegate void RowCellCustomDrawEventHandler(object sender, RowCellCustomDrawEventArgs e);
	public class RowObjectCustomDrawEventArgs : CustomDrawEventArgs {
		public RowObjectCustomDrawEventArgs(Graphics graphics, Rectangle bounds, int rowHandle) : base(graphics, bounds) { RowHandle = rowHandle; }
		public int RowHandle { get; private set; }
	}
	public delegate void RowObjectCustomDrawEventHandler(object sender, RowObjectCustomDrawEventArgs e);
	public class CustomColumnSortEventArgs : EventArgs {
		public GridColumn Column { get; set; }
		public object Value1 { get; set; }
		public object Value2 { get; set; }
		public int Result { get; set; }
		public bool Handled { get; set; }
	}
	public delegate void CustomColumnSortEventHandler(object sender, CustomColumnSortEventArgs e);
}
