/*
 * Lays out a row's cells side by side at the origin. The width is the sum of the cells' view
 * widths, and the height is that of the tallest cell.
 */
using System;
using System.Drawing;
namespace DevExpress.XtraPrinting.Native {
	public class TableCellList : BrickList {
		protected override RectangleF CalcBounds() {
			SizeF res = SizeF.Empty;
			foreach(Brick brick in this) {
				SizeF brickSize = brick.GetViewRectangle().Size;
				res.Height = Math.Max(res.Height, brickSize.Height);
				res.Width += brickSize.Width;
			}
			return new RectangleF(PointF.Empty, res);
		}
		public TableCellList() {
		}
	}
}
