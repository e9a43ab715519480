// Stands in for the grid/printing library: how a grid view prints itself into a link's areas
// (band and column headers, group and data rows, footer summaries), following its OptionsPrint.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using DevExpress.Data;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraPrinting;
using DevExpress.XtraPrinting.Native;

namespace DevExpress.XtraGrid.Views.Grid {
	public partial class GridView {
		List<GridColumn> PrintColumns() { return VisibleColumns.Cast<GridColumn>().Where(c => OptionsView.ShowGroupedColumns || c.GroupIndex < 0).ToList(); }
		// The band row over cols (banded views): each band's caption with the width of its columns; none in other views.
		internal virtual List<KeyValuePair<string, int>> BandRow(List<GridColumn> cols, int[] widths, bool print) { return new List<KeyValuePair<string, int>>(); }
		// Prints the band row at (x, y); returns its height.
		float PrintBandRow(BrickGraphics graph, List<KeyValuePair<string, int>> row, float x, float y) {
			if(row.Count == 0) return 0;
			float h = PrintRowHeight(graph.DefaultFont);
			graph.BackColor = PrintBack("BandPanel", Color.LightGray);
			foreach(var band in row) {
				TextBrick b = graph.DrawString(band.Key, Color.Black, new RectangleF(x, y, band.Value, h), BorderSide.All);
				b.Font = graph.DefaultFont;
				b.StringFormat = new BrickStringFormat(StringAlignment.Center, StringAlignment.Center);
				x += band.Value;
			}
			graph.BackColor = Color.Transparent;
			return h;
		}
		int[] PrintWidths(List<GridColumn> cols, BrickGraphics graph, int indent) {
			return CalcColumnWidths(cols, (int)graph.ClientPageSize.Width - indent, OptionsPrint.AutoWidth);
		}
		static int PrintRowHeight(Font font) { return (int)Math.Ceiling(Measurement.MeasureString(Measurement.FontMeasureGlyph, font, GraphicsUnit.Pixel).Height) + 6; }
		Color PrintBack(string element, Color fallback) {
			if(!OptionsPrint.UsePrintStyles) return fallback;
			if(PrintStyles.Contains(element) && !PrintStyles[element].BackColor.IsEmpty) return PrintStyles[element].BackColor;
			var a = AppearancePrint[element];
			return a.Options.UseBackColor ? a.BackColor : fallback;
		}
		BorderSide CellSides() {
			BorderSide s = BorderSide.None;
			if(OptionsPrint.PrintHorzLines) s |= BorderSide.Top | BorderSide.Bottom;
			if(OptionsPrint.PrintVertLines) s |= BorderSide.Left | BorderSide.Right;
			return s;
		}

