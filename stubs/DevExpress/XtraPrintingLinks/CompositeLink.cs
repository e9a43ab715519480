// Stands in for the grid/printing library: a link that prints several links one after another.
using System.ComponentModel;
using DevExpress.XtraPrinting;

namespace DevExpress.XtraPrintingLinks {
	public class CompositeLink : Link {
		public CompositeLink() { }
		public CompositeLink(PrintingSystem ps) : base(ps) { }
		public CompositeLink(IContainer container) : base(container) { }
	}
}
