// Stands in for the grid/printing library: the bar manager and bar items of the print preview.
using System.Drawing;
using DevExpress.XtraBars;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraPrinting.Control;

namespace DevExpress.XtraPrinting.Preview {
	public class PrintBarManager : BarManager {
		public PrintBarManager() { }
		public Bar PreviewBar { get; set; }
		public PrintControl PrintControl { get; set; }
		public ZoomBarEditItem ZoomItem { get; set; }
		public MultiplePagesControlContainer MultiplePagesControlContainer { get; set; }
		public ColorPopupControlContainer ColorPopupControlContainer { get; set; }
		public BarItem PageLayoutItem { get; set; }
		public PrintPreviewBarItem GetBarItemByCommand(PrintingSystemCommand command) {
			foreach(BarItem item in Items) if(item is PrintPreviewBarItem && ((PrintPreviewBarItem)item).Command == command) return (PrintPreviewBarItem)item;
			return null;
		}
	}
	public class PreviewBar : Bar { }
	public class PrintPreviewBarItem : BarButtonItem {
		public PrintPreviewBarItem() { }
		public PrintPreviewBarItem(PrintingSystemCommand command) { Command = command; }
		public PrintingSystemCommand Command { get; set; }
	}
	public class PrintPreviewStaticItem : BarStaticItem {
		public PrintPreviewStaticItem() { }
		public PrintPreviewStaticItem(string type) { Type = type; }
		public string Type { get; set; }
	}
	public class PrintPreviewBarCheckItem : BarCheckItem {
		public PrintPreviewBarCheckItem() { }
		public PrintPreviewBarCheckItem(string caption, PrintingSystemCommand command) { Caption = caption; Command = command; }
		public PrintingSystemCommand Command { get; set; }
	}
	public class ZoomBarEditItem : BarEditItem { }
	public class PrintPreviewRepositoryItemComboBox : RepositoryItemComboBox { }
	public class ColorPopupControlContainer : PopupControlContainer {
		public PrintPreviewBarItem Item { get; set; }
		public bool DrawColorRectangle { get; set; }
		public Color ResultColor { get; set; }
	}
}
