// Stands in for the grid/printing library: HTML pieces built from bricks.
using System.Drawing;
using System.Web.UI.HtmlControls;

namespace DevExpress.XtraPrinting.Export.Web {
	public interface IScriptContainer { }
	public class HtmlPSControl : HtmlTable {
		readonly HtmlTableCell contentCell = new HtmlTableCell();
		public HtmlPSControl(BrickStyle style) {
			HtmlTableRow row = new HtmlTableRow();
			row.Cells.Add(contentCell);
			Rows.Add(row);
			if(style != null && style.BackColor.A != 0) contentCell.BgColor = HtmlConvert.ToHtml(style.BackColor);
		}
		public HtmlTableCell ContentCell { get { return contentCell; } }
	}
	public static class HtmlHelper {
		public static void SetCellContent(HtmlTableCell cell, string text, StringFormat format) {
			cell.InnerText = text ?? string.Empty;
			if(format != null) cell.Align = format.Alignment == StringAlignment.Center ? "Center" : format.Alignment == StringAlignment.Far ? "Right" : "Left";
		}
		public static void SetCellContent(HtmlTableCell cell, Image image) {
			if(image == null) return;
			HtmlImage img = new HtmlImage();
			img.Width = image.Width; img.Height = image.Height;
			cell.Controls.Add(img);
		}
	}
	public static class HtmlConvert {
		public static string ToHtml(Color color) { return ColorTranslator.ToHtml(color); }
	}
}
