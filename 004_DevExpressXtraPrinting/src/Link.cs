/*
 * Builds a printable document by drawing page and report areas into the BrickGraphics the base
 * class passes in. For the marginal header and footer, the assigned page header/footer object
 * draws first. Every area then raises its own event so handlers can add more content. Handlers are
 * kept in the inherited Events list, keyed by static objects. If an owning composite link is set,
 * document creation is handed to it. The class also handles the command that edits the page
 * header/footer: it shows the editor form, rebuilds the document and restores the page the user
 * had selected.
 */
using System;
using System.ComponentModel;
using System.Drawing.Design;
using DevExpress.XtraPrinting.Control;
using DevExpress.XtraPrinting.Native;

namespace DevExpress.XtraPrinting {
	public class Link : LinkBase, ILink, IAccessible {
		/// <summary>
		/// Each static object is a unique key into the inherited Events list, one per report area,
		/// and is shared by all instances.
		/// </summary>
		static readonly object CreateMarginalHeaderEvent = new object();
		static readonly object CreateMarginalFooterEvent = new object();
		static readonly object CreateInnerPageHeaderEvent = new object();
		static readonly object CreateInnerPageFooterEvent = new object();
		static readonly object CreateReportHeaderEvent = new object();
		static readonly object CreateReportFooterEvent = new object();
		static readonly object CreateDetailHeaderEvent = new object();
		static readonly object CreateDetailFooterEvent = new object();
		static readonly object CreateDetailEvent = new object();

