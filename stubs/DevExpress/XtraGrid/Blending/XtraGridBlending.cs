// Stands in for the grid/printing library: alpha blending of a grid (plain properties).
using System.ComponentModel;

namespace DevExpress.XtraGrid.Blending {
	public class XtraGridBlending : Component {
		public XtraGridBlending() { }
		public XtraGridBlending(IContainer container) { if(container != null) container.Add(this); }
		public bool Enabled { get; set; }
		public GridControl GridControl { get; set; }
		public bool AlphaStyles { get; set; }
	}
}
