// Stands in for the grid/printing library: the printing system (document of pages built by links,
// preview in a plain form, printing through System.Drawing.Printing, export of the document's text bricks).
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Windows.Forms;
using DevExpress.XtraPrinting.Native;

namespace DevExpress.XtraPrinting {
	public class PageEventArgs : EventArgs {
		public PageEventArgs(Page page) { Page = page; }
		public Page Page { get; private set; }
	}
	public delegate void PageEventHandler(object sender, PageEventArgs e);

	public class MarginsF {
		public MarginsF(float left, float right, float top, float bottom) { Left = left; Right = right; Top = top; Bottom = bottom; }
		public float Left { get; set; }
		public float Right { get; set; }
		public float Top { get; set; }
		public float Bottom { get; set; }
	}

	public class XtraPageSettings {
		// Document units are pixels at 96 dpi; a Letter page with half-inch margins by default.
		public XtraPageSettings() { PaperSize = new SizeF(816, 1056); Margins = new MarginsF(48, 48, 48, 48); MinMarginsF = new MarginsF(0, 0, 0, 0); }
		public SizeF PaperSize { get; set; }
		public bool Landscape { get; set; }
		public MarginsF Margins { get; set; }
		public MarginsF MinMarginsF { get; set; }
		public SizeF PageSize { get { return Landscape ? new SizeF(PaperSize.Height, PaperSize.Width) : PaperSize; } }
		public RectangleF UsablePageRect { get { SizeF s = PageSize; return new RectangleF(Margins.Left, Margins.Top, s.Width - Margins.Left - Margins.Right, s.Height - Margins.Top - Margins.Bottom); } }
		public RectangleF PageHeaderRect { get { return new RectangleF(0, 0, UsablePageRect.Width, 0); } }
		public RectangleF PageFooterRect { get { return new RectangleF(0, 0, UsablePageRect.Width, 0); } }
		public PaperKind PaperKind { get; set; }
	}

	public class Watermark {
		public bool ShowBehind { get; set; } = true;
		public string Text { get; set; } = string.Empty;
		public Image Image { get; set; }
		/// <summary>
		/// This method is empty here, so neither Text nor Image is ever drawn on a page. The
		/// library paints the watermark's text or picture on the pages.
		/// </summary>
		public void Draw(IGraphics gr, RectangleF rect, int pageIndex, int pageCount) { }
	}

	public class Document {
		readonly PrintingSystem ps;
		public Document(PrintingSystem ps) { this.ps = ps; }
		public PrintingSystem PrintingSystem { get { return ps; } }
		public int PageCount { get { return ps.Pages.Count; } }
		public bool CorrectImportBrickBounds { get; set; }
		public bool IsEmpty { get { return PageCount == 0; } }
		public string Name { get; set; } = "Document";
	}

	public class CommandSetItem {
		public bool Enabled { get; set; }
		public CommandVisibility Visibility { get; set; }
	}
	public class CommandSet {
		readonly Dictionary<PrintingSystemCommand, CommandSetItem> items = new Dictionary<PrintingSystemCommand, CommandSetItem>();
		public CommandSetItem this[PrintingSystemCommand command] {
			get { CommandSetItem i; if(!items.TryGetValue(command, out i)) items[command] = i = new CommandSetItem { Enabled = true, Visibility = CommandVisibility.All }; return i; }
		}
	}

	public static class PrintHelper {
		public static bool IsPrintingAvailable { get { return true; } }
	}

	[ToolboxItem(true)]
	public class PrintingSystem : Component, ISupportInitialize {
		void ISupportInitialize.BeginInit() { }
		void ISupportInitialize.EndInit() { }
		static Page drawingPage;
		readonly PageList pages = new PageList();
		readonly BrickGraphics graph;
		readonly CommandSet commandSet = new CommandSet();
		readonly XtraPageSettings pageSettings = new XtraPageSettings();
		readonly Watermark watermark = new Watermark();
		readonly LinkCollection links;
		readonly GdiCache gdi = new GdiCache();
		Document document;
		public PrintingSystem() { graph = new BrickGraphics(this); links = new LinkCollection(this); document = new PSLinkDocument(this); }
		public PrintingSystem(IContainer container) : this() { if(container != null) container.Add(this); }
		public static Page DrawingPage { get { return drawingPage; } set { drawingPage = value; } }
		public Document Document { get { return document; } }
		public BrickGraphics Graph { get { return graph; } }
		public PageList Pages { get { return pages; } }
		public CommandSet CommandSet { get { return commandSet; } }
		public XtraPageSettings PageSettings { get { return pageSettings; } }
		public Watermark Watermark { get { return watermark; } }
		public LinkCollection Links { get { return links; } }
		public GdiCache Gdi { get { return gdi; } }
		/// <summary>
		/// This value is only stored here and nothing reads it. In the library, setting it makes
		/// the system warn when margins lie outside the printable area.
		/// </summary>
		public bool ShowMarginsWarning { get; set; }
		public bool ShowPrintStatusDialog { get; set; }
		public void SetCommandVisibility(PrintingSystemCommand command, CommandVisibility visibility) { commandSet[command].Visibility = visibility; }
		/// <summary>
		/// The priority argument is ignored, so the last call always sets the visibility. The
		/// library takes the priority into account.
		/// </summary>
		public void SetCommandVisibility(PrintingSystemCommand command, CommandVisibility visibility, Priority priority) { commandSet[command].Visibility = visibility; }
		public void ClearContent() { pages.Clear(); graph.Clear(); document = new PSLinkDocument(this); }
		public event PageEventHandler BeforePagePaint;
		public event PageEventHandler AfterPagePaint;
		public event EventHandler AfterBuildPages;
		internal protected virtual void OnBeforePagePaint(PageEventArgs e) { if(BeforePagePaint != null) BeforePagePaint(this, e); }
		internal protected virtual void OnAfterPagePaint(PageEventArgs e) { if(AfterPagePaint != null) AfterPagePaint(this, e); }
		/// <summary>
		/// This always returns an empty list here, while the library returns the bricks marked on
		/// the given page.
		/// </summary>
		public IList GetMarkedBricks(Page page) { return new ArrayList(); }

