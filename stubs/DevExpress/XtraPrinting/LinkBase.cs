// Stands in for the grid/printing library: the link base that builds a document area by area,
// the printable and page header/footer contracts.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraPrinting.Control;

namespace DevExpress.XtraPrinting {
	public delegate void CreateAreaEventHandler(object sender, CreateAreaEventArgs e);

	public interface ILink {
		PrintingSystem PrintingSystem { get; }
		void CreateDocument();
	}
	public interface IPrintable {
		void Initialize(PrintingSystem ps, ILink link);
		void Finalize(PrintingSystem ps, ILink link);
		bool HasPropertyEditor();
		UserControl PropertyEditorControl { get; }
		void CreateArea(string areaName, BrickGraphics graph);
	}
	public interface IBrick {
		void Draw(Graphics gr, RectangleF rect);
	}
	public interface IPageHeaderFooter {
		bool ShouldSerialize();
		Form EditorForm { get; }
		void CreateMarginalHeader(BrickGraphics graph);
		void CreateMarginalFooter(BrickGraphics graph);
	}
	public class PageArea {
		public PageArea() { Content = new List<string>(); LineAlignment = BrickAlignment.Near; }
		public PageArea(string[] content, Font font, BrickAlignment lineAlignment) : this() { Content.AddRange(content); Font = font; LineAlignment = lineAlignment; }
		public List<string> Content { get; private set; }
		public Font Font { get; set; }
		public BrickAlignment LineAlignment { get; set; }
	}
	public class PageHeaderFooter : IPageHeaderFooter {
		public PageHeaderFooter() : this(new PageHeaderArea(), new PageFooterArea()) { }
		public PageHeaderFooter(PageHeaderArea header, PageFooterArea footer) { Header = header; Footer = footer; }
		public PageHeaderArea Header { get; private set; }
		public PageFooterArea Footer { get; private set; }
		public ImageCollection Images { get; set; }
		public bool ShouldSerialize() { return Header.Content.Count > 0 || Footer.Content.Count > 0; }
		public Form EditorForm { get { return null; } }
		public void CreateMarginalHeader(BrickGraphics graph) { Draw(Header, graph); }
		public void CreateMarginalFooter(BrickGraphics graph) { Draw(Footer, graph); }
		static void Draw(PageArea area, BrickGraphics graph) {
			if(area.Content.Count == 0) return;
			float width = graph.ClientPageSize.Width / area.Content.Count;
			Font font = area.Font ?? graph.DefaultFont;
			StringAlignment[] aligns = { StringAlignment.Near, StringAlignment.Center, StringAlignment.Far };
			for(int i = 0; i < area.Content.Count; i++) {
				if(string.IsNullOrEmpty(area.Content[i])) continue;
				TextBrick b = graph.DrawString(area.Content[i], Color.Black, new RectangleF(i * width, 0, width, font.Height + 4), BorderSide.None);
				b.Font = font;
				b.StringFormat = new BrickStringFormat(aligns[Math.Min(i, 2)]);
			}
		}
	}

	public abstract class LinkBase : Component, ILink {
		protected PrintingSystem ps;
		protected BrickModifier skipModifier = BrickModifier.None;
		protected LinkBase() { }
		protected LinkBase(PrintingSystem ps) { this.ps = ps; }
		protected LinkBase(IContainer container) { if(container != null) container.Add(this); }
		public PrintingSystem PrintingSystem {
			get { return ps; }
			set { ps = value; }
		}
		public DevExpress.XtraPrinting.Preview.PrintPreviewFormEx PreviewFormEx { get { return ps.PreviewFormEx; } }
		public virtual bool Landscape { get { return ps.PageSettings.Landscape; } set { if(ps != null) ps.PageSettings.Landscape = value; } }
		public virtual System.Drawing.Printing.PaperKind PaperKind { get; set; }
		public virtual System.Drawing.Printing.Margins Margins { get; set; }

		public virtual void CreateDocument() {
			if(ps == null) ps = new PrintingSystem();
			ps.ClearContent();
			BeforeCreate();
			var areas = new Dictionary<BrickModifier, BrickList>();
			BuildArea(areas, BrickModifier.MarginalHeader, CreateMarginalHeader);
			BuildArea(areas, BrickModifier.MarginalFooter, CreateMarginalFooter);
			BuildArea(areas, BrickModifier.InnerPageHeader, CreateInnerPageHeader);
			BuildArea(areas, BrickModifier.InnerPageFooter, CreateInnerPageFooter);
			BuildArea(areas, BrickModifier.ReportHeader, CreateReportHeader);
			BuildArea(areas, BrickModifier.DetailHeader, CreateDetailHeader);
			BuildArea(areas, BrickModifier.Detail, CreateDetail);
			BuildArea(areas, BrickModifier.DetailFooter, CreateDetailFooter);
			BuildArea(areas, BrickModifier.ReportFooter, CreateReportFooter);
			AfterCreate();
			ps.BuildPages(areas);
		}
		void BuildArea(Dictionary<BrickModifier, BrickList> areas, BrickModifier modifier, Action<BrickGraphics> create) {
			if((skipModifier & modifier) != 0) return;
			ps.Graph.BeginArea(modifier);
			try { create(ps.Graph); } finally { areas[modifier] = ps.Graph.EndArea(); }
		}
		public virtual void AddSubreport(PointF offset) { }
		protected virtual void BeforeCreate() { }
		protected virtual void AfterCreate() { }
		protected internal virtual void BeforeDestroy() { }
		protected virtual void HandleCommandInternal(PrintingSystemCommand command, object[] args, PrintControl printControl, ref bool handled) { }
		protected virtual bool CanHandleCommandInternal(PrintingSystemCommand command, PrintControl printControl) { return false; }
		protected virtual void CreateMarginalHeader(BrickGraphics graph) { }
		protected virtual void CreateMarginalFooter(BrickGraphics graph) { }
		protected virtual void CreateInnerPageHeader(BrickGraphics graph) { }
		protected virtual void CreateInnerPageFooter(BrickGraphics graph) { }
		protected virtual void CreateReportHeader(BrickGraphics graph) { }
		protected virtual void CreateReportFooter(BrickGraphics graph) { }
		protected virtual void CreateDetailHeader(BrickGraphics graph) { }
		protected virtual void CreateDetailFooter(BrickGraphics graph) { }
		protected virtual void CreateDetail(BrickGraphics graph) { }
		public void ShowPreview() { ps.ShowPreview(); }
		public void ShowPreviewDialog() { ps.ShowPreviewDialog(); }
		public void Print(string printerName) { ps.Print(printerName); }
		public void PrintDlg() { ps.PrintDlg(); }
		protected override void Dispose(bool disposing) {
			if(disposing && ps != null) BeforeDestroy();
			base.Dispose(disposing);
		}
	}
}
