// Stands in for the grid/printing library: the scroll bar base type.
namespace DevExpress.XtraEditors {
	public class ScrollBarBase : System.Windows.Forms.VScrollBar { }
}
