using System;
using System.Data;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Threading;
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.XtraPrinting;
using Xunit;

public class PrintTests {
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

	[Fact]
	public void GridLinkPrintsToThePdfPrinter() {
		string folder = StartPrinter();
		DataTable table = new DataTable("T");
		table.Columns.Add("Code", typeof(string));
		for(int i = 0; i < 5; i++) table.Rows.Add("R" + i);
		GridControl grid = new GridControl();
		grid.MainView = new GridView();
		grid.DataSource = table;
		PrintableComponentLink link = new PrintableComponentLink(new PrintingSystem());
		link.Component = grid;
		link.CreateDocument();
		DateTime before = DateTime.UtcNow;
		link.PrintingSystem.Print();
		string pdf = null;
		for(int i = 0; i < 60 && pdf == null; i++) {
			Thread.Sleep(500);
			if(Directory.Exists(folder))
				pdf = Directory.GetFiles(folder, "*.pdf").FirstOrDefault(f => File.GetLastWriteTimeUtc(f) >= before && new FileInfo(f).Length > 0);
		}
		Assert.NotNull(pdf);
		Assert.StartsWith("%PDF", File.ReadAllText(pdf).Substring(0, 4));
	}
}
