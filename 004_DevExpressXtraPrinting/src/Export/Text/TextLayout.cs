/*
 * Splits laid-out controls into ordered groups for text export: columns in TextLayoutMapX, rows in
 * TextLayoutMapY. Each TextLayoutControl carries a table of cell texts and its bounds, and hands
 * out TextLayoutItem objects that point back to it. The X and Y maps supply comparers that order
 * controls and items by their left or top edge. They also decide group membership through
 * InSameGroup, and spread the cells of multi-cell controls over neighbouring groups. InSameGroup
 * throws TextException when a control lies before the one it is compared with.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using DevExpress.XtraPrinting.Native;

namespace DevExpress.XtraPrinting.Export.Text {
	/// <summary>
	/// Ordered list of items forming one column or row; the Decomposed flag is fixed at
	/// construction.
	/// </summary>
	class TextLayoutGroup {
		ArrayList list = new ArrayList();
		public int Count { get { return list.Count; } }
		public TextLayoutItem this[int index] { get { return (TextLayoutItem)list[index]; } }
		bool decomposed;
		public bool Decomposed { get { return decomposed; } }
		public TextLayoutGroup(bool decomposed) {
			this.decomposed = decomposed;
		}
		public void Add(TextLayoutItem item) {
			list.Add(item);
		}
		public void RemoveAt(int index) {
			list.RemoveAt(index);
		}
		public void Sort(IComparer comparer) {
			list.Sort(comparer);
		}
		public int IndexOf(TextLayoutItem item) {
			return list.IndexOf(item);
		}
		/// <summary>
		/// An index at or past Count appends instead of inserting.
		/// </summary>
		public void Insert(int index, TextLayoutItem item) {
			if(index < Count) {
				list.Insert(index, item);
				return;
			}
			list.Add(item);
		}
	}
	class TextLayoutMapX : TextLayoutMap {
		int[] columnWidthArray;
		public int[] ColumnWidthArray { get { return columnWidthArray; } }
		protected override IComparer PrimaryComparer {
			get { return new TextLayoutControl.XComparer(); }
		}
		protected override IComparer SecondaryComparer {
			get { return new TextLayoutItem.YComparer(); }
		}
		/// <summary>
		/// Each column width is the length of the longest item text in that group, e.g. items "ab"
		/// and "abcd" give 4.
		/// </summary>
		public TextLayoutMapX(ArrayList layoutControls) : base(layoutControls) {
			columnWidthArray = new int[Count];
			for(int i = 0; i < Count; i++) {
				columnWidthArray[i] = 0;
				for(int j = 0; j < this[i].Count; j++)
					columnWidthArray[i] = Math.Max(columnWidthArray[i], this[i][j].Text.Length);
			}
		}
		/// <summary>
		/// The first table row's cells 1.. go to the following columns (groupIndex+i). Each later
		/// row's cell 0 is inserted into this column after index, and index is advanced through ref
		/// so the caller continues past it. Its remaining cells go to the later columns. Example: a
		/// 2x2 table in group 3 sends (0,1) to group 4, inserts (1,0) into group 3, and sends (1,1)
		/// to group 4.
		/// </summary>
		protected override void DecomposeCompoundControl(int groupIndex, ref int index, TextLayoutControl control) {
			for(int i = 1; i < control.Texts[0].Length; i++) {
				TextLayoutGroup currentGroup = GetGroup(groupIndex + i);
				currentGroup.Add(control.GetLayoutItem(0, i));
			}
			for(int i = 1; i < control.Texts.Count; i++) {
				this[groupIndex].Insert(index = index + 1, control.GetLayoutItem(i, 0));
				for(int j = 1; j < control.Texts[i].Length; j++) {
					TextLayoutGroup currentGroup = GetGroup(groupIndex + j);
					currentGroup.Add(control.GetLayoutItem(i, j));
				}
			} 
		}
		/// <summary>
		/// Same column when control2's left edge lies within the first half of control1's width.
		/// Example: X=10, Width=20 gives endX 20, so X=18 joins and X=25 does not. A control2 left
		/// of control1 throws.
		/// </summary>
		protected override bool InSameGroup(TextLayoutControl control1, TextLayoutControl control2) {
			if(control2.Bounds.X < control1.Bounds.X)
				throw new TextException();
			float endX = control1.Bounds.X + control1.Bounds.Width / 2.0f;
			return control2.Bounds.X <= endX;
		}
	}
	class TextLayoutMapY : TextLayoutMap {
		protected override IComparer PrimaryComparer {
			get { return new TextLayoutControl.YComparer(); }
		}
		protected override IComparer SecondaryComparer {
			get { return new TextLayoutItem.XComparer(); }
		}
		public TextLayoutMapY(ArrayList layoutControls) : base(layoutControls) {
		}
		/// <summary>
		/// Cells 1.. of the first table row are inserted into the same row group after index. Each
		/// later table row fills the next group; groupIndex advances only locally, and only index
		/// is passed back.
		/// </summary>
		protected override void DecomposeCompoundControl(int groupIndex, ref int index, TextLayoutControl control) {
			for(int i = 1; i < control.Texts[0].Length; i++)
				this[groupIndex].Insert(index = index + 1, control.GetLayoutItem(0, i));
			for(int j = 1; j < control.Texts.Count; j++) {
				TextLayoutGroup currentGroup = GetGroup(groupIndex = groupIndex + 1);
				for(int i = 0; i < control.Texts[j].Length; i++) {
					currentGroup.Add(control.GetLayoutItem(j, i));
				}
			}
		}
		/// <summary>
		/// Same row when control2's top lies within the first half of control1's height.
		/// </summary>
		protected override bool InSameGroup(TextLayoutControl control1, TextLayoutControl control2) {
			if(control2.Bounds.Y < control1.Bounds.Y)
				throw new TextException();
			float endY = control1.Bounds.Y + control1.Bounds.Height / 2.0f;
			return control2.Bounds.Y <= endY;
		}
	}
	class TextLayoutControl {
		TextLayoutTable texts;
		RectangleF bounds;
		public RectangleF Bounds { get { return bounds; } }
		public TextLayoutTable Texts { get { return texts; } }
		/// <summary>
		/// Compound means more than one row, or a single row with more than one cell; null Texts
		/// counts as not compound.
		/// </summary>
		public bool IsCompoundControl { get { return Texts != null && (Texts.Count > 1 || Texts.Count == 1 && Texts[0].Length > 1); } }
		public TextLayoutControl(TextLayoutTable texts, RectangleF bounds) {
			this.bounds = bounds;
			this.texts = texts;
		}
		/// <summary>
		/// Builds a new item on each call, from the cell at row and column.
		/// </summary>
		public TextLayoutItem GetLayoutItem(int row, int column) {
			return new TextLayoutItem(texts[row][column], this);
		}
		public class XComparer : IComparer {
			public int Compare(object x, object y) {
				TextLayoutControl control1 = (TextLayoutControl)x;
				TextLayoutControl control2 = (TextLayoutControl)y;
				if(control1.Bounds.X < control2.Bounds.X) 
					return -1;
				if(control1.Bounds.X > control2.Bounds.X) 
					return 1;
				return 0;
			}
		}
		public class YComparer : IComparer {
			public int Compare(object x, object y) {
				TextLayoutControl control1 = (TextLayoutControl)x;
				TextLayoutControl control2 = (TextLayoutControl)y;
				if(control1.Bounds.Y < control2.Bounds.Y) 
					return -1;
				if(control1.Bounds.Y > control2.Bounds.Y)
					return 1;
				return 0;
			}
		}
	}
	class TextLayoutItem {
		string text;
		TextLayoutControl owner;
		public string Text { get { return text; } }
		public TextLayoutControl Owner { get { return owner; }  }
		public TextLayoutItem(string text, TextLayoutControl owner) {
			this.text = text;
			this.owner = owner;
		}
		/// <summary>
		/// Items compare by their owners' bounds, so items of the same control compare equal.
		/// </summary>
		public class XComparer : IComparer {
			public int Compare(object x, object y) {
				TextLayoutItem item1 = (TextLayoutItem)x;
				TextLayoutItem item2 = (TextLayoutItem)y;
				IComparer comparer = new TextLayoutControl.XComparer();
				return comparer.Compare(item1.Owner, item2.Owner);
			}
		}
		public class YComparer : IComparer {
			public int Compare(object x, object y) {
				TextLayoutItem item1 = (TextLayoutItem)x;
				TextLayoutItem item2 = (TextLayoutItem)y;
				IComparer comparer = new TextLayoutControl.YComparer();
				return comparer.Compare(item1.Owner, item2.Owner);
			}
		}
	}
	/// <summary>
	/// Thrown by InSameGroup when a control is found before the one it is compared with.
	/// </summary>
	public class TextException : Exception {
		public TextException() : base() { }
		public TextException(string message) : base(message) { }
		public TextException(string message, Exception innerEx) : base(message, innerEx) { }
	}
}
