// Stands in for the grid/printing library: a graphics wrapper used in custom drawing.
using System;
using System.Drawing;

namespace DevExpress.Utils.Drawing {
	public class GraphicsCache : IDisposable {
		public GraphicsCache(Graphics graphics) { Graphics = graphics; }
		public GraphicsCache(System.Windows.Forms.PaintEventArgs e) { Graphics = e.Graphics; }
		public Graphics Graphics { get; private set; }
		/// <summary>
		/// Makes a new brush each call; the library caches and reuses brushes.
		/// </summary>
		public Brush GetSolidBrush(Color color) { return new SolidBrush(color); }
		public void FillRectangle(Brush brush, Rectangle rect) { Graphics.FillRectangle(brush, rect); }
		public void DrawString(string s, Font font, Brush brush, Rectangle rect, StringFormat format) { Graphics.DrawString(s, font, brush, rect, format); }
		public void Dispose() { }
	}
}
