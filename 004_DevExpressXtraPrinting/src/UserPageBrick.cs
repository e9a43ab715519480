/*
 * Supplies the abstract page brick, which draws its background, watermark, child bricks and marks
 * in a fixed order and can find bricks by point or by identity. It also supplies header and footer
 * area types and page-level bricks. PageVisualBrick keeps its look in a BrickStyle that each
 * property setter replaces. PageImageBrick draws an image stretched into its bounds on screen and
 * in HTML export, and UserPageBrick hands drawing to a caller-supplied IBrick.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using System.Collections;
using System.ComponentModel;
using System.Drawing.Design;
using DevExpress.XtraPrinting.Native;
using DevExpress.XtraPrinting.Export;
using System.Web.UI;
using DevExpress.XtraPrinting.Export.Web;
using System.Collections.Generic;
using PictureBoxSizeMode = System.Windows.Forms.PictureBoxSizeMode;

namespace DevExpress.XtraPrinting {
	#region Page
	/// <summary>
	/// Derived classes supply the index, the head and foot brick lists, and the add, remove and
	/// validate logic.
	/// </summary>
	public abstract class Page : CompositeBrick, IEnumerable {
		protected PrintingSystem ps;
		/// <summary>
		/// This is static, so one flag covers all pages and changes how ValidateBackgrColor handles
		/// colors.
		/// </summary>
		static bool isPrinting = false;
		[Description("Gets the page index within the PageList collection.")]
		public abstract int Index { get; }
		protected internal abstract BrickList PageFootBricks { get; }
		protected internal abstract BrickList PageHeadBricks { get; }
		#region Internal
		internal static bool IsPrinting {
			get { return isPrinting; }
			set { isPrinting = value; }
		}
		#endregion
		#region Protected
		[Description("Gets the document which contains the page.")]
		public Document Document {
			get { return ps.Document; }
		}
		protected Page(PrintingSystem ps) {
			this.ps = ps;
		}
		#endregion
		#region Draw 
		/// <summary>
		/// Draws in this order: background, watermark behind, BeforePagePaint, child bricks,
		/// watermark in front, marked bricks, then AfterPagePaint. PrintingSystem.DrawingPage names
		/// this page for everything in that span and is cleared before the info string is drawn. An
		/// empty rect draws nothing and raises no events.
		/// </summary>
		protected override void DrawContent(IGraphics gr, RectangleF rect, RectangleF parentRect, bool drawMarked) {
			if(rect.IsEmpty)
				return;
			PrintingSystem.DrawingPage = this;
			DrawBackground(gr, rect, ps.Graph.PageBackColor);
			DrawWatermark(gr, rect, true);
			ps.OnBeforePagePaint(new PageEventArgs(this));
			base.DrawContent(gr, rect, parentRect, drawMarked);
			DrawWatermark(gr, rect, false);
			if(drawMarked)
				DrawMarkedBricks(gr as GdiGraphics, rect);
			ps.OnAfterPagePaint(new PageEventArgs(this));
			PrintingSystem.DrawingPage = null;
			PSDocument doc = ps.Document as PSDocument;
			if(doc != null && doc.InfoString != string.Empty)
				InformationBrick.DrawInformationBrick(doc.InfoString, gr, rect, ps);
		}
		void DrawBackground(IGraphics gr, RectangleF rect, Color backColor) {
			// On PDF, a fully transparent background skips the fill entirely; every other target
			// is filled.
			if(gr is XtraPrinting.Export.Pdf.PdfGraphics && backColor.A == 0)
				return;
			Brush bkBrush = new SolidBrush(ValidateBackgrColor(backColor));
			gr.FillRectangle(bkBrush, rect);
			bkBrush.Dispose();
		}
		void DrawWatermark(IGraphics gr, RectangleF rect, bool behind) {
			// DrawContent calls this twice, with behind set to true and then false, so the
			// watermark is drawn once, on the layer that ShowBehind chooses.
			if(ps.Watermark.ShowBehind != behind)
				return;
			ps.Watermark.Draw(gr, InflateRectangleF(rect, ps.PageSettings.MinMarginsF), Index, ps.Document.PageCount);
		}
		/// <summary>
		/// Shrinks the rect despite its name: for example, (0,0,100,200) with margins of 10 on each
		/// side becomes (10,10,80,180).
		/// </summary>
		RectangleF InflateRectangleF(RectangleF rect, MarginsF m) {
			rect.X += m.Left; rect.Y += m.Top;
			rect.Width -= m.Left + m.Right;
			rect.Height -= m.Top + m.Bottom;
			return rect;
		}
		Color ValidateBackgrColor(Color color) {
			// When printing, only SystemColors.Window becomes white; on screen, colors that
			// IsActualColor rejects become white too.
			if(IsPrinting) {
				if(color == SystemColors.Window)
					return Color.White;
			} else {
				if(color == SystemColors.Window || !PSNativeMethods.IsActualColor(color))
					return Color.White;
			}
			return color;
		}
		void DrawMarkedBricks(GdiGraphics gr, RectangleF rect) {
			// Brick bounds are relative to the page, so each one is shifted by the page location
			// and clipped to the area inside the minimum margins before its mark is drawn.
			RectangleF pageRect = InflateRectangleF(rect, ps.PageSettings.MinMarginsF);
			IList markedBricks = ps.GetMarkedBricks(this);
			foreach(Brick brick in markedBricks) {
				RectangleF brickRect = GetBrickBounds(brick);
				brickRect.Offset(rect.Location);
				brickRect.Intersect(pageRect);
				brick.DrawMark(gr.Graphics, brickRect);
			}
		}
		#endregion
		internal Brick FindBrickBy(PointF pt, ref RectangleF brickBounds) {
			// Returns the first non-empty brick that ReversedBrickEnumerator reaches that holds
			// the point.
			BrickEnumerator en = new ReversedBrickEnumerator(this);
			float delta = GraphicsUnitConverter.PixelToDoc(1.0f);
			while(en.MoveNext()) {
				if(en.Current is EmptyBrick) continue;
				RectangleF rect = en.GetCurrentBrickBounds();
				// Shrinking the bounds by one pixel in document units ignores hits on the outer
				// edge, and brickBounds is given back at full size.
				rect = RectangleF.Inflate(rect, -delta, -delta);
				if(rect.Contains(pt)) {
					brickBounds = RectangleF.Inflate(rect, delta, delta);
					return en.Current;
				}
			}
			return null;
		}	   
		protected CompositeBrick CreateBrick(BrickList innerBricks, PointF offset) {
			// Returns null for a null or empty list; otherwise the inner bricks are wrapped in a
			// clip brick with empty bounds at the given offset.
			if(innerBricks == null || innerBricks.Count <= 0) return null;
			return new CompositeClipBrick(RectangleF.Empty, innerBricks, offset.X, offset.Y);
		}
		public RectangleF GetBrickBounds(Brick brick) {
			// Scans every brick and keeps the last match, and returns RectangleF.Empty if the
			// brick is not on this page.
			BrickEnumerator en = GetEnumerator();
			RectangleF rect = RectangleF.Empty;
			while(en.MoveNext()) {
				if(en.Current.Equals(brick))
					rect = en.GetCurrentBrickBounds();
			}
			return rect;
		}
		#region PageCollection
		protected internal abstract int Add(Brick brick);
		protected internal abstract void Remove(Brick brick);
		protected internal abstract void Validate(Brick brick);
		#endregion
	}
	#endregion
	#region PageHeaderArea
	public class PageHeaderArea : PageArea {
		public PageHeaderArea(string[] content, Font font, BrickAlignment lineAligment) : base(content, font, lineAligment) { }
		public PageHeaderArea() : base() { }
	}
	#endregion
	#region PageFooterArea
	public class PageFooterArea : PageArea {
		public PageFooterArea(string[] content, Font font, BrickAlignment lineAligment) : base(content, font, lineAligment) { }
		public PageFooterArea() : base() { }
	}
	#endregion
	#region UserPageBrick
	public class UserPageBrick : PageCustomBrick {
		IBrick userBrick;
		[Description("Gets a user implementation of the IBrick interface drawn via the DrawBrick method.")]
		public IBrick UserBrick {
			get { return userBrick; }
		}
		internal UserPageBrick(IBrick userBrick) : base() {
			this.userBrick = userBrick;
		}
		public override void Draw(Graphics gr, RectangleF rect) {
			// A null user brick draws nothing.
			if(userBrick != null)
				userBrick.Draw(gr, rect);
		}
	}
	#endregion
	#region PageVisualBrick
	public class PageVisualBrick : PageCustomBrick {
		protected ViewData fData;
		[Description("Gets or sets the BrickStyle instance used to render a brick in an appropriate format.")]
		public BrickStyle Style {
			get { return fData.Style; }
			// The value passes through Styles.GetStyle before it is stored.
			set { fData.Style = Styles.GetStyle(value); }
		}
		[Description("Defines border settings for the current PageVisualBrick. ")]
		public BorderSide Sides {
			get { return Style.Sides; }
			// Each border and color setter builds a new style through BrickStyleHelper and assigns
			// it back through Style.
			set { Style = BrickStyleHelper.ChangeSides(Style, value); }
		}
		[Description("Defines border width for the current PageVisualBrick. ")]
		public float BorderWidth {
			get { return Style.BorderWidth; }
			set { Style = BrickStyleHelper.ChangeBorderWidth(Style, value); }
		}
		[Description("Defines the border color for the current PageVisualBrick. ")]
		public Color BorderColor {
			get { return Style.BorderColor; }
			set { Style = BrickStyleHelper.ChangeBorderColor(Style, value); }
		}
		[Description("Defines the background color for the current PageVisualBrick. ")]
		public Color BackColor {
			get { return Style.BackColor; }
			set { Style = BrickStyleHelper.ChangeBackColor(Style, value); }
		}
		public PageVisualBrick(BrickStyle style)
			: base() {
			fData = new ViewData(style);
		}
		public PageVisualBrick() : this(new BrickStyle(BrickGraphics.InternalBrickStyle)) { }
		public PageVisualBrick(BorderSide sides, float borderWidth, Color borderColor, Color backColor)
			: this(new BrickStyle(sides, borderWidth, borderColor, backColor, BrickGraphics.InternalBrickStyle.ForeColor, BrickGraphics.InternalBrickStyle.Font, BrickGraphics.InternalBrickStyle.StringFormat)) { }
		protected internal override void DrawInternal(IGraphics gr, RectangleF rect, RectangleF parentRect, bool drawMarked) {
			// The shared BrickPaint style is set before DrawObject, so overrides such as the image
			// brick draw with this brick's style.
			Brick.BrickPaint.BrickStyle = Style;
			DrawObject(gr, rect);
		}
		protected virtual void DrawObject(IGraphics gr, RectangleF rect) {
			Brick.BrickPaint.DrawRect(gr, rect, ps.Gdi);
		}
		protected internal override BrickViewData[] GetRtfData(RectangleF rect) {
			// RTF export gets one entry that holds the style and the full rect.
			BrickViewData[] results = new BrickViewData[1];
			results[0] = new BrickViewData(Style, rect);
			return results;
		}
	}
	#endregion
	#region PageImageBrick
	public class PageImageBrick : PageVisualBrick {
		protected Image fImage;
		[Description("Defines the image displayed within the current brick.")]
		public Image Image {
			get { return fImage; }
			set { fImage = value; }
		}
		public PageImageBrick() : base() { }
		public PageImageBrick(BorderSide sides, float borderWidth, Color borderColor, Color backColor) : base(sides, borderWidth, borderColor, backColor) { }
		#region Draw
		protected override void DrawObject(IGraphics gr, RectangleF rect) {
			// The image always fills the rect by stretching, and the HTML export uses the same
			// mode.
			Brick.BrickPaint.DrawImage(fImage, gr, rect, ps.Gdi, PictureBoxSizeMode.StretchImage);
		}
		#endregion
		#region WEB
		protected internal override System.Web.UI.Control GetHtmlControl(IScriptContainer scriptContainer, Rectangle bounds, Rectangle clipBounds) {
			return CreateHtmlImageControl(scriptContainer, Style, Image, PictureBoxSizeMode.StretchImage);
		}
		#endregion
	}
	#endregion
}
