/*
 * Holds an ordered list of bricks and caches the union of their rectangles as the list bounds,
 * which the position and size properties all read. The cache is filled lazily on first read and
 * reset to empty by every insert, remove, set or clear through the CollectionBase hooks. Disposing
 * the list disposes each brick and then empties it.
 */
using System;
using System.Collections;
using System.Drawing;
namespace DevExpress.XtraPrinting {
	 public class BrickList : CollectionBase, IDisposable {
		RectangleF bounds = RectangleF.Empty;
		public RectangleF Bounds { 
			get { 
				// RectangleF.IsEmpty is also true for zero width or height, so a union with no
				// area is recomputed on every read.
				if(bounds.IsEmpty) {
					bounds = CalcBounds();
				}
				return bounds;
			}
		}
		public PointF Location { get { return Bounds.Location; } }
		public SizeF Size { get { return Bounds.Size; } }
		public float Height { get { return Bounds.Height; } }
		public float Width { get { return Bounds.Width; } }
		public float Left { get { return Bounds.Left; } }
		public float Top { get { return Bounds.Top; } }
		public float Right { get { return Bounds.Right; } }
		public float Bottom { get { return Bounds.Bottom; } }
		public Brick this[int index] {
			get { return (Brick)List[index]; }
			set { List[index] = value; }
		}
		public BrickList() {
		}
		/// <summary>
		/// Starts from the first brick rather than Empty so the origin is not pulled into the
		/// union. For bricks (0,0,10,5) and (20,0,5,8) the result is (0,0,25,8). An empty list
		/// yields Empty.
		/// </summary>
		protected virtual RectangleF CalcBounds() {
			RectangleF res = RectangleF.Empty;
			if(Count > 0) {
				res = this[0].Rect;
				for(int n = 1; n < Count; n++) {
					res = RectangleF.Union(res, this[n].Rect);
				}
			}
			return res;
		}
		/// <summary>
		/// Bricks are disposed before Clear, because after Clear the list no longer reaches them.
		/// </summary>
		void IDisposable.Dispose() {
			for(int n = 0; n < Count; n++) {
				this[n].Dispose();
			}
			Clear();
		}
		public void InvalidateBounds() {
			bounds = RectangleF.Empty;
		}
		public virtual int Add(Brick brick) {
			return List.Add(brick);
		}
		public virtual void AddRange(IList bricks) {
			for(int n = 0; n < bricks.Count; n++) {
				Add((Brick)bricks[n]);
			}
		}
		public void Remove(Brick brick) {
			List.Remove(brick);
		}
		public bool Contains(Brick brick) {
			return List.Contains(brick);
		}
		protected override void OnInsertComplete(int index, object value) {
			InvalidateBounds();
		}
		protected override void OnRemoveComplete(int index, object value) {
			InvalidateBounds();
		}
		protected override void OnSetComplete(int index, object oldValue, object newValue) {
			InvalidateBounds();
		}
		protected override void OnClear() {
			InvalidateBounds();
		}
		/// <summary>
		/// A null or absent previous brick inserts at the front. Otherwise the brick goes just
		/// after it, and the index used is returned.
		/// </summary>
		internal int InsertAfter(Brick brick, Brick previous) {
			int position = previous != null ? List.IndexOf(previous) : -1;
			if(position < 0) position = 0; else position++;
			List.Insert(position, brick);
			return position;
		}
		internal void Offset(float yOffset) {
			PointF offset = new PointF(0, yOffset);
			foreach(Brick brick in List) {
				brick.Offset(offset);
			}
		}
	}
}
