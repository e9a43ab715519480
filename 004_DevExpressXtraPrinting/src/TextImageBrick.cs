/*
 * Defines two visual bricks, one that combines text with an image taken from an image list and one
 * that draws a progress bar. Each brick renders through BrickPaint, builds an HTML table control,
 * and splits itself into separate view-data pieces for RTF export. Each piece uses its own style
 * copied from Style. The inner border between the pieces is removed from those styles so the
 * pieces read as one cell. The copied styles are created only when first needed and are released
 * in Dispose.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Design;
using DevExpress.Utils;
using DevExpress.Data;
using DevExpress.Data.Utils;
using DevExpress.XtraPrinting.Localization;
using DevExpress.XtraPrinting.Native;
using DevExpress.XtraPrinting.Export;
using DevExpress.XtraPrinting.Export.Web;
using DevExpress.XtraPrinting.Export.XLS;
using System.Web.UI;
using System.Web.UI.HtmlControls;

namespace DevExpress.XtraPrinting {
	public class TextImageBrick : TextBrick {
		/// <summary>
		/// Must be null, an ImageList or an ImageCollection; both the setter and the constructor
		/// enforce this through IsValidImages.
		/// </summary>
		object images;
		int imageIndex;
		HorzAlignment imageHorizAlignment;
		BrickStyle imageStyle;
		BrickStyle textStyle;
		/// <summary>
		/// Copied from Style on first access and reused after that, so the side removals in
		/// GetRtfData apply to the same object on every call.
		/// </summary>
		protected BrickStyle ImageStyle {
			get {
				if(imageStyle == null)
					imageStyle = new BrickStyle(this.Style);
				return imageStyle;
			}
		}
		protected BrickStyle TextStyle {
			get {
				if(textStyle == null) {
					textStyle = new BrickStyle(Style);
				}
				return textStyle;
			}
		}
		public int ImageIndex { get {return imageIndex; } set {imageIndex = value; } }
		public object Images {
			get { return images; }
			set {
				if(!IsValidImages(value))
					throw new Exception("Invalid property value");
				images = value;
			}
		}
		public HorzAlignment ImageHorizAlignment { get {return imageHorizAlignment; } set {imageHorizAlignment = value; } }
		/// <summary>
		/// The getter reads the alignment from StringFormat. The setter builds a new format from
		/// the current one and also forces vertical centering.
		/// </summary>
		public HorzAlignment TextHorizAlignment { 
			get { 
				return PSConvert.ToHorzAlignment(this.StringFormat.Alignment); 
			} 
			set {
				StringFormat format = new StringFormat(this.StringFormat.Value);
				format.Alignment = PSConvert.ToStringAlignment(value);
				format.LineAlignment = StringAlignment.Center;
				this.StringFormat = new BrickStringFormat(format);
				} 
		}
		/// <summary>
		/// Text goes straight into fText. Setting TextHorizAlignment replaces StringFormat with a
		/// copy that is centered vertically.
		/// </summary>
		public TextImageBrick(string text, HorzAlignment textHorizAlignment, object images, int imageIndex, HorzAlignment imageHorizAlignment):base() {
			this.fText = text;
			if(!IsValidImages(images)) {
				throw new ArgumentException("imageSource");
			}
			this.images = images;
			this.imageIndex = imageIndex;
			this.imageHorizAlignment = imageHorizAlignment;
			TextHorizAlignment = textHorizAlignment;
		}
		public override void Dispose() {
			base.Dispose();
			if(imageStyle != null) {
				imageStyle.Dispose();
				imageStyle = null;
			}
			if(textStyle != null) {
				textStyle.Dispose();
				textStyle = null;
			}
		}
		bool IsValidImages(object images) {
			return images == null || images is ImageList || images is ImageCollection;
		}
		/// <summary>
		/// Returns null when there is no image source or imageIndex lies outside 0 to count-1, so
		/// callers fall back to text only.
		/// </summary>
		Image GetImage() {
			if(this.images == null || imageIndex < 0 || imageIndex >= Utils.ImageCollection.GetImageListImageCount(images))
				return null;
			return Utils.ImageCollection.GetImageListImage(images, imageIndex);
		}
		protected override void DrawObject(IGraphics gr, RectangleF rect) {
			Brick.BrickPaint.DrawStringImage(gr, rect, ps.Gdi, this.Text, GetImage(), imageHorizAlignment);
		}
		/// <summary>
		/// A centered image replaces the text in the content cell. With Far the image cell is
		/// appended after the text, and any other alignment inserts it before the text. In both of
		/// those cases the content cell is given a width of 100%.
		/// </summary>
		protected internal override System.Web.UI.Control GetHtmlControl(IScriptContainer scriptContainer, Rectangle bounds, Rectangle clipBounds) {
			HtmlPSControl row = CreateHtmlPSControl(scriptContainer, Style);
			Image img = GetImage();
			if(img == null || this.imageHorizAlignment != HorzAlignment.Center)
				HtmlHelper.SetCellContent(row.ContentCell, this.Text, this.StringFormat.Value);
			if(img != null && imageHorizAlignment == HorzAlignment.Center) {
				HtmlHelper.SetCellContent(row.ContentCell, img);
				row.ContentCell.Align = "Center";
				row.ContentCell.VAlign = "Middle";
			}
			else if ( img != null && imageHorizAlignment == HorzAlignment.Far )
			{
				row.ContentCell.Width = "100%";
				InsertCellRight( row.Rows[ 0 ], CreateImageCell( img ));
			}
			else if ( img != null )
			{
				row.ContentCell.Width = "100%";
				InsertCellLeft( row.Rows[ 0 ], CreateImageCell( img ));
			}
			return row;
		}
		HtmlTableCell CreateImageCell(Image image) {
			HtmlTableCell imgCell = new HtmlTableCell();
			HtmlHelper.SetCellContent(imgCell, image);
			imgCell.VAlign = "Middle";
			return imgCell;
		}
		void InsertCellLeft(HtmlTableRow row, HtmlTableCell cell) {
			// The 4px padding faces the text and the 2px padding faces the outer edge;
			// InsertCellRight mirrors this.
			cell.Style.Add("padding-left", "2px");
			cell.Style.Add("padding-right", "4px");
			row.Cells.Insert(0, cell);
		}
		void InsertCellRight(HtmlTableRow row, HtmlTableCell cell) {
			cell.Style.Add("padding-left", "4px");
			cell.Style.Add("padding-right", "2px");
			row.Cells.Add(cell);
		}
		/// <summary>
		/// Without an image this defers to the base text export. A centered image becomes a single
		/// piece filling rect, and the text is dropped. Otherwise an image strip GetImageRectWidth
		/// wide sits on one side and the text takes the rest. Example: rect X=10, width 200, image
		/// width 16 gives a strip 22 wide. With Far the image is at X=188 and the text at X=10 with
		/// width 178. Otherwise the image is at X=10 and the text at X=32 with width 178.
		/// </summary>
		protected internal override BrickViewData[] GetRtfData(RectangleF rect) {
			Image image = GetImage();
			if(image == null)
				return base.GetRtfData(rect);
			BrickViewData[] data;
			if(imageHorizAlignment == HorzAlignment.Center && image != null) {
				data = new BrickViewData[1];
				data[0] = CreateImageViewData(image, rect);
				return data;
			}
			else {
				if(imageHorizAlignment == HorzAlignment.Far) {
					// Removes the sides where the image and text pieces meet so no border is drawn
					// between them.
					ImageStyle.Sides &= ~BorderSide.Left;
					TextStyle.Sides &= ~BorderSide.Right;
					int width = GetImageRectWidth(image);
					RectangleF imageBounds = new RectangleF(rect.Right - width, rect.Y, width, rect.Height);
					RectangleF textBounds = new RectangleF(rect.X, rect.Y, rect.Width - imageBounds.Width, rect.Height);
					data = new BrickViewData[2];
					data[0] = CreateImageViewData(image, imageBounds);
					data[1] = CreateTextViewData(fText, textBounds);
					return data;
				}
				else {
					ImageStyle.Sides &= ~BorderSide.Right;
					TextStyle.Sides &= ~BorderSide.Left;
					RectangleF imageBounds = new RectangleF(rect.X, rect.Y, GetImageRectWidth(image), rect.Height);
					RectangleF textBounds = new RectangleF(rect.X + imageBounds.Width, rect.Y, rect.Width - imageBounds.Width, rect.Height);
					data = new BrickViewData[2];
					data[0] = CreateImageViewData(image, imageBounds);
					data[1] = CreateTextViewData(fText, textBounds);
					return data;
				}
			}
		}
		int GetImageRectWidth(Image image) {
			// Adds 6 units of room around the image within its strip.
			return image.Width + 6;
		}
		BrickViewData CreateTextViewData(string text, RectangleF bounds) {
			// Newlines in the text become spaces in the RTF piece.
			BrickViewData textData = new BrickViewData(this.TextStyle, bounds, text.Replace("\n", " "));
			textData.Style.TextAlignment = PSConvert.ToTextAlignment(this.TextStyle.StringFormat.Alignment, this.TextStyle.StringFormat.LineAlignment);
			return textData;
		}
		BrickViewData CreateImageViewData(Image image, RectangleF bounds) {
			BrickViewData imageData = new BrickViewData(this.ImageStyle, bounds);
			imageData[BrickViewDataKind.Image] = image;
			imageData[BrickViewDataKind.ImageSize] = image.Size;
			imageData.Style.TextAlignment = TextAlignment.MiddleCenter;
			return imageData;
		}
	} 
	public class ProgressBarBrick : VisualBrick {
		int position;
		BrickStyle leftStyle;
		BrickStyle rightStyle;
		protected BrickStyle LeftStyle {
			get {
				if(leftStyle == null)
					leftStyle = new BrickStyle(this.Style);
				return leftStyle;
			}
		}
		protected BrickStyle RightStyle {
			get {
				if(rightStyle == null)
					rightStyle = new BrickStyle(this.Style);
				return rightStyle;
			}
		}
		public int Position { get {return position; } set { position = value; } }
		/// <summary>
		/// Clamps Position to 0 to 100, so -5 becomes 0 and 130 becomes 100. The raw Position is
		/// still what XLS export writes.
		/// </summary>
		protected int ValidPosition { get { return Math.Max(0, Math.Min(position, 100)); } }
		public Color ForeColor {
			get { return Style.ForeColor; }
			set { Style = BrickStyleHelper.ChangeForeColor(Style, value); }
		}
		public ProgressBarBrick(int position):base() {
			this.position = position;
		}
		public override void Dispose() {
			base.Dispose();
			if(leftStyle != null) {
				leftStyle.Dispose();
				leftStyle = null;
			}
			if(rightStyle != null) {
				rightStyle.Dispose();
				rightStyle = null;
			}
		}
		protected override void DrawObject(IGraphics gr, RectangleF rect) {
			Brick.BrickPaint.DrawProgressBar(gr, rect, ps.Gdi, ValidPosition);
		}
		protected internal override System.Web.UI.Control GetHtmlControl( IScriptContainer scriptContainer, Rectangle bounds, Rectangle clipBounds ) {
			HtmlPSControl row = CreateHtmlPSControl(scriptContainer, Style);
			HtmlTableCell rightCell = new HtmlTableCell();
			row.Rows[0].Cells.Add(rightCell);
			// The extra cell takes the remaining share. Example: at 30 the colored content cell
			// gets 30% and the right cell gets 70%.
			rightCell.Width = String.Format("{0}%", (100 - ValidPosition));
			row.ContentCell.BgColor = HtmlConvert.ToHtml(ForeColor);
			row.ContentCell.Width = String.Format("{0}%", ValidPosition);
			return row;
		}
		protected internal override BrickViewData[] GetXlsData(RectangleF rect, XlsExportOptions xlsExportOptions) {
			BrickViewData[] data = new BrickViewData[1];
			data[0] = new BrickViewData(Style, rect, GetTextValue(xlsExportOptions.UseNativeFormat));
			return data;
		}
		/// <summary>
		/// Native format exports the integer itself; otherwise its string form is exported.
		/// </summary>
		object GetTextValue(bool useNativeFormat) {
			if(!useNativeFormat)
				return this.position.ToString();
			return this.position;
		}
		protected internal override BrickViewData[] GetRtfData(RectangleF rect) {
			// Example: width 200 at position 30 gives a left piece 60 wide and a right piece
			// starting at X+60 with width 140.
			RectangleF leftRect = new RectangleF(rect.X, rect.Y, rect.Width * ValidPosition / 100, rect.Height);
			RectangleF rightRect = new RectangleF(rect.X + leftRect.Width, rect.Y, rect.Width - leftRect.Width, rect.Height);
			// The filled part takes ForeColor as its background. The facing sides of the two
			// pieces lose their borders so the bar reads as one cell.
			this.LeftStyle.BackColor = this.ForeColor;
			LeftStyle.Sides &= ~BorderSide.Right;
			RightStyle.Sides &= ~BorderSide.Left;
			BrickViewData[] data = new BrickViewData[2];
			data[0] = new BrickViewData(this.LeftStyle, leftRect);
			data[1] = new BrickViewData(this.RightStyle, rightRect);
			return data;
		}
	}
}
