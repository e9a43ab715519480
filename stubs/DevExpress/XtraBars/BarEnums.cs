// Stands in for the grid/printing library: enums and event arguments of bars.
using System;
using System.Drawing;

namespace DevExpress.XtraBars {
	public enum BarDockStyle { None, Left, Top, Right, Bottom, Standalone }
	public enum BarButtonStyle { Default, Check, DropDown, CheckDropDown }
	public enum BarItemVisibility { Always, Never, OnlyInCustomizing, OnlyInRuntime }
	public enum BarStaticItemSize { None, Content, Spring }
	public enum BarItemPaintStyle { Standard, Caption, CaptionInMenu, CaptionGlyph }
	[Flags]
	public enum BarLinkUserDefines { None = 0, Caption = 1, Glyph = 2, PaintStyle = 4, Width = 8, KeyTip = 16 }
	public enum BarItemBorderStyle { Default, None, Single, Lowered, Raised }

	public class ItemClickEventArgs : EventArgs {
		public ItemClickEventArgs(BarItem item, BarItemLink link) { Item = item; Link = link; }
		public BarItem Item { get; private set; }
		public BarItemLink Link { get; private set; }
	}
	public delegate void ItemClickEventHandler(object sender, ItemClickEventArgs e);
	public class BarCustomDrawEventArgs : EventArgs {
		public BarCustomDrawEventArgs(Graphics graphics, Rectangle bounds) { Graphics = graphics; Bounds = bounds; }
		public Graphics Graphics { get; private set; }
		public Rectangle Bounds { get; private set; }
		public bool Handled { get; set; }
	}
	public delegate void BarCustomDrawEventHandler(object sender, BarCustomDrawEventArgs e);
}
