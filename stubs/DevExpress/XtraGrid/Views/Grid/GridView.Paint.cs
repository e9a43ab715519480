// Stands in for the grid/printing library: the grid view's screen layout, painting, mouse and keyboard.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Data;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid.ViewInfo;

namespace DevExpress.XtraGrid.Views.Grid {
	public partial class GridView {
		const int IndicatorWidth = 14, GroupIndent = 16, DetailButtonWidth = 16;
		readonly Dictionary<GridColumn, Rectangle> headerRects = new Dictionary<GridColumn, Rectangle>();
		readonly Dictionary<BaseView, Rectangle> detailRects = new Dictionary<BaseView, Rectangle>();

		/// <summary>
		/// Row height here is fixed for every row, taken from RowHeight or from the font. This stub
		/// never raises the CalcRowHeight event, unlike DevExpress, which raises it so handlers can
		/// size each row.
		/// </summary>
		int RowHeightFor(Font font) { return RowHeight > 0 ? RowHeight : font.Height + 6; }
		internal int[] CalcColumnWidths(IList<GridColumn> cols, int available, bool autoWidth) {
			int[] w = cols.Select(c => Math.Max(c.Width, 10)).ToArray();
			int total = w.Sum();
			if(autoWidth && total > 0 && available > 0) {
				for(int i = 0; i < w.Length; i++) w[i] = Math.Max(10, w[i] * available / total);
			}
			return w;
		}

