// Stands in for the grid/printing library: the drawing surface of bricks and the brick painter.
using System;
using System.Collections;
using System.Drawing;
using DevExpress.Utils;
using PictureBoxSizeMode = System.Windows.Forms.PictureBoxSizeMode;

namespace DevExpress.XtraPrinting.Native {
	public interface IGraphics {
		void FillRectangle(Brush brush, RectangleF rect);
		void DrawRectangle(Pen pen, RectangleF rect);
		void DrawLine(Pen pen, PointF p1, PointF p2);
		void DrawString(string s, Font font, Brush brush, RectangleF rect, StringFormat format);
		void DrawImage(Image image, RectangleF rect);
	}
	public class GdiGraphics : IGraphics {
		readonly Graphics graphics;
		public GdiGraphics(Graphics graphics, PrintingSystem ps) { this.graphics = graphics; PrintingSystem = ps; }
		public Graphics Graphics { get { return graphics; } }
		public PrintingSystem PrintingSystem { get; private set; }
		public void FillRectangle(Brush brush, RectangleF rect) { graphics.FillRectangle(brush, rect); }
		public void DrawRectangle(Pen pen, RectangleF rect) { graphics.DrawRectangle(pen, rect.X, rect.Y, rect.Width, rect.Height); }
		public void DrawLine(Pen pen, PointF p1, PointF p2) { graphics.DrawLine(pen, p1, p2); }
		public void DrawString(string s, Font font, Brush brush, RectangleF rect, StringFormat format) { graphics.DrawString(s, font, brush, rect, format); }
		public void DrawImage(Image image, RectangleF rect) { graphics.DrawImage(image, rect); }
	}
	public class GdiCache { }

	public class BrickPainter {
		public BrickStyle BrickStyle { get; set; }
		BrickStyle Style { get { return BrickStyle ?? BrickGraphics.InternalBrickStyle; } }
		public void DrawRect(IGraphics gr, RectangleF rect, GdiCache gdi) {
			BrickStyle s = Style;
			if(s.BackColor.A != 0) using(Brush b = new SolidBrush(s.BackColor)) gr.FillRectangle(b, rect);
			if(s.Sides == BorderSide.None || s.BorderWidth <= 0) return;
			using(Pen p = new Pen(s.BorderColor, s.BorderWidth)) {
				if((s.Sides & BorderSide.Left) != 0) gr.DrawLine(p, new PointF(rect.Left, rect.Top), new PointF(rect.Left, rect.Bottom));
				if((s.Sides & BorderSide.Top) != 0) gr.DrawLine(p, new PointF(rect.Left, rect.Top), new PointF(rect.Right, rect.Top));
				if((s.Sides & BorderSide.Right) != 0) gr.DrawLine(p, new PointF(rect.Right, rect.Top), new PointF(rect.Right, rect.Bottom));
				if((s.Sides & BorderSide.Bottom) != 0) gr.DrawLine(p, new PointF(rect.Left, rect.Bottom), new PointF(rect.Right, rect.Bottom));
			}
		}
		public void DrawText(IGraphics gr, RectangleF rect, string text) {
			if(string.IsNullOrEmpty(text)) return;
			BrickStyle s = Style;
			StringFormat sf = new StringFormat(s.StringFormat == null ? new StringFormat() : s.StringFormat.Value);
			sf.FormatFlags |= StringFormatFlags.NoClip; // text taller than its box (e.g. a page info line) shows whole
			using(Brush b = new SolidBrush(s.ForeColor)) gr.DrawString(text, s.Font ?? System.Windows.Forms.Control.DefaultFont, b, RectangleF.Inflate(rect, -1, -1), sf);
		}
		/// <summary>
		/// The gdi and sizeMode arguments are ignored here, so the image is always stretched over
		/// the whole rect. The library instead places the image by its size mode, for example
		/// centred, zoomed or at normal size.
		/// </summary>
		public void DrawImage(Image image, IGraphics gr, RectangleF rect, GdiCache gdi, PictureBoxSizeMode sizeMode) {
			DrawRect(gr, rect, gdi);
			if(image != null) gr.DrawImage(image, rect);
		}
		public void DrawStringImage(IGraphics gr, RectangleF rect, GdiCache gdi, string text, Image image, HorzAlignment imageAlignment) {
			DrawRect(gr, rect, gdi);
			if(image != null) {
				RectangleF ir = new RectangleF(imageAlignment == HorzAlignment.Far ? rect.Right - image.Width : rect.X, rect.Y, Math.Min(image.Width, rect.Width), Math.Min(image.Height, rect.Height));
				gr.DrawImage(image, ir);
				if(imageAlignment == HorzAlignment.Center) return;
				if(imageAlignment == HorzAlignment.Far) rect.Width -= ir.Width; else { rect.X += ir.Width; rect.Width -= ir.Width; }
			}
			DrawText(gr, rect, text);
		}
		public void DrawProgressBar(IGraphics gr, RectangleF rect, GdiCache gdi, int position) {
			DrawRect(gr, rect, gdi);
			using(Brush b = new SolidBrush(Style.ForeColor)) gr.FillRectangle(b, new RectangleF(rect.X, rect.Y, rect.Width * position / 100f, rect.Height));
		}
	}

	public enum BrickViewDataKind { Text, Image, ImageSize }
	public class BrickViewData {
		readonly Hashtable values = new Hashtable();
		public BrickViewData(BrickStyle style, RectangleF bounds) { Style = style == null ? new BrickStyle() : new BrickStyle(style); Bounds = bounds; }
		public BrickViewData(BrickStyle style, RectangleF bounds, object text) : this(style, bounds) { Text = text; }
		public BrickStyle Style { get; private set; }
		public RectangleF Bounds { get; private set; }
		public object Text { get; private set; }
		public object this[BrickViewDataKind kind] { get { return values[kind]; } set { values[kind] = value; } }
	}
	public class ViewData {
		public ViewData(BrickStyle style) { Style = style; }
		public BrickStyle Style { get; set; }
	}
}
