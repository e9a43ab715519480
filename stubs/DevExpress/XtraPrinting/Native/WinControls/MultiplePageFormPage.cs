// Stands in for the grid/printing library: one cell of the "pages to show" picker.
using System.Drawing;

namespace DevExpress.XtraPrinting.Native.WinControls.MultiplePageForm {
	public class Page {
		public Page(Rectangle rect) { Rect = rect; }
		public Rectangle Rect { get; private set; }
		public bool Selected { get; set; }
		public void Draw(Graphics g, int margin, Bitmap bitmap) {
			if(Selected) g.FillRectangle(SystemBrushes.Highlight, Rect);
			if(bitmap != null) g.DrawImage(bitmap, Rectangle.Inflate(Rect, -margin / 2, -margin / 2));
			g.DrawRectangle(SystemPens.ControlDark, Rect);
		}
	}
}
