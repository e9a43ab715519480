// Stands in for the grid/printing library: bricks (the drawable pieces of a printed document) and their styles.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using DevExpress.XtraPrinting.Export.Web;
using DevExpress.XtraPrinting.Export.XLS;
using DevExpress.XtraPrinting.Native;
using PictureBoxSizeMode = System.Windows.Forms.PictureBoxSizeMode;

namespace DevExpress.XtraPrinting {
	public class BrickStringFormat {
		readonly StringFormat value;
		public BrickStringFormat(StringFormat format) { value = format == null ? new StringFormat() : new StringFormat(format); }
		public BrickStringFormat(StringAlignment alignment) : this(alignment, StringAlignment.Near) { }
		public BrickStringFormat(StringAlignment alignment, StringAlignment lineAlignment) { value = new StringFormat(); value.Alignment = alignment; value.LineAlignment = lineAlignment; }
		public StringFormat Value { get { return value; } }
		public StringAlignment Alignment { get { return value.Alignment; } }
		public StringAlignment LineAlignment { get { return value.LineAlignment; } }
		public StringFormatFlags FormatFlags { get { return value.FormatFlags; } }
	}

	public class BrickStyle : IDisposable {
		public BrickStyle() : this(BorderSide.None, 1f, Color.Black, Color.Transparent, Color.Black, System.Windows.Forms.Control.DefaultFont, new BrickStringFormat(StringAlignment.Near)) { }
		public BrickStyle(BrickStyle source) {
			Sides = source.Sides; BorderWidth = source.BorderWidth; BorderColor = source.BorderColor; BackColor = source.BackColor;
			ForeColor = source.ForeColor; Font = source.Font; StringFormat = source.StringFormat; TextAlignment = source.TextAlignment;
		}
		public BrickStyle(BorderSide sides, float borderWidth, Color borderColor, Color backColor, Color foreColor, Font font, BrickStringFormat sf) {
			Sides = sides; BorderWidth = borderWidth; BorderColor = borderColor; BackColor = backColor; ForeColor = foreColor; Font = font; StringFormat = sf;
		}
		public BorderSide Sides { get; set; }
		public float BorderWidth { get; set; }
		public Color BorderColor { get; set; }
		public Color BackColor { get; set; }
		public Color ForeColor { get; set; }
		public Font Font { get; set; }
		public BrickStringFormat StringFormat { get; set; }
		public TextAlignment TextAlignment { get; set; }
		public void Dispose() { }
	}

	public abstract class Brick : IDisposable {
		static readonly BrickPainter brickPaint = new BrickPainter();
		protected BrickModifier fModifier = BrickModifier.None;
		protected RectangleF fRect = RectangleF.Empty;
		protected PrintingSystem ps;
		protected Brick() { }
		public static BrickPainter BrickPaint { get { return brickPaint; } }
		public virtual RectangleF Rect { get { return fRect; } set { fRect = value; } }
		public SizeF Size { get { return fRect.Size; } set { fRect.Size = value; } }
		public PointF Location { get { return fRect.Location; } set { fRect.Location = value; } }
		public DocumentBand Parent { get; set; }
		public BrickModifier Modifier { get { return fModifier; } }
		public PrintingSystem PrintingSystem { get { return ps; } }
		public object Value { get; set; }
		public string Hint { get; set; }
		public string Url { get; set; }
		public bool CanPublish { get; set; } = true;
		internal void Initialize(PrintingSystem ps, RectangleF rect, BrickModifier modifier) {
			this.ps = ps; fRect = rect; fModifier = modifier;
			OnSetPrintingSystem();
		}
		protected virtual void OnSetPrintingSystem() { }
		protected internal virtual RectangleF GetViewRectangle() { return fRect; }
		protected internal virtual void DrawInternal(IGraphics gr, RectangleF rect, RectangleF parentRect, bool drawMarked) {
			GdiGraphics gdi = gr as GdiGraphics;
			if(gdi != null) Draw(gdi.Graphics, rect);
		}
		public virtual void Draw(Graphics gr, RectangleF rect) { }
		protected internal virtual BrickViewData[] GetRtfData(RectangleF rect) { return new BrickViewData[0]; }
		protected internal virtual System.Web.UI.Control GetHtmlControl(IScriptContainer scriptContainer, Rectangle bounds, Rectangle clipBounds) { return null; }
		public void DrawMark(Graphics gr, RectangleF rect) { using(Pen p = new Pen(Color.Red)) gr.DrawRectangle(p, rect.X, rect.Y, rect.Width, rect.Height); }
		public void Offset(PointF offset) { fRect.Offset(offset); }
		public virtual void Dispose() { }
		protected System.Web.UI.Control CreateHtmlImageControl(IScriptContainer scriptContainer, BrickStyle style, Image image, PictureBoxSizeMode sizeMode) {
			HtmlPSControl control = new HtmlPSControl(style);
			HtmlHelper.SetCellContent(control.ContentCell, image);
			return control;
		}
	}

