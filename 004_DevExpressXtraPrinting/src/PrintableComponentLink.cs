/*
 * Adapts an IPrintable implementation into a link, set through Component or SetDataObject; without
 * one, CreateDocument clears the content instead of building. Before creation the link switches
 * the graphics to pixel units, decides bounds correction by reflection and initializes the
 * printable, then each area override asks the printable to draw its named area on ps.Graph. The
 * Customize command shows the printable's editor control in a dialog, and Apply or OK rebuilds the
 * document while keeping the selected preview page. The printable is finalized before the link is
 * destroyed.
 */
namespace DevExpress.XtraPrinting {
	using System;
	using System.Reflection;
	using System.ComponentModel;
	using System.Drawing;
	using System.Windows.Forms;
	using DevExpress.XtraPrinting.Native;
	using DevExpress.XtraPrinting.Control;
	using DevExpress.XtraEditors;

	[Editor("DevExpress.XtraPrinting.Design.PrintableLinkEditor,DevExpress.XtraPrinting.v6.1.Design", typeof(ComponentEditor))]
	public class PrintableComponentLink : Link {
		IPrintable printable = null;
		UserControl propertyEditor;
		[Description("Gets the type of the object to be printed by the link.")]
		public override Type PrintableObjectType { get { return typeof(IPrintable); } }
		[Category("Print Preview"), Description("Gets or sets a IPrintable user implementation printed via the current link."), DefaultValue(null)]
		public IPrintable Component { get { return printable; } set { printable = value; } }
		public PrintableComponentLink() : base() { }
		public PrintableComponentLink(PrintingSystem ps) : base(ps) { }
		public PrintableComponentLink(IContainer container) : base(container) { }
		/// <summary>
		/// Data that is not an IPrintable is ignored, leaving any earlier printable in place.
		/// </summary>
		public override void SetDataObject(object data) {
			if(data is IPrintable)
				printable = data as IPrintable;
		}
		/// <summary>
		/// BeforeCreate and the area overrides dereference printable without a null check, so the
		/// base build runs only when one is set.
		/// </summary>
		public override void CreateDocument() {
			if(printable == null) 
				ps.ClearContent();
			else
				base.CreateDocument();
		}
		public override void AddSubreport(PointF offset) {
			if(printable != null)
				base.AddSubreport(offset);
		}
		protected override void BeforeCreate() {
			base.BeforeCreate();
			// Correction is true unless the printable type declares a bool
			// ShouldCorrectImportBrickBounds method that returns false.
			ps.Document.CorrectImportBrickBounds = ShouldCorrectImportBrickBounds(printable);
			ps.Graph.PageUnit = GraphicsUnit.Pixel;
			printable.Initialize(ps, this);
			if(printable.HasPropertyEditor()) {
				ps.SetCommandVisibility(PrintingSystemCommand.Customize, CommandVisibility.All, Priority.Low);
				ps.CommandSet[PrintingSystemCommand.Customize].Enabled = true;
			}
		}
		/// <summary>
		/// The method is looked up, public or not, on the topmost IPrintable type found by
		/// GetPrintableType. A null object, a missing method or a non-bool return type all give
		/// true.
		/// </summary>
		bool ShouldCorrectImportBrickBounds(object obj) {
			if(obj != null) {
				Type type = GetPrintableType(obj.GetType());
				MethodInfo info = type.GetMethod("ShouldCorrectImportBrickBounds", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance);
				if(info != null && info.ReturnType == typeof(bool)) {
					return (bool)info.Invoke(obj, null);
				}
			}
			return true;
		}
		/// <summary>
		/// Climbs while the base type still implements IPrintable: for D : C : B with only B
		/// implementing it, D and C are skipped and B is returned.
		/// </summary>
		Type GetPrintableType(Type type) {
			while(typeof(IPrintable).IsAssignableFrom(type.BaseType))
				type = type.BaseType;
			return type;
		}
		/// <summary>
		/// Clears the cached editor, so the next Customize fetches PropertyEditorControl from the
		/// printable again.
		/// </summary>
		protected override void AfterCreate() {
			base.AfterCreate();
			this.propertyEditor = null;
		}
		/// <summary>
		/// The printable is finalized while the base link is still intact.
		/// </summary>
		protected internal override void BeforeDestroy() {
			if(printable != null)
				printable.Finalize(ps, this);
			base.BeforeDestroy();
		}
		/// <summary>
		/// Marginal header and footer run the base output first, while the inner page header and
		/// the report header and footer let the printable draw before the base. The remaining areas
		/// replace the base output entirely.
		/// </summary>
		protected override void CreateMarginalHeader(BrickGraphics graph) {
			base.CreateMarginalHeader(graph);
			printable.CreateArea("MarginalHeader", ps.Graph);
		}
		protected override void CreateMarginalFooter(BrickGraphics graph) {
			base.CreateMarginalFooter(graph);
			printable.CreateArea("MarginalFooter", ps.Graph);
		}
		protected override void CreateInnerPageHeader(BrickGraphics graph) {
			printable.CreateArea("InnerPageHeader", ps.Graph);
			base.CreateInnerPageHeader(graph);
		}
		protected override void CreateInnerPageFooter(BrickGraphics graph) {
			printable.CreateArea("InnerPageFooter", ps.Graph);
		}
		protected override void CreateDetailHeader(BrickGraphics graph) {
			printable.CreateArea("DetailHeader", ps.Graph);
		}
		protected override void CreateDetailFooter(BrickGraphics graph) {
			printable.CreateArea("DetailFooter", ps.Graph);
		}
		protected override void CreateReportHeader(BrickGraphics graph) {
			printable.CreateArea("ReportHeader", ps.Graph);
			base.CreateReportHeader(graph);
		}
		protected override void CreateDetail(BrickGraphics graph) {
			printable.CreateArea("Detail", ps.Graph);
		}
		protected override void CreateReportFooter(BrickGraphics graph) {
			printable.CreateArea("ReportFooter", ps.Graph);
			base.CreateReportFooter(graph);
		}
		protected override void HandleCommandInternal(PrintingSystemCommand command, object[] args, PrintControl printControl, ref bool handled) {
			if((command == PrintingSystemCommand.Customize) && (printable != null)) {
				// The editor control is cached and reused across Customize invocations until
				// AfterCreate or a Cancel button clears it.
				if(propertyEditor == null)
					this.propertyEditor = printable.PropertyEditorControl;
				if(propertyEditor != null) {
					ComponentEditorForm editorForm = new ComponentEditorForm(printable, propertyEditor);
					editorForm.ButtonClicked += new EventHandler(editorForm_ButtonClicked);
					// The dialog takes its look and feel from the preview control that issued the
					// command.
					editorForm.LookAndFeel.ParentLookAndFeel = printControl.LookAndFeel;
					editorForm.ShowDialog(printControl);
				}
			}
			else
				base.HandleCommandInternal(command, args, printControl, ref handled);
		}
		protected override bool CanHandleCommandInternal(PrintingSystemCommand command, PrintControl printControl) {
			// Because && binds tighter than ||, Customize counts as handled whenever a printable
			// is set, even one with no editor control. Other commands go to the base.
			return (command == PrintingSystemCommand.Customize) && (printable != null) || base.CanHandleCommandInternal(command, printControl);
		}
		/// <summary>
		/// The selected page index is saved before the rebuild and restored afterward, so the
		/// preview stays on the same page. Any button whose DialogResult is Cancel drops the cached
		/// editor.
		/// </summary>
		void editorForm_ButtonClicked(object sender, EventArgs e) {
			if(sender is SimpleButton) {
				string btnText = ( sender as SimpleButton ).Text;
				if(btnText.Equals("Apply") || btnText.Equals("OK")) {
					int currentPage = PreviewFormEx.SelectedPageIndex;
					CreateDocument();
					PreviewFormEx.SelectedPageIndex = currentPage;
				}
				if(( sender as SimpleButton ).DialogResult == DialogResult.Cancel)
					this.propertyEditor = null;
			}
		}
	}
}