		protected bool fEnablePageDialog = true;
		protected IPageHeaderFooter pageHF;
		ImageCollection images;
		/// <summary>
		/// When set, CreateDocument rebuilds this composite link instead of building this link on
		/// its own.
		/// </summary>
		DevExpress.XtraPrintingLinks.CompositeLink owner = null;
		internal DevExpress.XtraPrintingLinks.CompositeLink Owner {
			get { return owner; }
			set { owner = value; }
		}
		[
		Browsable(false),
		Description("Gets the type of the object to be printed.")
		]
		public virtual Type PrintableObjectType {
			// Virtual, so derived links can report a more specific type. The base answer is
			// typeof(object).
			get { return typeof(object);  }
		}
		[
		DefaultValue(BrickModifier.None),
		Description("Gets or sets report areas that should be skipped."),
		Editor("DevExpress.XtraPrinting.Design.SelectAreaEditor,DevExpress.XtraPrinting.v6.1.Design", typeof(UITypeEditor)),
		Browsable(true),
		Category("Print Preview")		
		]
		public   BrickModifier SkipArea {
			// Reads and writes the skipModifier field declared in the base class.
			get { return skipModifier; }
			set { skipModifier = value; }
		}
		[
		Editor("DevExpress.XtraPrinting.Design.PageHeaderFooterEditor,DevExpress.XtraPrinting.v6.1.Design", typeof(UITypeEditor)),
		Category("PageHeaderFooter"),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
		Description("Gets or sets the object used to fill the document's area that is occupied by the page header and page footer."),
		Browsable(true)
		]
		public virtual object PageHeaderFooter {
			get { return pageHF; }
			// A value that is not an IPageHeaderFooter, including null, is ignored and the
			// previous object stays. The image step below still runs in that case, and re-hands
			// this link's images to the current concrete PageHeaderFooter.
			set { 
				if(value is IPageHeaderFooter)
					pageHF = (IPageHeaderFooter)value;
				if(pageHF is PageHeaderFooter)
					((PageHeaderFooter)pageHF).Images = images;
			}
		}
		[
		Description("Enables the Page Content Editor dialog used for editing a document page's headers and footers."),
		Category("PageHeaderFooter"),
		DefaultValue(true)
		]
		public bool EnablePageDialog {
			// BeforeCreate reads this; when false, the edit command is enabled only in design
			// mode.
			get { return fEnablePageDialog; }
			set { fEnablePageDialog = value; }
		}
		[
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		Description("Represents a collection of images which can be added to the page's headers and footers. "),
		Category("PageHeaderFooter"),
		Editor("System.Windows.Forms.Design.ImageCollectionEditor, System.Design", typeof(UITypeEditor))
		]
		public ImageCollection Images {
			// Read-only; InitializeComponent creates the instance and it is the same collection
			// handed to the page header/footer.
			get { return images ; }
		}
		#region Events
		[Category("Report Area"), Description("Occurs when a marginal page header section of the document is being generated.")]
		public event CreateAreaEventHandler CreateMarginalHeaderArea {
			// AddHandler combines the new delegate with any already stored under this key; the
			// other area events work the same way.
			add { Events.AddHandler(CreateMarginalHeaderEvent, value); }
			remove { Events.RemoveHandler(CreateMarginalHeaderEvent, value); }
		}
		[Category("Report Area"), Description("Occurs when a marginal page footer section of the document is being generated.")]
		public event CreateAreaEventHandler CreateMarginalFooterArea {
			add { Events.AddHandler(CreateMarginalFooterEvent, value); }
			remove { Events.RemoveHandler(CreateMarginalFooterEvent, value); }
		}
		[Category("Report Area"), Description("Occurs when an inner page header section of the document is being generated.")]
		public event CreateAreaEventHandler CreateInnerPageHeaderArea {
			add { Events.AddHandler(CreateInnerPageHeaderEvent, value); }
			remove { Events.RemoveHandler(CreateInnerPageHeaderEvent, value); }
		}
		[Category("Report Area"), Description("Occurs when an inner page footer section of the document is being generated.")]
		public event CreateAreaEventHandler CreateInnerPageFooterArea {
			add { Events.AddHandler(CreateInnerPageFooterEvent, value); }
			remove { Events.RemoveHandler(CreateInnerPageFooterEvent, value); }
		}
		[Category("Report Area"), Description("Occurs when a report header section of the document is being generated.")]
		public event CreateAreaEventHandler CreateReportHeaderArea {
			add { Events.AddHandler(CreateReportHeaderEvent, value); }
			remove { Events.RemoveHandler(CreateReportHeaderEvent, value); }
		}
		[Category("Report Area"), Description("Occurs when a report footer section of the document is being generated.")]
		public event CreateAreaEventHandler CreateReportFooterArea {
			add { Events.AddHandler(CreateReportFooterEvent, value); }
			remove { Events.RemoveHandler(CreateReportFooterEvent, value); }
		}
		[Category("Report Area"), Description("Occurs when a detail header section of the document is being generated.")]
		public event CreateAreaEventHandler CreateDetailHeaderArea {
			add { Events.AddHandler(CreateDetailHeaderEvent, value); }
			remove { Events.RemoveHandler(CreateDetailHeaderEvent, value); }
		}
		[Category("Report Area"), Description("Occurs when a detail footer section of the document is being generated.")]
		public event CreateAreaEventHandler CreateDetailFooterArea {
			add { Events.AddHandler(CreateDetailFooterEvent, value); }
			remove { Events.RemoveHandler(CreateDetailFooterEvent, value); }
		}
		[Category("Report Area"), Description("Occurs when a detail section of the document is being generated.")]
		public event CreateAreaEventHandler CreateDetailArea {
			add { Events.AddHandler(CreateDetailEvent, value); }
			remove { Events.RemoveHandler(CreateDetailEvent, value); }
		}
		void OnCreateMarginalHeader(CreateAreaEventArgs e) {
			// A null delegate means no handler is attached, so nothing is raised; each On method
			// below follows this pattern.
			CreateAreaEventHandler handler = (CreateAreaEventHandler)Events[CreateMarginalHeaderEvent];
			if(handler != null) handler(this, e);
		}
		void OnCreateMarginalFooter(CreateAreaEventArgs e) {
			CreateAreaEventHandler handler = (CreateAreaEventHandler)Events[CreateMarginalFooterEvent];
			if(handler != null) handler(this, e);
		}
		void OnCreateInnerPageHeader(CreateAreaEventArgs e) {
			CreateAreaEventHandler handler = (CreateAreaEventHandler)Events[CreateInnerPageHeaderEvent];
			if(handler != null) handler(this, e);
		}
		void OnCreateInnerPageFooter(CreateAreaEventArgs e) {
			CreateAreaEventHandler handler = (CreateAreaEventHandler)Events[CreateInnerPageFooterEvent];
			if(handler != null) handler(this, e);
		}
		void OnCreateReportHeader(CreateAreaEventArgs e) {
			CreateAreaEventHandler handler = (CreateAreaEventHandler)Events[CreateReportHeaderEvent];
			if(handler != null) handler(this, e);
		}
		void OnCreateReportFooter(CreateAreaEventArgs e) {
			CreateAreaEventHandler handler = (CreateAreaEventHandler)Events[CreateReportFooterEvent];
			if(handler != null) handler(this, e);
		}
		void OnCreateDetailHeader(CreateAreaEventArgs e) {
			CreateAreaEventHandler handler = (CreateAreaEventHandler)Events[CreateDetailHeaderEvent];
			if(handler != null) handler(this, e);
		}
		void OnCreateDetailFooter(CreateAreaEventArgs e) {
			CreateAreaEventHandler handler = (CreateAreaEventHandler)Events[CreateDetailFooterEvent];
			if(handler != null) handler(this, e);
		}
		void OnCreateDetail(CreateAreaEventArgs e) {
			CreateAreaEventHandler handler = (CreateAreaEventHandler)Events[CreateDetailEvent];
			if(handler != null) handler(this, e);
		}
		#endregion
		/// <summary>
		/// Every constructor calls InitializeComponent, so Images and a default page header/footer
		/// exist before the link is used.
		/// </summary>
		public Link() {
			InitializeComponent();
		}
		public Link(PrintingSystem ps) : base(ps) {
			InitializeComponent();
		}
		public Link(System.ComponentModel.IContainer container) : base(container) {
			InitializeComponent();
		}
		/// <summary>
		/// Does nothing here; it is a virtual hook for derived links that take a data object.
		/// </summary>
		public virtual void SetDataObject(object data) {
		}
		/// <summary>
		/// Order matters: the PageHeaderFooter setter copies the current images reference into the
		/// new object, so creating images second would hand it null.
		/// </summary>
		void InitializeComponent() {
			images = new ImageCollection();
			PageHeaderFooter = new PageHeaderFooter();
		}
		/// <summary>
		/// Follows the designer's ShouldSerialize naming convention. It returns false when no
		/// header/footer is set; otherwise the object itself decides.
		/// </summary>
		protected bool ShouldSerializePageHeaderFooter() {
			return pageHF != null ? pageHF.ShouldSerialize() : false;
		}
		/// <summary>
		/// Only EditPageHF is handled here; every other command goes to the base class. When the
		/// form supports look and feel, it inherits the print control's look and feel so the dialog
		/// matches the preview.
		/// </summary>
		protected override void HandleCommandInternal(PrintingSystemCommand command, object[] args, PrintControl printControl, ref bool handled) {
			if(command == PrintingSystemCommand.EditPageHF) {
				System.Windows.Forms.Form pageHFForm = ((IPageHeaderFooter)PageHeaderFooter).EditorForm;
				if(pageHFForm is DevExpress.LookAndFeel.ISupportLookAndFeel)
					((DevExpress.LookAndFeel.ISupportLookAndFeel)pageHFForm).LookAndFeel.ParentLookAndFeel = printControl.LookAndFeel;
				// Any result other than Cancel rebuilds the document. The selected page index is
				// saved first and set again afterwards: a user on page 3 who presses OK is still
				// on page 3 after the rebuild.
				if(pageHFForm != null && pageHFForm.ShowDialog() != System.Windows.Forms.DialogResult.Cancel) {
					int selectedPageIndex = printControl.SelectedPageIndex;
					CreateDocument();
					printControl.SelectedPageIndex = selectedPageIndex;
				}
			}
			else
				base.HandleCommandInternal(command, args, printControl, ref handled);
		}
		protected override bool CanHandleCommandInternal(PrintingSystemCommand command, PrintControl printControl) {
			// EditPageHF is always reported as handleable, whatever the base class answers, so the
			// command reaches HandleCommandInternal.
			return (command == PrintingSystemCommand.EditPageHF || base.CanHandleCommandInternal(command, printControl));
		}
		public virtual void CreateDocument(PrintingSystem ps) {
			// A null printing system is ignored: the stored one is kept and no document is built.
			if(ps != null) {
				this.ps = ps;
				CreateDocument();
			}
		}
		public override void CreateDocument() {
			// A link inside a composite link rebuilds the whole composite, so its pages stay
			// together with the other links' pages.
			if(owner != null)
				owner.CreateDocument();
			else
				base.CreateDocument();
		}
		#region Printing members
		protected override void BeforeCreate() {
			base.BeforeCreate();
			// The edit command is shown and enabled only in design mode or when the dialog is
			// enabled, and only when the current document is a PSLinkDocument.
			if(DesignMode || EnablePageDialog) {
				if(ps.Document is DevExpress.XtraPrinting.Native.PSLinkDocument) {
					ps.SetCommandVisibility(PrintingSystemCommand.EditPageHF, CommandVisibility.All, Priority.Low);
					ps.CommandSet[PrintingSystemCommand.EditPageHF].Enabled = true;
				}
			}
		}
		protected override void CreateMarginalHeader(BrickGraphics graph) {
			// The header/footer object draws first, then event handlers add to the same graphics;
			// the marginal footer follows the same order.
			if(pageHF != null) pageHF.CreateMarginalHeader(graph);
			OnCreateMarginalHeader(new CreateAreaEventArgs(graph));
		}
		protected override void CreateMarginalFooter(BrickGraphics graph) {
			if(pageHF != null) pageHF.CreateMarginalFooter(graph);
			OnCreateMarginalFooter(new CreateAreaEventArgs(graph));
		}
		protected override void CreateInnerPageHeader(BrickGraphics graph) {
			// Inner page, detail and report areas have no built-in content, so only event handlers
			// draw into them.
			OnCreateInnerPageHeader(new CreateAreaEventArgs(graph));
		}
		protected override void CreateInnerPageFooter(BrickGraphics graph) {
			OnCreateInnerPageFooter(new CreateAreaEventArgs(graph));
		}
		protected override void CreateDetailHeader(BrickGraphics graph) {
			OnCreateDetailHeader(new CreateAreaEventArgs(graph));
		}
		protected override void CreateDetailFooter(BrickGraphics graph) {
			OnCreateDetailFooter(new CreateAreaEventArgs(graph));
		}
		protected override void CreateReportHeader(BrickGraphics graph) {
			OnCreateReportHeader(new CreateAreaEventArgs(graph));
		}
		protected override void CreateReportFooter(BrickGraphics graph) {
			OnCreateReportFooter(new CreateAreaEventArgs(graph));
		}
		protected override void CreateDetail(BrickGraphics graph) {
			OnCreateDetail(new CreateAreaEventArgs(graph));
		}
		#endregion
		/// <summary>
		/// Each IAccessible member passes this link and the given name and arguments to Accessor.
		/// </summary>
		object IAccessible.InvokeMethod(string name, object[] args) { return Accessor.InvokeMethod(this, name, args); }
		object IAccessible.GetProperty(string name) { return Accessor.GetProperty(this, name); }
		void IAccessible.SetProperty(string name, object value) { Accessor.SetProperty(this, name, value); }
	}
}
