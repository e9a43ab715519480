// Stands in for the grid/printing library: accessibility objects (shapes only).
namespace DevExpress.Accessibility {
	public class BaseAccessible { }
	public interface IAccessibleGridRow { }
	public interface IAccessibleGrid {
		int HeaderCount { get; }
		int RowCount { get; }
		int SelectedRow { get; }
		DevExpress.XtraEditors.ScrollBarBase HScroll { get; }
		DevExpress.XtraEditors.ScrollBarBase VScroll { get; }
		IAccessibleGridRow GetRow(int index);
		int FindRow(int x, int y);
	}
}
