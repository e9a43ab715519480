/*
 * A page brick that draws a table of rows, each row a list of cell bricks laid left to right.
 * UpdateSize sets the table size to the sum of the row heights by the width of the widest row.
 * When a printing system is attached, each row's bricks are initialized with it and their cached
 * bounds are reset before the size is recalculated. Drawing walks the rows top to bottom,
 * advancing by each row's height, and places cells by the table's horizontal alignment.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using DevExpress.XtraPrinting.Native;
namespace DevExpress.XtraPrinting {
	public class PageTableBrick : PageCustomBrick {
		TableRowCollection rows;
		[Description("Gets the collection of rows owned by the PageTableBrick object.")]
		public TableRowCollection Rows { get { return rows; } }
		public PageTableBrick() {
			rows = new TableRowCollection();
		}
		protected override void OnSetPrintingSystem() {
			foreach(TableRow row in rows) {
				row.Initialize(ps);
				// Resetting the cache makes UpdateSize measure the bricks after initialization
				// rather than reuse bounds cached earlier.
				row.Bricks.InvalidateBounds();
			}
			UpdateSize();
		}
		protected internal override void DrawInternal(IGraphics gr, RectangleF rect, RectangleF parentRect, bool drawMarked) {
			float curVertPos = rect.Top;
			foreach(TableRow row in rows) {
				row.DrawInternal(gr, rect, curVertPos, Alignment);
				curVertPos += row.Bricks.Height;
			}
		}
		[Obsolete("Please use Rows.AddRow method instead")]
		public TableRow AddRow() {
			return rows.AddRow();
		}
		/// <summary>
		/// Rows of 100x20 and 80x30 give a table size of 100x50. With no rows the size is empty.
		/// </summary>
		public void UpdateSize() {
			SizeF res = SizeF.Empty;
			foreach(TableRow row in rows) {
				SizeF rowSize = row.Bricks.Size;
				res.Height += rowSize.Height;
				res.Width = Math.Max(res.Width, rowSize.Width);
			}
			Size = res;
		}
	}
	public class TableRowCollection : CollectionBase {
		public TableRowCollection() {
		}
		[Description("An indexer that returns the TableRow object located at the specified index in the collection.")]
		public TableRow this[int index] {
			get { return (TableRow)List[index]; }
			set { List[index] = value; }
		}
		public int Add(TableRow row) {
			// Adding through InnerList bypasses the CollectionBase insert hooks.
			return InnerList.Add(row);
		}
		public TableRow AddRow() {
			TableRow row = new TableRow();
			Add(row);
			return row;
		}
	}
	public class TableRow {
		TableCellList bricks;
		[Description("Represents the array of bricks held by the TableRow.")]
		public BrickList Bricks { get { return bricks; } }
		public TableRow() {
			bricks = new TableCellList();
		}
		/// <summary>
		/// Near, and any unlisted value including Default, draws from the left.
		/// </summary>
		internal void DrawInternal(IGraphics gr, RectangleF rect, float vertPos, BrickAlignment aligment) {
			switch(aligment) {
				case BrickAlignment.Center:
					DrawCenter(gr, rect, vertPos);
					break;
				case BrickAlignment.Far:
					DrawFromRight(gr, rect, vertPos);
					break;
					
				case BrickAlignment.Near:
				default:
					DrawFromLeft(gr, rect, vertPos);
					break;
			}
		}
		/// <summary>
		/// Shifts the start by half the leftover width. With a rect width of 200 and a row width of
		/// 120, the row starts 40 units in. A row wider than the rect gets a negative shift.
		/// </summary>
		void DrawCenter(IGraphics gr, RectangleF rect, float vertPos) {
			RectangleF modifiedRect = rect;
			modifiedRect.Offset((rect.Width - bricks.Width) / 2f, 0);
			DrawFromLeft(gr, modifiedRect, vertPos);
		}
		/// <summary>
		/// Cells are placed from the last to the first, so the last cell ends exactly at
		/// rect.Right.
		/// </summary>
		void DrawFromRight(IGraphics gr, RectangleF rect, float vertPos) {
			PointF pos = new PointF(rect.Right, vertPos);
			for(int n = bricks.Count - 1; n >= 0; n--) {
				Brick brick = bricks[n];
				RectangleF brickRect = brick.GetViewRectangle();
				pos.X -= brickRect.Width;
				brickRect.Location = pos;
				brick.DrawInternal(gr, brickRect, RectangleF.Empty, false);
			}
		}
		/// <summary>
		/// Each cell keeps the size of its view rectangle, and only its location is replaced.
		/// </summary>
		void DrawFromLeft(IGraphics gr, RectangleF rect, float vertPos) {
			PointF pos = new PointF(rect.Left, vertPos);
			for(int n = 0; n < bricks.Count; n++) {
				Brick brick = bricks[n];
				RectangleF brickRect = new RectangleF(pos, brick.GetViewRectangle().Size);
				brick.DrawInternal(gr, brickRect, RectangleF.Empty, false);
				pos.X += brickRect.Width;
			}
		}
		internal void Initialize(PrintingSystem ps) {
			foreach(Brick brick in bricks) {
				ps.Graph.InitializeBrick(brick, brick.Rect);
			}
		}
	}
}
