// Stands in for the grid/printing library: the PDF drawing surface (no PDF is written by the stand-in).
using System.Drawing;
using DevExpress.XtraPrinting.Native;

namespace DevExpress.XtraPrinting.Export.Pdf {
	public class PdfGraphics : IGraphics {
		public void FillRectangle(Brush brush, RectangleF rect) { }
		public void DrawRectangle(Pen pen, RectangleF rect) { }
		public void DrawLine(Pen pen, PointF p1, PointF p2) { }
		public void DrawString(string s, Font font, Brush brush, RectangleF rect, StringFormat format) { }
		public void DrawImage(Image image, RectangleF rect) { }
	}
}