		#region building pages
		internal void BuildPages(IDictionary<BrickModifier, BrickList> areas) {
			pages.Clear();
			RectangleF usable = pageSettings.UsablePageRect;
			BrickList mh = Area(areas, BrickModifier.MarginalHeader), mf = Area(areas, BrickModifier.MarginalFooter);
			BrickList ih = Area(areas, BrickModifier.InnerPageHeader), iff = Area(areas, BrickModifier.InnerPageFooter);
			float top = Height(mh) + Height(ih);
			float bottom = Height(mf) + Height(iff);
			float avail = Math.Max(1, usable.Height - top - bottom);
			// The report header, detail header, detail, detail footer and report footer follow each other in one stream.
			var stream = new List<KeyValuePair<Brick, RectangleF>>();
			float offset = 0;
			foreach(BrickModifier m in new[] { BrickModifier.ReportHeader, BrickModifier.DetailHeader, BrickModifier.Detail, BrickModifier.DetailFooter, BrickModifier.ReportFooter }) {
				BrickList list = Area(areas, m);
				foreach(Brick b in list) { RectangleF r = b.Rect; r.Y += offset; stream.Add(new KeyValuePair<Brick, RectangleF>(b, r)); }
				offset += Height(list);
			}
			stream.Sort((a, b) => a.Value.Y != b.Value.Y ? a.Value.Y.CompareTo(b.Value.Y) : a.Value.X.CompareTo(b.Value.X));
			PSPage page = NewPage(usable, mh, ih, iff, mf, top, bottom);
			float pageStart = 0;
			foreach(var kv in stream) {
				RectangleF r = kv.Value;
				if(r.Bottom - pageStart > avail && r.Y > pageStart && page.ContentCount > 0) {
					pageStart = r.Y;
					page = NewPage(usable, mh, ih, iff, mf, top, bottom);
				}
				r.Y = r.Y - pageStart + usable.Y + top;
				r.X += usable.X;
				page.AddAt(kv.Key, r, true);
			}
			if(AfterBuildPages != null) AfterBuildPages(this, EventArgs.Empty);
		}
		PSPage NewPage(RectangleF usable, BrickList mh, BrickList ih, BrickList iff, BrickList mf, float top, float bottom) {
			PSPage page = new PSPage(this, pages.Count, pageSettings.PageSize);
			pages.Add(page);
			Place(page, mh, usable.X, usable.Y);
			Place(page, ih, usable.X, usable.Y + Height(mh));
			Place(page, iff, usable.X, usable.Bottom - bottom);
			Place(page, mf, usable.X, usable.Bottom - Height(mf));
			return page;
		}
		static void Place(PSPage page, BrickList list, float x, float y) {
			foreach(Brick b in list) { RectangleF r = b.Rect; r.Offset(x, y); page.AddAt(b, r, false); }
		}
		static BrickList Area(IDictionary<BrickModifier, BrickList> areas, BrickModifier m) { BrickList l; return areas.TryGetValue(m, out l) ? l : new BrickList(); }
		static float Height(BrickList list) { return list.Count == 0 ? 0 : Math.Max(0, list.Bottom); }
		#endregion