		/// <summary>
		/// This stub paints with plain system colors and 3D borders, and its cell colors come only
		/// from format conditions and RowCellStyle. The Appearance collections are not used.
		/// DevExpress paints through its skins and applies the view's appearances.
		/// </summary>
		protected internal override void Draw(Graphics g, Rectangle bounds) {
			Font font = GridControl != null ? GridControl.Font : Control.DefaultFont;
			int rowHeight = RowHeightFor(font);
			viewInfo.Clear();
			headerRects.Clear();
			detailRects.Clear();
			viewInfo.RowHeight = rowHeight;
			Rectangle r = bounds;
			using(Brush back = new SolidBrush(SystemColors.Window)) g.FillRectangle(back, r);
			if(OptionsView.ShowGroupPanel) {
				Rectangle gp = new Rectangle(r.X, r.Y, r.Width, rowHeight + 8);
				g.FillRectangle(SystemBrushes.ControlDark, gp);
				// The group panel here is a single line of text: a fixed prompt, or the grouped
				// captions joined by arrows. DevExpress draws a header button for each grouped
				// column, and those buttons can be dragged.
				string text = GroupCount == 0 ? (string.IsNullOrEmpty(GroupPanelText) ? "Drag a column header here to group by that column" : GroupPanelText)
					: string.Join("  >  ", GroupedColumns.Cast<GridColumn>().Select(c => c.GetTextCaption()));
				TextRenderer.DrawText(g, text, font, gp, SystemColors.ControlLightLight, TextFormatFlags.VerticalCenter | TextFormatFlags.Left);
				viewInfo.ViewRects.GroupPanel = gp;
				r.Y += gp.Height; r.Height -= gp.Height;
			}
			List<GridColumn> cols = VisibleColumns.Cast<GridColumn>().Where(c => OptionsView.ShowGroupedColumns || c.GroupIndex < 0).ToList();
			int indicator = OptionsView.ShowIndicator ? IndicatorWidth : 0;
			int detailButton = OptionsView.ShowDetailButtons && DataRowCount > 0 && GetRelationCount(0) > 0 ? DetailButtonWidth : 0;
			int indent = GroupCount * GroupIndent + detailButton;
			int[] widths = CalcColumnWidths(cols, r.Width - indicator - indent, OptionsView.ColumnAutoWidth);
			List<KeyValuePair<string, int>> bandRow = BandRow(cols, widths, false);
			if(bandRow.Count > 0) {
				Rectangle br = new Rectangle(r.X, r.Y, r.Width, rowHeight);
				g.FillRectangle(SystemBrushes.Control, br);
				int x = r.X + indicator + indent;
				foreach(var band in bandRow) {
					Rectangle cr = new Rectangle(x, br.Y, band.Value, br.Height);
					ControlPaint.DrawBorder3D(g, cr, Border3DStyle.RaisedInner);
					TextRenderer.DrawText(g, band.Key, font, Rectangle.Inflate(cr, -2, 0), SystemColors.ControlText, TextFormatFlags.VerticalCenter | TextFormatFlags.HorizontalCenter | TextFormatFlags.EndEllipsis);
					x += band.Value;
				}
				r.Y += br.Height; r.Height -= br.Height;
			}
			if(OptionsView.ShowColumnHeaders) {
				Rectangle hr = new Rectangle(r.X, r.Y, r.Width, rowHeight);
				g.FillRectangle(SystemBrushes.Control, hr);
				int x = r.X + indicator + indent;
				for(int i = 0; i < cols.Count; i++) {
					Rectangle cr = new Rectangle(x, hr.Y, widths[i], hr.Height);
					headerRects[cols[i]] = cr;
					ControlPaint.DrawBorder3D(g, cr, Border3DStyle.RaisedInner);
					string caption = cols[i].GetTextCaption() + (cols[i].SortOrder == ColumnSortOrder.Ascending ? " \u25B2" : cols[i].SortOrder == ColumnSortOrder.Descending ? " \u25BC" : "");
					TextRenderer.DrawText(g, caption, font, Rectangle.Inflate(cr, -2, 0), SystemColors.ControlText, TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
					x += widths[i];
				}
				viewInfo.ViewRects.ColumnPanel = hr;
				r.Y += hr.Height; r.Height -= hr.Height;
			}
			int footerHeight = OptionsView.ShowFooter ? rowHeight + 4 : 0;
			Rectangle rows = new Rectangle(r.X, r.Y, r.Width, r.Height - footerHeight);
			viewInfo.ViewRects.Rows = rows;
			int y = rows.Y;
			for(int vi = TopRowIndex; vi < RowCount && y < rows.Bottom; vi++) {
				int handle = GetVisibleRowHandle(vi);
				bool group = IsGroupRow(handle);
				int level = group ? GetRowLevel(handle) : GroupCount;
				Rectangle rr = new Rectangle(rows.X, y, rows.Width, rowHeight);
				string preview = OptionsView.ShowPreview && !group ? RaiseCalcPreviewText(handle) : null;
				// A preview always adds exactly one row height in this stub, and
				// MeasurePreviewHeight is never raised. DevExpress sizes the preview area from its
				// preview line count or from that event.
				if(!string.IsNullOrEmpty(preview)) rr.Height += rowHeight;
				viewInfo.RowsInfo.Add(new GridRowInfo(handle, vi, rr, group, level));
				bool focused = handle == FocusedRowHandle;
				bool selected = IsRowSelected(handle);
				if(group) {
					Rectangle gr = new Rectangle(rr.X + indicator + level * GroupIndent, rr.Y, rr.Width - indicator - level * GroupIndent, rr.Height);
					g.FillRectangle(focused ? SystemBrushes.Highlight : SystemBrushes.Control, gr);
					string sign = GetRowExpanded(handle) ? "[-] " : "[+] ";
					TextRenderer.DrawText(g, sign + GetGroupRowDisplayText(handle), font, gr, focused ? SystemColors.HighlightText : SystemColors.ControlText, TextFormatFlags.VerticalCenter | TextFormatFlags.Left);
				} else {
					int x = rr.X + indicator + indent;
					for(int i = 0; i < cols.Count; i++) {
						Rectangle cr = new Rectangle(x, rr.Y, widths[i], rowHeight);
						DrawCell(g, font, handle, cols[i], cr, focused || selected);
						x += widths[i];
					}
					if(detailButton > 0 && GetRelationCount(handle) > 0) DrawDetailButton(g, new Rectangle(rr.X + indicator + indent - detailButton, rr.Y, detailButton, rowHeight), GetMasterRowExpanded(handle));
					if(!string.IsNullOrEmpty(preview))
						TextRenderer.DrawText(g, preview, font, new Rectangle(rr.X + indicator + indent + 8, rr.Y + rowHeight, rr.Width, rowHeight), Color.Blue, TextFormatFlags.Left);
				}
				if(OptionsView.ShowIndicator) {
					Rectangle ir = new Rectangle(rr.X, rr.Y, indicator, rr.Height);
					g.FillRectangle(SystemBrushes.Control, ir);
					if(focused) TextRenderer.DrawText(g, "\u25BA", font, ir, SystemColors.ControlText, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
				}
				y += rr.Height;
				BaseView detail = group ? null : GetVisibleDetailView(handle);
				if(detail != null && y < rows.Bottom) {
					int rowsShown = detail is DevExpress.XtraGrid.Views.Base.ColumnView ? ((DevExpress.XtraGrid.Views.Base.ColumnView)detail).RowCount : 0;
					int height = Math.Min(DetailHeight > 0 ? DetailHeight : 350, detail is GridView ? ((GridView)detail).CalcDetailHeight() : (rowsShown + 2) * rowHeight);
					Rectangle dr = new Rectangle(rows.X + indicator + 16, y, rows.Width - indicator - 16, Math.Min(height, rows.Bottom - y));
					Region clip = g.Clip;
					g.SetClip(dr);
					detail.Draw(g, dr);
					detailRects[detail] = dr;
					g.Clip = clip;
					y += dr.Height;
				}
			}
			if(OptionsView.ShowFooter) {
				Rectangle fr = new Rectangle(r.X, rows.Bottom, r.Width, footerHeight);
				g.FillRectangle(SystemBrushes.Control, fr);
				int x = r.X + indicator + indent;
				for(int i = 0; i < cols.Count; i++) {
					string text = GetColumnSummaryText(cols[i]);
					if(text.Length > 0) TextRenderer.DrawText(g, text, font, new Rectangle(x, fr.Y, widths[i], fr.Height), SystemColors.ControlText, TextFormatFlags.VerticalCenter | TextFormatFlags.Right);
					x += widths[i];
				}
				viewInfo.ViewRects.Footer = fr;
			}
			viewInfo.FooterInfo.Clear();
			viewInfo.IsReady = true;
		}
		void DrawCell(Graphics g, Font font, int handle, GridColumn col, Rectangle cr, bool highlight) {
			object value = GetRowCellValue(handle, col);
			string text = col.DisplayFormat.GetDisplayText(value);
			var e = new DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs(g, cr, handle, col, value, text);
			Color back = highlight ? SystemColors.Highlight : SystemColors.Window, fore = highlight ? SystemColors.HighlightText : SystemColors.WindowText;
			foreach(StyleFormatCondition fc in formatConditions)
				if(fc.Enabled && (fc.Column == col || fc.ApplyToRow) && fc.Column != null && fc.CheckValue(GetRowCellValue(handle, fc.Column))) {
					if(fc.Appearance.Options.UseBackColor && !highlight) back = fc.Appearance.BackColor;
					if(fc.Appearance.Options.UseForeColor && !highlight) fore = fc.Appearance.ForeColor;
				}
			RaiseRowCellStyle(new RowCellStyleEventArgs(handle, col, e.Appearance));
			if(e.Appearance.Options.UseBackColor && !highlight) back = e.Appearance.BackColor;
			if(e.Appearance.Options.UseForeColor && !highlight) fore = e.Appearance.ForeColor;
			RaiseCustomDrawCell(e);
			if(e.Handled) return;
			using(Brush b = new SolidBrush(back)) g.FillRectangle(b, cr);
			TextFormatFlags align = value is decimal || value is double || value is int || value is long || value is float || value is short ? TextFormatFlags.Right : TextFormatFlags.Left;
			TextRenderer.DrawText(g, e.DisplayText, font, Rectangle.Inflate(cr, -2, 0), fore, TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis | align);
			if(OptionsView.ShowVertLines) g.DrawLine(SystemPens.ControlLight, cr.Right - 1, cr.Top, cr.Right - 1, cr.Bottom - 1);
			if(OptionsView.ShowHorzLines) g.DrawLine(SystemPens.ControlLight, cr.Left, cr.Bottom - 1, cr.Right - 1, cr.Bottom - 1);
		}
		// A master row's button: a boxed plus that opens its detail, a minus once open.
		static void DrawDetailButton(Graphics g, Rectangle r, bool expanded) {
			Rectangle b = new Rectangle(r.X + (r.Width - 9) / 2, r.Y + (r.Height - 9) / 2, 8, 8);
			g.FillRectangle(SystemBrushes.Window, b);
			g.DrawRectangle(SystemPens.ControlDark, b);
			g.DrawLine(SystemPens.ControlText, b.X + 2, b.Y + 4, b.Right - 2, b.Y + 4);
			if(!expanded) g.DrawLine(SystemPens.ControlText, b.X + 4, b.Y + 2, b.X + 4, b.Bottom - 2);
		}

		// The widest of the caption and the first rows' texts.
		protected internal override void BestFitColumn(GridColumn column) {
			Font font = GridControl != null ? GridControl.Font : Control.DefaultFont;
			int width = TextRenderer.MeasureText(column.GetTextCaption(), font).Width + 16;
			// Best fit here measures at most the first 500 data rows. DevExpress measures all rows
			// unless its best-fit row limit is set.
			for(int i = 0; i < Math.Min(DataRowCount, 500); i++) width = Math.Max(width, TextRenderer.MeasureText(GetRowCellDisplayText(i, column), font).Width + 8);
			column.Width = width;
		}
		protected internal override void OnMouseDownCore(MouseEventArgs e) {
			foreach(var kv in detailRects)
				if(kv.Value.Contains(e.Location)) {
					if(GridControl != null) GridControl.FocusedView = kv.Key;
					kv.Key.OnMouseDownCore(e);
					Invalidate();
					return;
				}
			if(GridControl != null && ParentView == null) GridControl.FocusedView = this;
			foreach(var kv in headerRects)
				if(kv.Value.Contains(e.Location)) {
					FocusedColumn = kv.Key;
					if(e.Button == MouseButtons.Right) { ShowColumnMenu(kv.Key, e.Location); return; }
					if(OptionsCustomization.AllowSort && kv.Key.OptionsColumn.AllowSort != DevExpress.Utils.DefaultBoolean.False) {
						ColumnSortOrder next = kv.Key.SortOrder == ColumnSortOrder.Ascending ? ColumnSortOrder.Descending : ColumnSortOrder.Ascending;
						if((Control.ModifierKeys & Keys.Shift) == 0) foreach(GridColumn c in Columns) if(c != kv.Key && c.GroupIndex < 0) c.SortOrder = ColumnSortOrder.None;
						kv.Key.SortOrder = next;
					}
					return;
				}
			GridRowInfo ri = viewInfo.RowsInfo.GetInfo(e.X, e.Y);
			if(ri == null) return;
			if((Control.ModifierKeys & Keys.Control) != 0 && OptionsSelection.MultiSelect) { if(IsRowSelected(ri.RowHandle)) UnselectRow(ri.RowHandle); else SelectRow(ri.RowHandle); return; }
			FocusedRowHandle = ri.RowHandle;
			if(ri.IsGroupRow) SetRowExpanded(ri.RowHandle, !GetRowExpanded(ri.RowHandle));
			foreach(var kv in headerRects) if(e.X >= kv.Value.Left && e.X < kv.Value.Right) { FocusedColumn = kv.Key; break; }
			if(!ri.IsGroupRow && FocusedColumn != null && FocusedColumn.ColumnType == typeof(bool) && CanEdit(FocusedColumn)) ShowEditor();
			int button = viewInfo.ViewRects.Rows.X + (OptionsView.ShowIndicator ? IndicatorWidth : 0) + GroupCount * GroupIndent;
			if(!ri.IsGroupRow && OptionsView.ShowDetailButtons && e.X >= button && e.X < button + DetailButtonWidth && GetRelationCount(ri.RowHandle) > 0) SetMasterRowExpanded(ri.RowHandle, !GetMasterRowExpanded(ri.RowHandle));
		}
		void ShowColumnMenu(GridColumn column, Point location) {
			if(!OptionsMenu.EnableColumnMenu) return;
			var menu = new DevExpress.XtraGrid.Menu.GridViewColumnMenu(this, column);
			var sortAsc = new DevExpress.Utils.Menu.DXMenuItem("Sort Ascending", (s, e) => { ClearSorting(); column.SortOrder = ColumnSortOrder.Ascending; });
			var sortDesc = new DevExpress.Utils.Menu.DXMenuItem("Sort Descending", (s, e) => { ClearSorting(); column.SortOrder = ColumnSortOrder.Descending; });
			var group = new DevExpress.Utils.Menu.DXMenuItem(column.GroupIndex >= 0 ? "UnGroup" : "Group By This Column", (s, e) => column.GroupIndex = column.GroupIndex >= 0 ? -1 : GroupCount);
			// The column menu in this stub holds only these three items. The DevExpress column
			// menu also offers items such as clearing sorting, best fit, the column chooser and
			// showing the group panel.
			menu.Items.Add(sortAsc); menu.Items.Add(sortDesc); menu.Items.Add(group);
			var args = new GridMenuEventArgs(menu);
			RaiseShowGridMenu(args);
			if(!args.Allow || GridControl == null) return;
			ContextMenuStrip strip = new ContextMenuStrip();
			foreach(DevExpress.Utils.Menu.DXMenuItem item in menu.Items) {
				var it = item;
				ToolStripMenuItem ui = new ToolStripMenuItem(it.Caption) { Enabled = it.Enabled, Visible = it.Visible };
				ui.Click += (s, e) => { var ce = new GridMenuItemClickEventArgs(column, it); RaiseGridMenuItemClick(ce); if(!ce.Handled) it.OnClick(); };
				strip.Items.Add(ui);
			}
			strip.Show(GridControl, location);
		}
		protected internal override void OnKeyDownCore(KeyEventArgs e) {
			int vi = GetVisibleIndex(FocusedRowHandle);
			int page = Math.Max(1, viewInfo.RowsInfo.Count - 1);
			switch(e.KeyCode) {
				case Keys.Down: if(vi + 1 < RowCount) FocusedRowHandle = GetVisibleRowHandle(vi + 1); break;
				case Keys.Up: if(vi > 0) FocusedRowHandle = GetVisibleRowHandle(vi - 1); break;
				case Keys.PageDown: FocusedRowHandle = GetVisibleRowHandle(Math.Min(RowCount - 1, vi + page)); break;
				case Keys.PageUp: FocusedRowHandle = GetVisibleRowHandle(Math.Max(0, vi - page)); break;
				case Keys.Home: if(e.Control) MoveFirst(); break;
				case Keys.End: if(e.Control) MoveLast(); break;
				case Keys.Add: case Keys.Right: if(IsGroupRow(FocusedRowHandle)) SetRowExpanded(FocusedRowHandle, true); break;
				case Keys.Subtract: case Keys.Left: if(IsGroupRow(FocusedRowHandle)) SetRowExpanded(FocusedRowHandle, false); break;
				default: return;
			}
			MakeRowVisible(FocusedRowHandle, true);
		}
		protected internal override void OnMouseWheelCore(MouseEventArgs e) {
			TopRowIndex = TopRowIndex - Math.Sign(e.Delta) * 3;
		}
		public override void MakeRowVisible(int rowHandle, bool invalidate) {
			int vi = GetVisibleIndex(rowHandle);
			if(vi < 0) return;
			int page = Math.Max(1, VisualClientPageRowCount - 2);
			if(vi < TopRowIndex) SetTopRowIndexCore(vi);
			else if(vi >= TopRowIndex + page) SetTopRowIndexCore(vi - page + 1);
			if(invalidate) Invalidate();
		}
	}
}
