// Stands in for the grid/printing library: the graphics that a link's areas draw bricks into.
using System;
using System.Drawing;
using DevExpress.XtraPrinting.Native;

namespace DevExpress.XtraPrinting {
	public class BrickGraphics {
		static readonly BrickStyle internalBrickStyle = new BrickStyle(BorderSide.None, 1f, Color.Black, Color.Transparent, Color.Black, System.Windows.Forms.Control.DefaultFont, new BrickStringFormat(StringAlignment.Near));
		readonly PrintingSystem ps;
		BrickList current = new BrickList();
		public BrickGraphics(PrintingSystem ps) {
			this.ps = ps;
			PageUnit = GraphicsUnit.Pixel;
			PageBackColor = Color.White;
			DefaultFont = new Font("Tahoma", 8.25f);
			Font = DefaultFont;
			BackColor = Color.Transparent;
			ForeColor = Color.Black;
			BorderColor = Color.Black;
			BorderWidth = 1;
			StringFormat = new BrickStringFormat(StringAlignment.Near);
		}
		public static BrickStyle InternalBrickStyle { get { return internalBrickStyle; } }
		public PrintingSystem PrintingSystem { get { return ps; } }
		public GraphicsUnit PageUnit { get; set; }
		public Color PageBackColor { get; set; }
		public Font DefaultFont { get; set; }
		public Font Font { get; set; }
		public Color BackColor { get; set; }
		public Color ForeColor { get; set; }
		public Color BorderColor { get; set; }
		public float BorderWidth { get; set; }
		public BrickStringFormat StringFormat { get; set; }
		public BrickModifier Modifier { get; private set; }
		public SizeF ClientPageSize { get { return ps.PageSettings.UsablePageRect.Size; } }
		internal void BeginArea(BrickModifier modifier) { Modifier = modifier; current = new BrickList(); }
		internal BrickList EndArea() { BrickList l = current; current = new BrickList(); Modifier = BrickModifier.None; return l; }
		internal void Clear() { current = new BrickList(); }
		public BrickList CurrentBricks { get { return current; } }
		public void InitializeBrick(Brick brick, RectangleF rect) { brick.Initialize(ps, rect, Modifier); }
		public Brick DrawBrick(Brick brick, RectangleF rect) {
			InitializeBrick(brick, rect);
			current.Add(brick);
			return brick;
		}
		public Brick DrawBrick(Brick brick) { return DrawBrick(brick, brick.Rect); }
		BrickStyle CurrentStyle(Color foreColor, BorderSide sides) {
			return new BrickStyle(sides, BorderWidth, BorderColor, BackColor, foreColor, Font ?? DefaultFont, StringFormat);
		}
		public TextBrick DrawString(string text, Color foreColor, RectangleF rect, BorderSide sides) {
			TextBrick b = new TextBrick();
			b.Style = CurrentStyle(foreColor, sides);
			b.Text = text;
			DrawBrick(b, rect);
			return b;
		}
		public TextBrick DrawString(string text, RectangleF rect) { return DrawString(text, ForeColor, rect, BorderSide.None); }
		public PageInfoBrick DrawPageInfo(PageInfo pageInfo, string format, Color foreColor, RectangleF rect, BorderSide sides) {
			PageInfoBrick b = new PageInfoBrick();
			b.Style = CurrentStyle(foreColor, sides);
			b.PageInfo = pageInfo;
			b.Format = format;
			if(rect.Width <= 0) rect.Width = Measurement.MeasureString(b.FormatText(1, 1), b.Font, GraphicsUnit.Pixel).Width + 4;
			DrawBrick(b, rect);
			return b;
		}
		public VisualBrick DrawRect(RectangleF rect, BorderSide sides, Color backColor, Color borderColor) {
			VisualBrick b = new VisualBrick();
			b.Style = new BrickStyle(sides, BorderWidth, borderColor, backColor, ForeColor, Font ?? DefaultFont, StringFormat);
			DrawBrick(b, rect);
			return b;
		}
	}
}
