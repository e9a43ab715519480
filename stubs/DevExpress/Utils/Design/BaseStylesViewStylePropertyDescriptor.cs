// Stands in for the grid/printing library: design-time style descriptors (pass-through).
using System.ComponentModel;

namespace DevExpress.Utils.Design {
	public static class BaseStylesViewStylePropertyDescriptor {
		public static PropertyDescriptorCollection ConvertDescriptors(PropertyDescriptorCollection pdc, TypeConverter converter) { return pdc; }
	}
	public class GridStylesViewStyleConverter : TypeConverter {
		public GridStylesViewStyleConverter(object instance) { }
	}
}
