// Stands in for the grid/printing library: the control that shows a document's pages.
using DevExpress.LookAndFeel;

namespace DevExpress.XtraPrinting.Control {
	public class PrintControl : System.Windows.Forms.Control, ISupportLookAndFeel {
		readonly UserLookAndFeel lookAndFeel;
		public PrintControl() { lookAndFeel = new UserLookAndFeel(this); MaxPageColumns = 2; MaxPageRows = 3; }
		public UserLookAndFeel LookAndFeel { get { return lookAndFeel; } }
		public int SelectedPageIndex { get; set; }
		public int MaxPageColumns { get; set; }
		public int MaxPageRows { get; set; }
		public PrintingSystem PrintingSystem { get; set; }
	}
}
