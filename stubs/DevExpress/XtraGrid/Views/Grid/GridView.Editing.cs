// Stands in for the grid/printing library: in-place editing of grid cells (a TextBox over the cell, check boxes
// toggle on click); the edited value is posted to the row and the row edit is ended by UpdateCurrentRow.
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraGrid.Columns;

namespace DevExpress.XtraGrid.Views.Grid {
	public partial class GridView {
		TextBox activeEditor;
		int editorRow;
		GridColumn editorColumn;
		public bool IsEditing { get { return activeEditor != null; } }
		public object EditingValue { get { return activeEditor == null ? null : activeEditor.Text; } }
		public Control ActiveEditor { get { return activeEditor; } }
		bool CanEdit(GridColumn column) {
			return Editable && column != null && column.OptionsColumn.AllowEdit && !column.OptionsColumn.ReadOnly && !OptionsBehavior.ReadOnly;
		}
		internal Rectangle CellBounds(int rowHandle, GridColumn column) {
			var ri = viewInfo.RowsInfo.GetInfoByHandle(rowHandle);
			Rectangle hr;
			if(ri == null || !headerRects.TryGetValue(column, out hr)) return Rectangle.Empty;
			return new Rectangle(hr.X, ri.Bounds.Y, hr.Width, viewInfo.RowHeight);
		}
		public override void ShowEditor() {
			GridColumn column = FocusedColumn;
			if(!CanEdit(column) || !IsDataRow(FocusedRowHandle) || GridControl == null) return;
			object value = GetRowCellValue(FocusedRowHandle, column);
			// Boolean cells are flipped at once and no editor opens. The library opens a check
			// editor in the cell instead.
			if(value is bool || column.ColumnType == typeof(bool)) {
				SetRowCellValue(FocusedRowHandle, column, !(value is bool && (bool)value));
				return;
			}
			Rectangle r = CellBounds(FocusedRowHandle, column);
			if(r.IsEmpty) return;
			HideEditor();
			activeEditor = new TextBox { Bounds = r, Text = Convert.ToString(value), BorderStyle = System.Windows.Forms.BorderStyle.None };
			editorRow = FocusedRowHandle;
			editorColumn = column;
			activeEditor.KeyDown += (s, e) => {
				if(e.KeyCode == Keys.Enter) { PostEditor(); HideEditor(); e.Handled = true; }
				else if(e.KeyCode == Keys.Escape) { HideEditor(); e.Handled = true; }
			};
			activeEditor.Leave += (s, e) => { PostEditor(); HideEditor(); };
			GridControl.Controls.Add(activeEditor);
			activeEditor.Focus();
			activeEditor.SelectAll();
		}
		public override bool PostEditor() {
			if(activeEditor == null) return true;
			object value = activeEditor.Text;
			Type type = editorColumn.ColumnType;
			if(value as string == string.Empty && type != typeof(string)) value = DBNull.Value;
			else if(type != typeof(object) && type != typeof(string)) {
				// Text that cannot be converted makes PostEditor return false without raising
				// ValidatingEditor or InvalidValueException, which the library raises before it
				// refuses the value.
				try { value = Convert.ChangeType(value, Nullable.GetUnderlyingType(type) ?? type); } catch(FormatException) { return false; } catch(InvalidCastException) { return false; }
			}
			SetRowCellValue(editorRow, editorColumn, value);
			return true;
		}
		public override void HideEditor() {
			if(activeEditor == null) return;
			TextBox e = activeEditor;
			activeEditor = null;
			if(e.Parent != null) e.Parent.Controls.Remove(e);
			e.Dispose();
		}
		public override void CloseEditor() { PostEditor(); HideEditor(); }
		public override bool UpdateCurrentRow() { CloseEditor(); return base.UpdateCurrentRow(); }
		protected internal override void OnMouseDoubleClickCore(MouseEventArgs e) {
			var ri = viewInfo.RowsInfo.GetInfo(e.X, e.Y);
			if(ri != null && !ri.IsGroupRow) ShowEditor();
		}
	}
}
