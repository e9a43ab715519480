// Stands in for the grid/printing library: the tabbed MDI manager (plain properties).
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraTabbedMdi {
	public class XtraTabbedMdiManager : Component {
		public XtraTabbedMdiManager() { }
		public XtraTabbedMdiManager(IContainer container) { if(container != null) container.Add(this); }
		public Form MdiParent { get; set; }
	}
}
