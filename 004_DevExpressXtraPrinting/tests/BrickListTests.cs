/*
 * Checks that BrickList and TableCellList compute Bounds from their bricks, that PageList runs its
 * clear callback, and how ProgressBarBrick exports its position to XLS.
 */
using System.Drawing;
using DevExpress.XtraPrinting;
using DevExpress.XtraPrinting.Export.XLS;
using DevExpress.XtraPrinting.Native;
using Xunit;

public class BrickListTests {
	static TextBrick Brick(float x, float y, float w, float h) { TextBrick b = new TextBrick(); b.Rect = new RectangleF(x, y, w, h); return b; }

	[Fact]
	public void BoundsAreTheUnionAndAreRecalculatedAfterAChange() {
		BrickList list = new BrickList();
		list.Add(Brick(10, 10, 20, 5));
		Assert.Equal(new RectangleF(10, 10, 20, 5), list.Bounds);
		list.Add(Brick(0, 30, 5, 5));
		// Union of (10,10,20,5) and (0,30,5,5): left 0, top 10, right 30, bottom 35, which gives
		// (0,10,30,25).
		Assert.Equal(new RectangleF(0, 10, 30, 25), list.Bounds);
	}

	[Fact]
	public void TableCellsLineUpSideBySide() {
		TableCellList cells = new TableCellList();
		cells.Add(Brick(50, 50, 20, 10));
		cells.Add(Brick(0, 0, 30, 15));
		// The cells are expected to sit side by side from the origin, so the bounds are 20 + 30 =
		// 50 wide and as tall as the tallest cell, 15.
		Assert.Equal(new RectangleF(0, 0, 50, 15), cells.Bounds);
	}

	[Fact]
	public void PageListRunsItsClearCallback() {
		int cleared = 0;
		PageList pages = new PageList(() => cleared++);
		Assert.Null(pages.First);
		pages.Clear();
		Assert.Equal(1, cleared);
	}

	[Fact]
	public void ProgressBarExportsItsPositionAsNumberOrText() {
		ProgressBarBrick bar = new ProgressBarBrick(40);
		// With options built from true the position comes out as the number 40, and with false as
		// the text "40".
		Assert.Equal(40, bar.GetXlsData(RectangleF.Empty, new XlsExportOptions(true))[0].Text);
		Assert.Equal("40", bar.GetXlsData(RectangleF.Empty, new XlsExportOptions(false))[0].Text);
	}
}
