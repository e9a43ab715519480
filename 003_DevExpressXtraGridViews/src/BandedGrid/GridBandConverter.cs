/*
 * Supplies a grid band's properties to design-time property grids: the standard component
 * descriptors are fetched first, then rewritten by ConvertDescriptors with a style converter bound
 * to the edited instance.
 */
using System;
using System.ComponentModel;
using DevExpress.Utils.Design;
using DevExpress.XtraGrid.Design;

namespace DevExpress.XtraGrid.Views.BandedGrid {
	public class GridBandConverter : System.ComponentModel.ComponentConverter {
		public GridBandConverter(Type type) : base(type) {}
	
		public override PropertyDescriptorCollection GetProperties(ITypeDescriptorContext context, object _value, Attribute[] attributes) {
			PropertyDescriptorCollection pdc = base.GetProperties(context, _value, attributes);
			return BaseStylesViewStylePropertyDescriptor.ConvertDescriptors(pdc, new GridStylesViewStyleConverter(context.Instance));
		}
	}
}
