// Stands in for the grid/printing library: the print preview window (a plain form showing the document's pages,
// with the toolbars that 004's PrintBarManagerConfigurator builds).
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using DevExpress.XtraBars;
using DevExpress.XtraPrinting.Control;

namespace DevExpress.XtraPrinting.Preview {
	public class PrintPreviewFormEx : Form {
		readonly PrintingSystem ps;
		readonly PrintBarManager manager = new PrintBarManager();
		readonly PrintControl printControl = new PrintControl();
		readonly Panel pagePanel = new Panel();
		readonly PictureBox pictureBox = new PictureBox();
		int selectedPageIndex;
		float zoom = 1f;
		public PrintPreviewFormEx(PrintingSystem ps) {
			this.ps = ps;
			Text = "Preview";
			Size = new Size(900, 700);
			StartPosition = FormStartPosition.CenterScreen;
			pagePanel.Dock = DockStyle.Fill;
			pagePanel.AutoScroll = true;
			pagePanel.BackColor = SystemColors.AppWorkspace;
			pictureBox.SizeMode = PictureBoxSizeMode.AutoSize;
			pictureBox.Location = new Point(10, 10);
			pagePanel.Controls.Add(pictureBox);
			printControl.PrintingSystem = ps;
			printControl.Visible = false;
			Controls.Add(pagePanel);
			Controls.Add(printControl);
			manager.PrintControl = printControl;
			manager.BeginInit();
			new PrintBarManagerConfigurator(manager).Configure();
			manager.Form = this;
			manager.ItemClick += OnItemClick;
			foreach(BarItem item in manager.Items) item.Enabled = true;
			manager.EndInit();
			// The tool bar flows into rows: Mono lays a tool strip too long for the window over itself (hidden items
			// counted, page buttons hidden). Its items are put in again, as Mono keeps their first placement.
			ToolStrip bar = manager.PreviewBar.strip;
			ToolStripItem[] items = new ToolStripItem[bar.Items.Count];
			bar.Items.CopyTo(items, 0);
			bar.Items.Clear();
			bar.LayoutStyle = ToolStripLayoutStyle.Flow;
			bar.Items.AddRange(items);
			Reload();
		}
		public PrintingSystem PrintingSystem { get { return ps; } }
		public PrintBarManager PrintBarManager { get { return manager; } }
		public int PageCount { get { return ps.Pages.Count; } }
		public int SelectedPageIndex {
			get { return selectedPageIndex; }
			set { selectedPageIndex = Math.Max(0, Math.Min(value, PageCount - 1)); printControl.SelectedPageIndex = selectedPageIndex; ShowPage(); }
		}
		public float Zoom { get { return zoom; } set { zoom = Math.Max(0.1f, Math.Min(value, 5f)); ShowPage(); } }
		internal void Reload() { SelectedPageIndex = Math.Min(selectedPageIndex, Math.Max(0, PageCount - 1)); }
		void ShowPage() {
			Image old = pictureBox.Image;
			pictureBox.Image = PageCount == 0 ? null : ps.DrawPage(selectedPageIndex, zoom);
			if(old != null) old.Dispose();
			foreach(BarItem item in manager.Items) {
				PrintPreviewStaticItem s = item as PrintPreviewStaticItem;
				if(s == null) continue;
				if(s.Type == "CurrentPageNo") s.Caption = "Page " + (PageCount == 0 ? 0 : selectedPageIndex + 1);
				else if(s.Type == "TotalPageNo") s.Caption = "of " + PageCount;
				else if(s.Type == "ZoomFactor") s.Caption = (int)(zoom * 100) + "%";
			}
		}
		void OnItemClick(object sender, ItemClickEventArgs e) {
			PrintingSystemCommand command = e.Item is PrintPreviewBarItem ? ((PrintPreviewBarItem)e.Item).Command
				: e.Item is PrintPreviewBarCheckItem ? ((PrintPreviewBarCheckItem)e.Item).Command : PrintingSystemCommand.None;
			ExecCommand(command);
		}
		public void ExecCommand(PrintingSystemCommand command) {
			// Only the commands listed here act. Any other command, such as page setup or PDF
			// export, does nothing in this stub, while the library's preview carries it out.
			switch(command) {
				case PrintingSystemCommand.ShowFirstPage: SelectedPageIndex = 0; break;
				case PrintingSystemCommand.ShowPrevPage: SelectedPageIndex = selectedPageIndex - 1; break;
				case PrintingSystemCommand.ShowNextPage: SelectedPageIndex = selectedPageIndex + 1; break;
				case PrintingSystemCommand.ShowLastPage: SelectedPageIndex = PageCount - 1; break;
				case PrintingSystemCommand.ZoomIn: Zoom = zoom * 1.25f; break;
				case PrintingSystemCommand.ZoomOut: Zoom = zoom / 1.25f; break;
				case PrintingSystemCommand.Print: ps.PrintDlg(); break;
				case PrintingSystemCommand.PrintDirect: ps.Print(); break;
				case PrintingSystemCommand.ClosePreview: Close(); break;
				case PrintingSystemCommand.ExportXls: case PrintingSystemCommand.ExportHtm: case PrintingSystemCommand.ExportTxt: case PrintingSystemCommand.ExportCsv: Export(command); break;
			}
		}
		void Export(PrintingSystemCommand command) {
			string ext = command == PrintingSystemCommand.ExportXls ? "xls" : command == PrintingSystemCommand.ExportHtm ? "htm" : command == PrintingSystemCommand.ExportCsv ? "csv" : "txt";
			using(SaveFileDialog dlg = new SaveFileDialog()) {
				dlg.Filter = ext.ToUpper() + " files|*." + ext;
				if(dlg.ShowDialog(this) != DialogResult.OK) return;
				if(ext == "xls") ps.ExportToXls(dlg.FileName);
				else if(ext == "htm") ps.ExportToHtml(dlg.FileName);
				else ps.ExportToText(dlg.FileName, ext == "csv" ? "," : "\t");
			}
		}
		protected override void Dispose(bool disposing) {
			if(disposing) { manager.Dispose(); if(pictureBox.Image != null) pictureBox.Image.Dispose(); }
			base.Dispose(disposing);
		}
	}
}
