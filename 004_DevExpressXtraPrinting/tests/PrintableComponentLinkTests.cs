/*
 * Builds grids of a given size and prints them through a PrintableComponentLink. Most tests then
 * inspect the text bricks placed on each page of the PrintingSystem. They cover paging, the header
 * area events, clearing when the component is removed, joining a link through Links, text export
 * and the preview window.
 */
using System;
using System.Data;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.XtraPrinting;
using DevExpress.XtraPrinting.Native;
using Xunit;

public class PrintableComponentLinkTests {
	/// <summary>
	/// Row i holds the code "R" + i and the amount i × 1.5, so row 2 is ("R2", 3.0).
	/// </summary>
	static GridControl Grid(int rows) {
		DataTable table = new DataTable("T");
		table.Columns.Add("Code", typeof(string));
		table.Columns.Add("Amount", typeof(decimal));
		for(int i = 0; i < rows; i++) table.Rows.Add("R" + i, i * 1.5m);
		GridControl grid = new GridControl();
		grid.MainView = new GridView();
		grid.DataSource = table;
		return grid;
	}
	/// <summary>
	/// Reads the text of every visual brick placed on the given page.
	/// </summary>
	static string[] Texts(PrintingSystem ps, int page) {
		return ((PSPage)ps.Pages[page]).Placed.Select(kv => kv.Key).OfType<VisualBrick>().Select(b => b.Text).ToArray();
	}

	[Fact]
	public void GridPrintsEveryRowOnceOverSeveralPages() {
		PrintingSystem ps = new PrintingSystem();
		PrintableComponentLink link = new PrintableComponentLink(ps);
		link.Component = Grid(120);
		link.CreateDocument();
		Assert.True(ps.Pages.Count > 1);
		// Gathers the row codes from all pages; 120 codes that are all distinct mean each row
		// printed exactly once.
		var codes = Enumerable.Range(0, ps.Pages.Count).SelectMany(p => Texts(ps, p)).Where(t => t.StartsWith("R")).ToList();
		Assert.Equal(120, codes.Count);
		Assert.Equal(120, codes.Distinct().Count());
		Assert.Contains("Code", Texts(ps, 0));
	}

	[Fact]
	public void ReportHeaderAndMarginalHeaderEventsDrawWithTheirGraph() {
		PrintingSystem ps = new PrintingSystem();
		PrintableComponentLink link = new PrintableComponentLink(ps);
		link.Component = Grid(120);
		// The report header is expected on the first page only, while the marginal header repeats
		// its page info.
		link.CreateReportHeaderArea += (s, e) => e.Graph.DrawString("Sales report", Color.Navy, new RectangleF(0, 0, 300, 20), BorderSide.None);
		link.CreateMarginalHeaderArea += (s, e) => e.Graph.DrawPageInfo(PageInfo.NumberOfTotal, "Page {0} of {1}", Color.Black, new RectangleF(0, 0, 200, 20), BorderSide.None);
		link.CreateDocument();
		Assert.Contains("Sales report", Texts(ps, 0));
		Assert.DoesNotContain("Sales report", Texts(ps, 1));
		int last = ps.Pages.Count - 1;
		// The last page is drawn and set as the static DrawingPage before its texts are read;
		// resetting it to null afterwards keeps it from carrying into other tests.
		using(ps.DrawPage(last, 1f)) { }
		PrintingSystem.DrawingPage = ps.Pages[last];
		Assert.Contains("Page " + ps.Pages.Count + " of " + ps.Pages.Count, Texts(ps, last));
		PrintingSystem.DrawingPage = null;
	}

	[Fact]
	public void LinkWithoutComponentClearsTheDocument() {
		PrintingSystem ps = new PrintingSystem();
		PrintableComponentLink link = new PrintableComponentLink(ps);
		link.Component = Grid(5);
		link.CreateDocument();
		// Removing the component and recreating the document is expected to leave no pages.
		link.Component = null;
		link.CreateDocument();
		Assert.Equal(0, ps.Pages.Count);
	}

	[Fact]
	public void LinksAddedToAPrintingSystemPrintWithIt() {
		PrintingSystem ps = new PrintingSystem();
		PrintableComponentLink link = new PrintableComponentLink();
		// Adding the link to Links is expected to set its PrintingSystem.
		ps.Links.AddRange(new object[] { link });
		Assert.Same(ps, link.PrintingSystem);
	}

	[Fact]
	public void TextExportLaysTheDocumentOutInRows() {
		PrintingSystem ps = new PrintingSystem();
		PrintableComponentLink link = new PrintableComponentLink(ps);
		link.Component = Grid(3);
		link.CreateDocument();
		string file = Path.GetTempFileName();
		ps.ExportToText(file);
		string[] lines = File.ReadAllLines(file);
		File.Delete(file);
		// Each row becomes a tab-separated line; commas are turned into dots so a comma decimal
		// separator still matches.
		Assert.Equal(new[] { "Code\tAmount", "R0\t0.0", "R1\t1.5", "R2\t3.0" }, lines.Select(l => l.Replace(",", ".")).ToArray());
	}

	[Fact]
	public void PreviewShowsThePagesInAWindow() {
		PrintingSystem ps = new PrintingSystem();
		PrintableComponentLink link = new PrintableComponentLink(ps);
		link.Component = Grid(120);
		link.CreateDocument();
		link.ShowPreview();
		var form = ps.PreviewFormEx;
		Assert.True(form.Visible);
		// ShowLastPage is expected to select index Count - 1.
		form.ExecCommand(PrintingSystemCommand.ShowLastPage);
		Assert.Equal(ps.Pages.Count - 1, form.SelectedPageIndex);
		// Closing the form keeps the preview window from outliving the test.
		form.Close();
	}
}
