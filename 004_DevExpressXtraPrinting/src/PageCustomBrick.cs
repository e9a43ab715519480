/*
 * A brick for page headers and footers whose view rectangle is aligned inside the page header or
 * footer area. GetViewRectangle passes the stored rectangle through AlignRect. Rect maps that
 * result into document coordinates through the parent when one is set.
 */
using System.ComponentModel;
using System.Drawing;
using DevExpress.XtraPrinting.Native;
namespace DevExpress.XtraPrinting {
	public class PageCustomBrick : Brick {
		protected BrickAlignment fAlignment = BrickAlignment.Default;
		protected BrickAlignment fLineAlignment = BrickAlignment.Default;
		[Description("Defines horizontal alignment settings for the current PageCustomBrick. ")]
		public BrickAlignment Alignment {
			get { return fAlignment; }
			set { fAlignment = value; }
		}
		[Description("Defines vertical alignment settings for the current PageCustomBrick. ")]
		public BrickAlignment LineAlignment {
			get { return fLineAlignment; }
			set { fLineAlignment = value; }
		}
		[Description("Overrides the Brick.Rect property.")]
		public override RectangleF Rect {
			get { 
				if(Parent == null)
					return GetViewRectangle();
				return Parent.RectToDocument(GetViewRectangle());
			}
			set { base.Rect = value; }
		}
		public PageCustomBrick() : base() {
		}
		/// <summary>
		/// Moves the area to the origin and stretches its height to the parent band's total height.
		/// If the parent is not a DocumentBand, the cast throws and AlignRect's catch returns the
		/// rectangle unaligned.
		/// </summary>
		void AdjustBaseRect(ref RectangleF rect) {
			rect.Location = PointF.Empty;
			rect.Height = ((DocumentBand)Parent).TotalHeight;
		}
		/// <summary>
		/// Only the marginal header and footer modifiers are aligned. Any other modifier, a missing
		/// parent or any exception returns the rectangle unchanged. A Default horizontal alignment
		/// becomes None, while a Default vertical alignment stays Default.
		/// </summary>
		protected RectangleF AlignRect(RectangleF rect) {
			try {
				if(Parent == null)
					return rect;
				if(fModifier == BrickModifier.MarginalHeader) {					
					RectangleF pageHeaderRect = ps.PageSettings.PageHeaderRect;
					AdjustBaseRect (ref pageHeaderRect);
					return RectF.Align(rect, pageHeaderRect, ForceAligment(fAlignment, BrickAlignment.None), ForceAligment(fLineAlignment, BrickAlignment.Default));
				}
				if(fModifier == BrickModifier.MarginalFooter) {
					RectangleF pageFooterRect = ps.PageSettings.PageFooterRect;
					AdjustBaseRect (ref pageFooterRect);
					return RectF.Align(rect, pageFooterRect, ForceAligment(fAlignment, BrickAlignment.None), ForceAligment(fLineAlignment, BrickAlignment.Default));
				}
			} catch {}
			return rect;
		}
		/// <summary>
		/// Replaces only Default with the fallback. For example, Default with None yields None, and
		/// Center stays Center.
		/// </summary>
		protected BrickAlignment ForceAligment(BrickAlignment aligment, BrickAlignment forceAligment) {
			return (aligment == BrickAlignment.Default) ? forceAligment : aligment;
		}
		protected internal override RectangleF GetViewRectangle() {
			return AlignRect(fRect);
		}
	}
}