		protected internal override void CreatePrintArea(string areaName, BrickGraphics graph) {
			switch(areaName) {
				case "DetailHeader": if(OptionsPrint.PrintHeader) PrintHeader(graph); break;
				case "Detail": PrintRows(graph); break;
				case "DetailFooter": if(OptionsPrint.PrintFooter && OptionsView.ShowFooter) PrintFooter(graph); break;
			}
		}
		void PrintHeader(BrickGraphics graph) {
			List<GridColumn> cols = PrintColumns();
			int indent = GroupCount * 16;
			int[] w = PrintWidths(cols, graph, indent);
			Font font = graph.DefaultFont;
			int h = PrintRowHeight(font);
			float y = PrintBandRow(graph, BandRow(cols, w, true), indent, 0);
			graph.BackColor = PrintBack("HeaderPanel", Color.LightGray);
			float x = indent;
			for(int i = 0; i < cols.Count; i++) {
				TextBrick b = graph.DrawString(cols[i].GetTextCaption(), Color.Black, new RectangleF(x, y, w[i], h), BorderSide.All);
				b.Font = font;
				x += w[i];
			}
			graph.BackColor = Color.Transparent;
		}
		// The rows to print: all groups expanded when ExpandAllGroups is set, otherwise the rows as shown.
		IEnumerable<int> PrintRowHandles() {
			if(!OptionsPrint.ExpandAllGroups || GroupCount == 0) {
				for(int i = 0; i < RowCount; i++) yield return GetVisibleRowHandle(i);
				yield break;
			}
			var groups = DataController.Groups;
			for(int gi = 0; gi < groups.Count; gi++) {
				yield return groups[gi].Handle;
				bool leaf = gi + 1 >= groups.Count || groups[gi + 1].Level <= groups[gi].Level;
				if(leaf) for(int r = groups[gi].ChildStart; r < groups[gi].ChildStart + groups[gi].ChildCount; r++) yield return r;
			}
		}
		/// <summary>
		/// Group footers, the filter panel and preview rows are never printed here, whatever
		/// PrintGroupFooter, PrintFilterInfo and PrintPreview say. The library prints each of them
		/// when its option is set.
		/// </summary>
		void PrintRows(BrickGraphics graph) { float y = 0; PrintRowsAt(graph, 0, ref y); }
		// Prints this view's rows from y on, starting x0 to the right; with PrintDetails the open (or, with
		// ExpandAllDetails, all) detail views follow their master row, indented, with their own headers.
		void PrintRowsAt(BrickGraphics graph, float x0, ref float y) {
			List<GridColumn> cols = PrintColumns();
			int indent = GroupCount * 16;
			int[] w = CalcColumnWidths(cols, (int)(graph.ClientPageSize.Width - x0) - indent, OptionsPrint.AutoWidth);
			Font font = graph.DefaultFont;
			BorderSide sides = CellSides();
			int rowIndex = 0;
			foreach(int handle in PrintRowHandles()) {
				if(IsGroupRow(handle)) {
					int level = GetRowLevel(handle);
					graph.BackColor = PrintBack("GroupRow", Color.Gainsboro);
					TextBrick gb = graph.DrawString(GetGroupRowDisplayText(handle), Color.Black, new RectangleF(x0 + level * 16, y, w.Sum() + indent - level * 16, PrintRowHeight(font)), sides);
					gb.Font = font;
					graph.BackColor = Color.Transparent;
					y += gb.Rect.Height;
					continue;
				}
				bool odd = (rowIndex++ % 2) == 1;
				graph.BackColor = odd && OptionsPrint.EnableAppearanceOddRow ? PrintBack("OddRow", Color.WhiteSmoke) : !odd && OptionsPrint.EnableAppearanceEvenRow ? PrintBack("EvenRow", Color.White) : Color.Transparent;
				TableCellList cells = new TableCellList();
				float x = x0 + indent;
				for(int i = 0; i < cols.Count; i++) {
					TextBrick b = graph.DrawString(GetRowCellDisplayText(handle, cols[i]), Color.Black, new RectangleF(x, y, w[i], PrintRowHeight(font)), sides);
					b.Font = font;
					b.TextValue = GetRowCellValue(handle, cols[i]);
					object v = b.TextValue;
					if(v is decimal || v is double || v is int || v is long || v is float || v is short) b.StringFormat = new BrickStringFormat(StringAlignment.Far, StringAlignment.Center);
					cells.Add(b);
					x += w[i];
				}
				graph.BackColor = Color.Transparent;
				y += cells.Count > 0 ? cells.Height : PrintRowHeight(font);
				if(OptionsPrint.PrintDetails) PrintDetailsOf(graph, handle, x0 + indent + 16, ref y);
			}
		}
		void PrintDetailsOf(BrickGraphics graph, int handle, float x0, ref float y) {
			int count = GetRelationCount(handle);
			for(int r = 0; r < count; r++) {
				BaseView open = GetDetailView(handle, r);
				if(open == null && !OptionsPrint.ExpandAllDetails) continue;
				GridView detail = (open ?? CreateDetailView(handle, r)) as GridView;
				if(detail == null) continue;
				List<GridColumn> cols = detail.PrintColumns();
				int[] w = detail.CalcColumnWidths(cols, (int)(graph.ClientPageSize.Width - x0), detail.OptionsPrint.AutoWidth);
				y += detail.PrintBandRow(graph, detail.BandRow(cols, w, true), x0, y);
				if(detail.OptionsPrint.PrintHeader) {
					graph.BackColor = detail.PrintBack("HeaderPanel", Color.LightGray);
					float x = x0;
					float h = PrintRowHeight(graph.DefaultFont);
					for(int i = 0; i < cols.Count; i++) { graph.DrawString(cols[i].GetTextCaption(), Color.Black, new RectangleF(x, y, w[i], h), BorderSide.All).Font = graph.DefaultFont; x += w[i]; }
					graph.BackColor = Color.Transparent;
					y += h;
				}
				detail.PrintRowsAt(graph, x0, ref y);
			}
		}
		void PrintFooter(BrickGraphics graph) {
			List<GridColumn> cols = PrintColumns();
			int indent = GroupCount * 16;
			int[] w = PrintWidths(cols, graph, indent);
			Font font = graph.DefaultFont;
			graph.BackColor = PrintBack("FooterPanel", Color.LightGray);
			float x = indent;
			for(int i = 0; i < cols.Count; i++) {
				TextBrick b = graph.DrawString(GetColumnSummaryText(cols[i]), Color.Black, new RectangleF(x, 0, w[i], PrintRowHeight(font)), BorderSide.All);
				b.Font = font;
				b.StringFormat = new BrickStringFormat(StringAlignment.Far, StringAlignment.Center);
				x += w[i];
			}
			graph.BackColor = Color.Transparent;
		}
	}
}
