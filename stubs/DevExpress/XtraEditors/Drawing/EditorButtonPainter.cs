// Stands in for the grid/printing library: editor button painters (shapes only).
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Drawing {
	/// <summary>
	/// Painter types with no drawing logic; GetPainter ignores its border style and returns a new
	/// plain EditorButtonPainter.
	/// </summary>
	public class EditorButtonPainter : ObjectPainter {
		public EditorButtonPainter() { }
		public EditorButtonPainter(ObjectPainter buttonPainter) { }
	}
	public class WindowsXPEditorButtonPainter : EditorButtonPainter { }
	public class GridFilterButtonPainter : ObjectPainter {
		public GridFilterButtonPainter(ObjectPainter buttonPainter) { }
	}
	public static class EditorButtonHelper {
		public static EditorButtonPainter GetPainter(BorderStyles style) { return new EditorButtonPainter(); }
	}
}