	public class CompositeBrick : Brick, IEnumerable {
		readonly BrickList bricks = new BrickList();
		public CompositeBrick() { }
		public CompositeBrick(BrickList bricks) { if(bricks != null) this.bricks.AddRange(bricks); }
		public BrickList Bricks { get { return bricks; } }
		protected internal virtual IEnumerable<KeyValuePair<Brick, RectangleF>> PlacedBricks() {
			foreach(Brick b in bricks) yield return new KeyValuePair<Brick, RectangleF>(b, b.Rect);
		}
		protected internal override void DrawInternal(IGraphics gr, RectangleF rect, RectangleF parentRect, bool drawMarked) { DrawContent(gr, rect, parentRect, drawMarked); }
		protected virtual void DrawContent(IGraphics gr, RectangleF rect, RectangleF parentRect, bool drawMarked) {
			foreach(var kv in PlacedBricks()) {
				RectangleF r = kv.Value;
				r.Offset(rect.Location);
				kv.Key.DrawInternal(gr, r, rect, drawMarked);
			}
		}
		public BrickEnumerator GetEnumerator() { return new BrickEnumerator(this); }
		IEnumerator IEnumerable.GetEnumerator() { return bricks.GetEnumerator(); }
	}

	public class VisualBrick : Brick {
		BrickStyle style = new BrickStyle(BrickGraphics.InternalBrickStyle);
		public VisualBrick() { }
		public BrickStyle Style { get { return style; } set { style = value ?? new BrickStyle(); } }
		public BorderSide Sides { get { return style.Sides; } set { style = BrickStyleHelper.ChangeSides(style, value); } }
		public Color BackColor { get { return style.BackColor; } set { style = BrickStyleHelper.ChangeBackColor(style, value); } }
		public Color BorderColor { get { return style.BorderColor; } set { style = BrickStyleHelper.ChangeBorderColor(style, value); } }
		public float BorderWidth { get { return style.BorderWidth; } set { style = BrickStyleHelper.ChangeBorderWidth(style, value); } }
		public virtual string Text { get { return string.Empty; } set { } }
		protected internal override void DrawInternal(IGraphics gr, RectangleF rect, RectangleF parentRect, bool drawMarked) {
			Brick.BrickPaint.BrickStyle = Style;
			DrawObject(gr, rect);
		}
		protected virtual void DrawObject(IGraphics gr, RectangleF rect) { Brick.BrickPaint.DrawRect(gr, rect, ps == null ? null : ps.Gdi); }
		protected HtmlPSControl CreateHtmlPSControl(IScriptContainer scriptContainer, BrickStyle style) { return new HtmlPSControl(style); }
		protected internal virtual BrickViewData[] GetXlsData(RectangleF rect, XlsExportOptions xlsExportOptions) { return new[] { new BrickViewData(Style, rect, Text) }; }
		protected internal override BrickViewData[] GetRtfData(RectangleF rect) { return new[] { new BrickViewData(Style, rect, Text) }; }
		protected internal override System.Web.UI.Control GetHtmlControl(IScriptContainer scriptContainer, Rectangle bounds, Rectangle clipBounds) {
			HtmlPSControl row = CreateHtmlPSControl(scriptContainer, Style);
			HtmlHelper.SetCellContent(row.ContentCell, Text, Style.StringFormat == null ? null : Style.StringFormat.Value);
			return row;
		}
	}

