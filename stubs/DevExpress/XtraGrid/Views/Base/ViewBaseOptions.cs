// Stands in for the grid/printing library: the view options base and the plain option sets of column views.
using DevExpress.Utils.Controls;
using DevExpress.Utils.Serializing;

namespace DevExpress.XtraGrid.Views.Base {
	public class ViewBaseOptions : BaseOptions {
		// Sets a field and reports the change like the option classes of 003 do.
		protected void Set<T>(ref T field, T value, string name) {
			if(object.Equals(field, value)) return;
			T old = field; field = value;
			OnChanged(new BaseOptionChangedEventArgs(name, old, value));
		}
	}
	public class ColumnViewOptionsBehavior : ViewBaseOptions {
		bool editable = true, allowIncrementalSearch, readOnly, autoPopulateColumns = true, autoSelectAllInEditor = true;
		[XtraSerializableProperty] public virtual bool Editable { get { return editable; } set { Set(ref editable, value, "Editable"); } }
		[XtraSerializableProperty] public virtual bool AllowIncrementalSearch { get { return allowIncrementalSearch; } set { Set(ref allowIncrementalSearch, value, "AllowIncrementalSearch"); } }
		[XtraSerializableProperty] public virtual bool ReadOnly { get { return readOnly; } set { Set(ref readOnly, value, "ReadOnly"); } }
		[XtraSerializableProperty] public virtual bool AutoPopulateColumns { get { return autoPopulateColumns; } set { Set(ref autoPopulateColumns, value, "AutoPopulateColumns"); } }
		[XtraSerializableProperty] public virtual bool AutoSelectAllInEditor { get { return autoSelectAllInEditor; } set { Set(ref autoSelectAllInEditor, value, "AutoSelectAllInEditor"); } }
	}
	public class ColumnViewOptionsSelection : ViewBaseOptions {
		bool multiSelect, enableAppearanceFocusedCell = true, enableAppearanceFocusedRow = true, enableAppearanceHideSelection = true;
		[XtraSerializableProperty] public virtual bool MultiSelect { get { return multiSelect; } set { Set(ref multiSelect, value, "MultiSelect"); } }
		[XtraSerializableProperty] public virtual bool EnableAppearanceFocusedCell { get { return enableAppearanceFocusedCell; } set { Set(ref enableAppearanceFocusedCell, value, "EnableAppearanceFocusedCell"); } }
		[XtraSerializableProperty] public virtual bool EnableAppearanceFocusedRow { get { return enableAppearanceFocusedRow; } set { Set(ref enableAppearanceFocusedRow, value, "EnableAppearanceFocusedRow"); } }
		[XtraSerializableProperty] public virtual bool EnableAppearanceHideSelection { get { return enableAppearanceHideSelection; } set { Set(ref enableAppearanceHideSelection, value, "EnableAppearanceHideSelection"); } }
	}
	public class ColumnViewOptionsNavigation : ViewBaseOptions {
		bool autoFocusNewRow, autoMoveRowFocus = true, enterMoveNextColumn;
		[XtraSerializableProperty] public virtual bool AutoFocusNewRow { get { return autoFocusNewRow; } set { Set(ref autoFocusNewRow, value, "AutoFocusNewRow"); } }
		[XtraSerializableProperty] public virtual bool AutoMoveRowFocus { get { return autoMoveRowFocus; } set { Set(ref autoMoveRowFocus, value, "AutoMoveRowFocus"); } }
		[XtraSerializableProperty] public virtual bool EnterMoveNextColumn { get { return enterMoveNextColumn; } set { Set(ref enterMoveNextColumn, value, "EnterMoveNextColumn"); } }
	}
	public class ColumnViewOptionsView : ViewBaseOptions {
		bool showFilterPanel = true;
		[XtraSerializableProperty] public virtual bool ShowFilterPanel { get { return showFilterPanel; } set { Set(ref showFilterPanel, value, "ShowFilterPanel"); } }
	}
}
