/*
 * Hands event handlers the BrickGraphics passed to its internal constructor, read-only through
 * Graph.
 */
namespace DevExpress.XtraPrinting {
	using System;
	public class CreateAreaEventArgs : EventArgs {
		BrickGraphics graph;
		public BrickGraphics Graph { get { return graph; } }
		internal CreateAreaEventArgs(BrickGraphics graph) {
			this.graph = graph;
		}
	}
}