	public class TextBrick : VisualBrick {
		protected string fText = string.Empty;
		public TextBrick() { }
		public TextBrick(BorderSide sides, float borderWidth, Color borderColor, Color backColor, Color foreColor) {
			Style = new BrickStyle(sides, borderWidth, borderColor, backColor, foreColor, BrickGraphics.InternalBrickStyle.Font, BrickGraphics.InternalBrickStyle.StringFormat);
		}
		public override string Text { get { return fText; } set { fText = value ?? string.Empty; } }
		public object TextValue { get; set; }
		public string TextValueFormatString { get; set; }
		public Font Font { get { return Style.Font; } set { Style = BrickStyleHelper.Change(Style, s => s.Font = value); } }
		public Color ForeColor { get { return Style.ForeColor; } set { Style = BrickStyleHelper.ChangeForeColor(Style, value); } }
		public BrickStringFormat StringFormat { get { return Style.StringFormat ?? new BrickStringFormat(StringAlignment.Near); } set { Style = BrickStyleHelper.Change(Style, s => s.StringFormat = value); } }
		public DevExpress.Utils.HorzAlignment HorzAlignment {
			get { return PSConvert.ToHorzAlignment(StringFormat.Alignment); }
			set { StringFormat sf = new StringFormat(StringFormat.Value); sf.Alignment = PSConvert.ToStringAlignment(value); StringFormat = new BrickStringFormat(sf); }
		}
		protected virtual string GetDisplayText() { return Text; }
		protected override void DrawObject(IGraphics gr, RectangleF rect) {
			Brick.BrickPaint.DrawRect(gr, rect, ps == null ? null : ps.Gdi);
			Brick.BrickPaint.DrawText(gr, rect, GetDisplayText());
		}
		protected internal override BrickViewData[] GetXlsData(RectangleF rect, XlsExportOptions xlsExportOptions) {
			object v = xlsExportOptions != null && xlsExportOptions.UseNativeFormat && TextValue != null ? TextValue : (object)Text;
			return new[] { new BrickViewData(Style, rect, v) };
		}
	}

	public class PageInfoBrick : TextBrick {
		public PageInfoBrick() { }
		public PageInfo PageInfo { get; set; }
		public string Format { get; set; }
		public bool AutoWidth { get; set; }
		public BrickAlignment Alignment { get; set; }
		public BrickAlignment LineAlignment { get; set; }
		public int StartPageNumber { get; set; } = 1;
		internal string FormatText(int pageNumber, int pageCount) {
			string format = string.IsNullOrEmpty(Format) ? null : Format;
			switch(PageInfo) {
				case PageInfo.Number: return format == null ? pageNumber.ToString() : string.Format(format, pageNumber);
				case PageInfo.NumberOfTotal: return format == null ? pageNumber + " / " + pageCount : string.Format(format, pageNumber, pageCount);
				case PageInfo.DateTime: return format == null ? DateTime.Now.ToString() : (format.Contains("{") ? string.Format(format, DateTime.Now) : DateTime.Now.ToString(format));
				case PageInfo.UserName: return format == null ? Environment.UserName : string.Format(format, Environment.UserName);
				default: return format ?? Text;
			}
		}
		public override string Text {
			get {
				Page page = PrintingSystem.DrawingPage;
				int count = ps == null ? 1 : ps.Pages.Count;
				return FormatText(page == null ? StartPageNumber : page.Index + StartPageNumber, count);
			}
			set { base.Text = value; }
		}
		protected override void DrawObject(IGraphics gr, RectangleF rect) {
			if(Alignment == BrickAlignment.Far && ps != null) {
				// Right-aligned page info keeps to the right edge of the printable width.
				float right = ps.PageSettings.UsablePageRect.Right;
				rect.X = right - rect.Width;
			} else if(Alignment == BrickAlignment.Center && ps != null) {
				RectangleF u = ps.PageSettings.UsablePageRect;
				rect.X = u.X + (u.Width - rect.Width) / 2;
			}
			base.DrawObject(gr, rect);
		}
	}
}
