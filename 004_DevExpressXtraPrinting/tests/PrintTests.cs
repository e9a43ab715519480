/*
 * Prints a 90-row grid through a PrintingSystem to a printer started by stubs/printer.sh. The test
 * then polls the folder the script reports until a new PDF appears, and reads that PDF's word
 * boxes with pdftotext. Every text brick placed on a page must then be found on the matching PDF
 * page, inside its cell once document pixels are converted to points.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Diagnostics;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Threading;
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.XtraPrinting;
using DevExpress.XtraPrinting.Native;
using Xunit;

public class PrintTests {
	/// <summary>
	/// Walks up from the base directory until a folder holding stubs/printer.sh is found, then runs
	/// "printer.sh start" there with bash. It returns the trimmed standard output, which the test
	/// uses as the PDF folder, and the script must exit with 0.
	/// </summary>
	static string StartPrinter() {
		string root = AppDomain.CurrentDomain.BaseDirectory;
		while(!File.Exists(Path.Combine(root, "stubs", "printer.sh"))) root = Path.GetDirectoryName(root);
		var psi = new ProcessStartInfo("bash", "stubs/printer.sh start") { WorkingDirectory = root, UseShellExecute = false, RedirectStandardOutput = true };
		using(Process p = Process.Start(psi)) {
			string output = p.StandardOutput.ReadToEnd();
			p.WaitForExit();
			Assert.Equal(0, p.ExitCode);
			return output.Trim();
		}
	}

	// The words of each page of a PDF with their boxes in points (pdftotext -bbox).
	static List<List<KeyValuePair<string, RectangleF>>> PdfWords(string pdf) {
		var psi = new ProcessStartInfo("pdftotext", "-bbox \"" + pdf + "\" -") { UseShellExecute = false, RedirectStandardOutput = true };
		string xml;
		using(Process p = Process.Start(psi)) { xml = p.StandardOutput.ReadToEnd(); p.WaitForExit(); }
		// The invariant culture makes the decimal point in the coordinates parse the same on any
		// locale.
		Func<Match, int, float> f = (m, i) => float.Parse(m.Groups[i].Value, CultureInfo.InvariantCulture);
		// Splitting on "<page " and skipping the first piece leaves one chunk per page in order;
		// each word element gives its text and a box built from xMin, yMin, xMax and yMax.
		return xml.Split(new[] { "<page " }, StringSplitOptions.None).Skip(1).Select(page =>
			Regex.Matches(page, "<word xMin=\"([-\\d.]+)\" yMin=\"([-\\d.]+)\" xMax=\"([-\\d.]+)\" yMax=\"([-\\d.]+)\">([^<]*)</word>").Cast<Match>()
				.Select(m => new KeyValuePair<string, RectangleF>(m.Groups[5].Value, RectangleF.FromLTRB(f(m, 1), f(m, 2), f(m, 3), f(m, 4)))).ToList()).ToList();
	}

	[Fact]
	public void GridLinkPrintsEveryRowInsideItsCellsToThePdfPrinter() {
		string folder = StartPrinter();
		DataTable table = new DataTable("T");
		table.Columns.Add("Code", typeof(string));
		table.Columns.Add("Amount", typeof(decimal));
		for(int i = 0; i < 90; i++) table.Rows.Add("R" + i, 1000.25m + i);
		GridControl grid = new GridControl();
		grid.MainView = new GridView();
		grid.DataSource = table;
		PrintableComponentLink link = new PrintableComponentLink(new PrintingSystem());
		link.Component = grid;
		link.CreateDocument();
		PrintingSystem ps = link.PrintingSystem;
		Assert.True(ps.Pages.Count > 1);
		// Only PDFs written at or after this moment count, so older files already in the folder
		// are ignored.
		DateTime before = DateTime.UtcNow;
		ps.Print();
		List<List<KeyValuePair<string, RectangleF>>> words = null;
		// Polls every 500 ms, up to 60 times (about 30 s), until a PDF has at least as many pages
		// as the document; if none ever appears, words stays null.
		for(int i = 0; i < 60 && (words == null || words.Count < ps.Pages.Count); i++) {
			Thread.Sleep(500);
			string pdf = Directory.Exists(folder) ? Directory.GetFiles(folder, "*.pdf").FirstOrDefault(f => File.GetLastWriteTimeUtc(f) >= before) : null;
			if(pdf != null) words = PdfWords(pdf);
		}
		Assert.Equal(ps.Pages.Count, words.Count);
		// Each cell's text is on its page, inside the cell (document pixels at 96 dpi are 0.75 points).
		int cells = 0;
		for(int p = 0; p < ps.Pages.Count; p++)
			foreach(var kv in ((PSPage)ps.Pages[p]).Placed.Where(kv => kv.Key is TextBrick)) {
				string text = ((TextBrick)kv.Key).Text;
				// Multiplying by 0.75 turns the placed rectangle into points, and inflating it by
				// 1 leaves a one-point margin on each side.
				RectangleF cell = RectangleF.Inflate(new RectangleF(kv.Value.X * 0.75f, kv.Value.Y * 0.75f, kv.Value.Width * 0.75f, kv.Value.Height * 0.75f), 1, 1);
				Assert.True(words[p].Any(w => w.Key == text && cell.Contains(w.Value)), text + " on page " + (p + 1));
				cells++;
			}
		// Two header cells plus a Code cell and an Amount cell for each of the 90 rows: 2 + 180 =
		// 182.
		Assert.Equal(2 + 2 * 90, cells);
	}
}