		#region drawing, preview and printing
		public Bitmap DrawPage(int index, float zoom) {
			SizeF size = pageSettings.PageSize;
			Bitmap bmp = new Bitmap(Math.Max(1, (int)(size.Width * zoom)), Math.Max(1, (int)(size.Height * zoom)));
			using(Graphics g = Graphics.FromImage(bmp)) {
				g.Clear(Color.White);
				g.ScaleTransform(zoom, zoom);
				DrawPage(g, index);
			}
			return bmp;
		}
		internal void DrawPage(Graphics g, int index) {
			Page page = pages[index];
			page.DrawInternal(new GdiGraphics(g, this), new RectangleF(PointF.Empty, pageSettings.PageSize), RectangleF.Empty, false);
		}
		public void ShowPreview() { PreviewForm.Show(); }
		public void ShowPreviewDialog() { PreviewForm.ShowDialog(); }
		DevExpress.XtraPrinting.Preview.PrintPreviewFormEx previewForm;
		public DevExpress.XtraPrinting.Preview.PrintPreviewFormEx PreviewFormEx { get { return PreviewForm; } }
		internal DevExpress.XtraPrinting.Preview.PrintPreviewFormEx PreviewForm {
			get {
				if(previewForm == null || previewForm.IsDisposed) previewForm = new DevExpress.XtraPrinting.Preview.PrintPreviewFormEx(this);
				else previewForm.Reload();
				return previewForm;
			}
		}
		public PrintDocument CreatePrintDocument() {
			PrintDocument doc = new PrintDocument();
			int current = 0;
			doc.BeginPrint += (s, e) => current = 0;
			doc.PrintPage += (s, e) => {
				if(pages.Count == 0) { e.HasMorePages = false; return; }
				// Points and a transform: Mono's printer surface places text in other units than lines under Display
				// (or PageScale), and keeps the last page's transform.
				e.Graphics.PageUnit = GraphicsUnit.Point;
				e.Graphics.ResetTransform();
				e.Graphics.ScaleTransform(72f / 96f, 72f / 96f);
				Page.IsPrinting = true;
				try { DrawPage(e.Graphics, current); } finally { Page.IsPrinting = false; }
				current++;
				e.HasMorePages = current < pages.Count;
			};
			return doc;
		}
		public void Print() { Print(null); }
		public void Print(string printerName) {
			using(PrintDocument doc = CreatePrintDocument()) {
				if(!string.IsNullOrEmpty(printerName)) doc.PrinterSettings.PrinterName = printerName;
				doc.Print();
			}
		}
		public DialogResult PrintDlg() {
			using(PrintDocument doc = CreatePrintDocument())
			using(PrintDialog dlg = new PrintDialog()) {
				dlg.Document = doc;
				dlg.UseEXDialog = true;
				DialogResult r = dlg.ShowDialog();
				if(r == DialogResult.OK) doc.Print();
				return r;
			}
		}
		#endregion

		#region export of the document's text
		IEnumerable<KeyValuePair<VisualBrick, RectangleF>> TextBricks() {
			float y = 0;
			foreach(Page p in pages) {
				foreach(var kv in ((PSPage)p).Placed) if(kv.Key is VisualBrick) { RectangleF r = kv.Value; r.Y += y; yield return new KeyValuePair<VisualBrick, RectangleF>((VisualBrick)kv.Key, r); }
				y += pageSettings.PageSize.Height;
			}
		}
		public void ExportToText(string filePath) { ExportToText(filePath, "\t"); }
		public void ExportToText(string filePath, string separator) {
			ArrayList controls = new ArrayList();
			foreach(var kv in TextBricks())
				controls.Add(DevExpress.XtraPrinting.Export.Text.TextExportHelper.CreateLayoutControl(kv.Key.Text, kv.Value));
			File.WriteAllText(filePath, DevExpress.XtraPrinting.Export.Text.TextExportHelper.GetText(controls, separator));
		}
		/// <summary>
		/// Only the text of visual bricks is written: a new one-row table starts whenever Y
		/// changes, with no styles or positions. The library's HTML export reproduces the page
		/// layout and formatting.
		/// </summary>
		public void ExportToHtml(string filePath) {
			var sb = new System.Text.StringBuilder("<html><body>\n");
			foreach(string[] row in Rows()) sb.Append("<table><tr>").Append(string.Concat(Array.ConvertAll(row, c => "<td>" + System.Web.HttpUtility.HtmlEncode(c) + "</td>"))).Append("</tr></table>\n");
			sb.Append("</body></html>");
			File.WriteAllText(filePath, sb.ToString());
		}
		public void ExportToXls(string filePath) { ExportToXls(filePath, new DevExpress.XtraPrinting.Export.XLS.XlsExportOptions(false)); }
		/// <summary>
		/// Only brick texts are written, with a new row whenever Y changes and no cell formatting.
		/// The library's XLS export keeps the formatting and layout of the document.
		/// </summary>
		public void ExportToXls(string filePath, DevExpress.XtraPrinting.Export.XLS.XlsExportOptions options) {
			var rows = new List<List<object>>();
			float lastY = float.MinValue;
			foreach(var kv in TextBricks()) {
				if(kv.Value.Y != lastY) { rows.Add(new List<object>()); lastY = kv.Value.Y; }
				BrickViewData[] data = kv.Key.GetXlsData(kv.Value, options);
				rows[rows.Count - 1].Add(data.Length > 0 ? data[0].Text : kv.Key.Text);
			}
			DevExpress.XtraPrinting.Export.XLS.SpreadsheetMLWriter.Write(filePath, rows);
		}
		IEnumerable<string[]> Rows() {
			var row = new List<string>(); float lastY = float.MinValue;
			foreach(var kv in TextBricks()) {
				if(kv.Value.Y != lastY && row.Count > 0) { yield return row.ToArray(); row.Clear(); }
				lastY = kv.Value.Y; row.Add(kv.Key.Text);
			}
			if(row.Count > 0) yield return row.ToArray();
		}
		#endregion
	}
}
