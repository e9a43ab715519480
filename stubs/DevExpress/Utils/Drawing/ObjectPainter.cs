// Stands in for the grid/printing library: the look-and-feel painter classes (shapes only, nothing paints through them).
using DevExpress.LookAndFeel;

namespace DevExpress.Utils.Drawing {
	public class ObjectPainter { }
	public class HeaderObjectPainter : ObjectPainter {
		public HeaderObjectPainter(ObjectPainter buttonPainter) { }
	}
	public class WebFlatButtonObjectPainter : ObjectPainter { }
	public class HeaderWebButtonObjectPainter : ObjectPainter { }
	public class Style3DButtonObjectPainter : ObjectPainter { }
	public class Border3DSunkenPainter : ObjectPainter { }
	public class SimpleBorderPainter : ObjectPainter { }
	public class TextFlatBorderPainter : ObjectPainter { }
	public class WindowsXPCheckObjectPainter : ObjectPainter { }
	public class FlatSortedShapeObjectPainter : ObjectPainter { }
	public static class CheckPainterHelper {
		/// <summary>
		/// Ignores the look and feel and returns a plain painter, unlike the library.
		/// </summary>
		public static ObjectPainter GetPainter(UserLookAndFeel lookAndFeel) { return new ObjectPainter(); }
	}
}
