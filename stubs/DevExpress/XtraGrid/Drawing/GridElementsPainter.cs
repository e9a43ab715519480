// Stands in for the grid/printing library: the grid's painter factory and painter classes (shapes only).
using DevExpress.LookAndFeel;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraGrid.Views.Base;

namespace DevExpress.XtraGrid.Drawing {
	public class GridElementsPainter {
		readonly BaseView view;
		public GridElementsPainter(BaseView view) { this.view = view; }
		public BaseView View { get { return view; } }
		protected UserLookAndFeel ElementsLookAndFeel { get { return view != null && view.GridControl != null ? view.GridControl.LookAndFeel : new UserLookAndFeel(null); } }
		/// <summary>
		/// ElementsStyle is fixed at Flat in this stub whatever the look and feel, while the
		/// library's painter takes the style from the active look and feel.
		/// </summary>
		protected virtual ActiveLookAndFeelStyle ElementsStyle { get { return ActiveLookAndFeelStyle.Flat; } }
		/// <summary>
		/// Each factory here returns a bare painter that draws nothing, and the constructors below
		/// drop their painter arguments; the library's factories build working painters for the
		/// active style.
		/// </summary>
		protected virtual HeaderObjectPainter CreateColumnPainter() { return new HeaderObjectPainter(new ObjectPainter()); }
		protected virtual ObjectPainter CreateHeaderFilterButtonPainter() { return new ObjectPainter(); }
		protected virtual ObjectPainter CreateHeaderSmartFilterButtonPainter() { return new ObjectPainter(); }
		protected virtual ObjectPainter CreateColumnSortedShapePainter() { return new ObjectPainter(); }
		protected virtual ObjectPainter CreateSpecialTopRowPainter() { return new ObjectPainter(); }
		protected virtual IndicatorObjectPainter CreateIndicatorPainter() { return new IndicatorObjectPainter(); }
		protected virtual IndicatorObjectPainter CreateColumnIndicatorPainter() { return new IndicatorObjectPainter(); }
		protected virtual GridFilterPanelPainter CreateFilterPanelPainter() { return new GridFilterPanelPainter(); }
		protected virtual FooterCellPainter CreateGroupFooterCellPainter() { return new FooterCellPainter(); }
		protected virtual FooterPanelPainter CreateGroupFooterPanelPainter() { return new FooterPanelPainter(); }
		protected virtual GridGroupPanelPainter CreateGroupPanelPainter() { return new GridGroupPanelPainter(); }
		protected virtual GridGroupRowPainter CreateGroupRowPainter() { return new GridGroupRowPainter(); }
	}
	public class IndicatorObjectPainter : ObjectPainter {
		public IndicatorObjectPainter() { }
		public IndicatorObjectPainter(ObjectPainter buttonPainter) { }
	}
	public class WebIndicatorButtonObjectPainter : ObjectPainter { }
	public class Style3DIndicatorObjectPainter : IndicatorObjectPainter { }
	public class UltraFlatIndicatorObjectPainter : IndicatorObjectPainter { }
	public class XPIndicatorObjectPainter : IndicatorObjectPainter { }
	public class Office2003IndicatorObjectPainter : IndicatorObjectPainter { }
	public class FooterCellPainter : ObjectPainter { }
	public class FooterPanelPainter : ObjectPainter { }
	public class GridGroupFooterCellPainter : FooterCellPainter {
		public GridGroupFooterCellPainter(ObjectPainter borderPainter) { }
	}
	public class GridGroupFooterPanelPainter : FooterPanelPainter {
		public GridGroupFooterPanelPainter(ObjectPainter buttonPainter) { }
	}
	public class Office2003FooterCellPainter : FooterCellPainter { }
	public class Office2003FooterPanelObjectPainter : ObjectPainter { }
	public class GridUltraFlatButtonPainter : ObjectPainter { }
	public class GridWindowsXPButtonPainter : ObjectPainter { }
	public class GridFilterPanelPainter : ObjectPainter {
		public GridFilterPanelPainter() { }
		public GridFilterPanelPainter(ObjectPainter buttonPainter, ObjectPainter checkPainter) { }
	}
	public class Office2003GridFilterPanelPainter : GridFilterPanelPainter { }
	public class GridGroupPanelPainter : ObjectPainter { }
	public class Office2003GridGroupPanelPainter : GridGroupPanelPainter { }
	public class GridGroupRowPainter : ObjectPainter { }
	public class Office2003GridGroupRowPainter : GridGroupRowPainter {
		public Office2003GridGroupRowPainter(GridElementsPainter elementsPainter) { }
	}
	public class Office2003GridFilterButtonPainter : ObjectPainter { }
	public class GridSmartOffice2003FilterButtonPainter : ObjectPainter { }
	public class GridSpecialTopRowIndentUltraFlatPainter : ObjectPainter { }
	public class GridTopNewItemRowIndentOffice2003Painter : ObjectPainter { }
}
