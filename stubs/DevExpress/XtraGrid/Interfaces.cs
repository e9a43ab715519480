// Stands in for the grid/printing library: interfaces grid views implement.
namespace DevExpress.XtraGrid {
	public interface IGridDesignTime { }
	public interface IGridLookUp {
		void Setup();
		void Show(object editValue, string filterText);
		void SetDisplayFilter(string text);
	}
}
