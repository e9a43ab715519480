/*
 * Supplies two kinds of drawing support for the grid view. ScrollPositionInfo records the handles
 * and bounds of the first scrollable row and the last fully visible row. After a layout change it
 * compares them with the new rows to derive a vertical shift and the y where that shift starts.
 * The remaining classes derive from GridElementsPainter, and each overrides some of its factory
 * methods so that the indicator, header filter button, group footer, filter panel and similar
 * elements are drawn by painters for one look-and-feel style. Any factory method a class does not
 * override keeps the base choice.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.Drawing;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Base.ViewInfo;
using DevExpress.XtraGrid.Views.Grid.ViewInfo;
using DevExpress.XtraGrid.Drawing;
using DevExpress.XtraEditors.Controls;
using DevExpress.LookAndFeel;
using DevExpress.Accessibility;
using DevExpress.Utils.Text;
using DevExpress.Data.Utils;
using DevExpress.Data.Async.Helpers;

namespace DevExpress.XtraGrid.Views.Grid.Drawing {
    /// <summary>
    /// Holds one snapshot at a time: Save overwrites it, Clear resets it, and GetDistance reads it
    /// against a later GridViewInfo without changing it.
    /// </summary>
    public class ScrollPositionInfo {
        /// <summary>
        /// Sentinel handle meaning no row has been recorded. IsEmpty tests only the top handle,
        /// because Save sets the bottom handle only after the top one.
        /// </summary>
        private const int InvalidRowHandle = -999999;
        private Rectangle topRowBounds;
        private Rectangle bottomRowBounds;
        private int topRowHandle;
        private int bottomRowHandle;
        public ScrollPositionInfo() {
            Clear();
        }
        public bool IsEmpty { get { return topRowHandle == InvalidRowHandle; } }
        public virtual void Clear() {
            topRowHandle = bottomRowHandle = InvalidRowHandle;
            topRowBounds = bottomRowBounds = Rectangle.Empty;
        }
        /// <summary>
        /// Returns the rows area cut down to start at the first scrollable row, keeping its bottom
        /// edge. With no such row, or a view that is not ready, the whole rows area comes back.
        /// </summary>
        public virtual Rectangle GetScrollableBounds(GridViewInfo viewInfo) {
            Rectangle rect = viewInfo.ViewRects.Rows;
            GridRowInfo trow = GetTopScrollableRow(viewInfo);
            if(trow != null) {
                // Height must be computed before Y moves, because rect.Bottom is Y + Height. For a
                // rows area at Y=10, Height=300 and a top row at Y=40, this gives Height=270 and
                // Y=40, with the bottom still at 310.
                rect.Height = rect.Bottom - trow.Bounds.Y;
                rect.Y = trow.Bounds.Y;
            }
            return rect;
        }
        /// <summary>
        /// Clears first, so a failed attempt (no scrollable row, or a view that is not ready)
        /// leaves the info empty instead of holding an older snapshot.
        /// </summary>
        public virtual void Save(GridViewInfo viewInfo) {
            Clear();
            GridRowInfo row = GetTopScrollableRow(viewInfo);
            GridRowInfo lastRow = null;
            if(row == null || !viewInfo.IsReady) return;
            topRowHandle = row.RowHandle;
            topRowBounds = row.Bounds;
            // Walks from the last row upward to find the lowest row whose bottom fits inside the
            // rows area. Reaching the top row first means nothing below it qualifies, so only the
            // top is stored.
            for(int n = viewInfo.RowsInfo.Count - 1; n >= 0; n--) {
                GridRowInfo ri = viewInfo.RowsInfo[n];
                if(ri == row) return;
                if(viewInfo.ViewRects.Rows.Bottom >= ri.Bounds.Bottom) {
                    lastRow = ri;
                    break;
                }
            }
            if(lastRow == null) return;
            bottomRowHandle = lastRow.RowHandle;
            bottomRowBounds = lastRow.Bounds;
        }
        /// <summary>
        /// Yields null when the view info is not ready, and every caller here treats that as
        /// nothing to record or compare.
        /// </summary>
        protected GridRowInfo GetTopScrollableRow(GridViewInfo viewInfo) {
            if(!viewInfo.IsReady) return null;
            return viewInfo.RowsInfo.GetFirstScrollableRow(viewInfo.View);
        }
        protected Rectangle TopRowBounds { get { return topRowBounds; } }
        /// <summary>
        /// The result packs two values: X is the signed vertical shift in pixels and Y is the
        /// y-coordinate where that shift begins, the same pair ScrollVertical takes as distance and
        /// y. Point.Empty means no shift could be derived.
        /// </summary>
        public virtual Point GetDistance(GridViewInfo viewInfo) {
            Point p = Point.Empty;
            if(IsEmpty || !viewInfo.IsReady) return p;
            GridRowInfo row = GetTopScrollableRow(viewInfo);
            // If the first scrollable row now starts at another Y, the area itself has moved, and
            // the saved rows give no basis for a shift.
            if(row == null || row.Bounds.Y != TopRowBounds.Y) return p;
            Rectangle bounds = Rectangle.Empty;
            GridRowInfo ri = viewInfo.RowsInfo.GetInfoByHandle(topRowHandle);
            if(ri != null) {
                bounds = ri.Bounds;
                // The saved top row moved down. For example, saved Y=20 and current Y=50 give X=30
                // and Y=20, a downward shift that begins at the old top.
                if(bounds.Y > topRowBounds.Y) {
                    p.X = bounds.Y - topRowBounds.Y;
                    p.Y = topRowBounds.Y;
                    return p;
                }
            }
            // Otherwise the saved bottom row is used, and it can only report an upward move.
            // Without a saved bottom row the result stays empty.
            if(bottomRowHandle == InvalidRowHandle) return p;
            ri = viewInfo.RowsInfo.GetInfoByHandle(bottomRowHandle);
            // The saved bottom row is no longer among the laid-out rows, so no shift is reported.
            if(ri == null) return Point.Empty;
            bounds = ri.Bounds;
            // The bottom row moved up. For example, saved Y=200 and current Y=170 give X=-30, and
            // with the top scrollable row at Y=20 the start becomes 20+30=50.
            if(bounds.Y < bottomRowBounds.Y) {
                p.X = bounds.Y - bottomRowBounds.Y;
                p.Y = row.Bounds.Y + Math.Abs(p.X);
            }
            return p;
        }
    }

    /// <summary>
    /// Web style: reports Flat as its style and builds the header, indicator, filter button and
    /// filter panel painters on web flat button painters, with flat sort glyphs.
    /// </summary>
    public class GridWebElementsPainter : GridElementsPainter {
        public GridWebElementsPainter(BaseView view) : base(view) {}
        protected override DevExpress.Utils.Drawing.HeaderObjectPainter CreateColumnPainter() {
            return new DevExpress.Utils.Drawing.HeaderObjectPainter(new HeaderWebButtonObjectPainter());
        }

        protected override ActiveLookAndFeelStyle ElementsStyle {
            get { return ActiveLookAndFeelStyle.Flat; }
        }

        protected override ObjectPainter CreateHeaderFilterButtonPainter() {
            return new DevExpress.XtraEditors.Drawing.GridFilterButtonPainter(new DevExpress.XtraEditors.Drawing.EditorButtonPainter(new DevExpress.Utils.Drawing.WebFlatButtonObjectPainter()));
        }
        protected override IndicatorObjectPainter CreateIndicatorPainter() {
            return new IndicatorObjectPainter(new WebIndicatorButtonObjectPainter());
        }
        
        protected override ObjectPainter CreateColumnSortedShapePainter() {
            return new FlatSortedShapeObjectPainter();
        }

        protected override GridFilterPanelPainter CreateFilterPanelPainter() {
            // The check painter is taken from ElementsLookAndFeel through CheckPainterHelper,
            // while the button painter stays fixed to the web flat one.
            return new GridFilterPanelPainter(new EditorButtonPainter(new WebFlatButtonObjectPainter()), CheckPainterHelper.GetPainter(ElementsLookAndFeel));
        }
    }

    /// <summary>
    /// Style3D variant: sunken 3D borders for group footer cells and 3D button painters for the
    /// footer panel and the filter button.
    /// </summary>
    public class GridStyle3DElementsPainter : GridElementsPainter {
        public GridStyle3DElementsPainter(BaseView view) : base(view) {}
        protected override ActiveLookAndFeelStyle ElementsStyle {
            get { return ActiveLookAndFeelStyle.Style3D; }
        }
        protected override IndicatorObjectPainter CreateIndicatorPainter() {
            return new Style3DIndicatorObjectPainter();
        }
        protected override ObjectPainter CreateHeaderFilterButtonPainter() {
            return new DevExpress.XtraEditors.Drawing.GridFilterButtonPainter(EditorButtonHelper.GetPainter(DevExpress.XtraEditors.Controls.BorderStyles.Style3D));
        }
        protected override FooterCellPainter CreateGroupFooterCellPainter() {
            return new GridGroupFooterCellPainter(new Border3DSunkenPainter());
        }
        protected override FooterPanelPainter CreateGroupFooterPanelPainter() {
            return new GridGroupFooterPanelPainter(new Style3DButtonObjectPainter());
        }
    }

    /// <summary>
    /// UltraFlat variant. Besides the overrides the styled variants share, it also replaces the
    /// special top row painter.
    /// </summary>
    public class GridUltraFlatElementsPainter : GridElementsPainter {
        public GridUltraFlatElementsPainter(BaseView view) : base(view) {}
        protected override ActiveLookAndFeelStyle ElementsStyle {
            get { return ActiveLookAndFeelStyle.UltraFlat; }
        }
        protected override IndicatorObjectPainter CreateIndicatorPainter() {
            return new UltraFlatIndicatorObjectPainter();
        }
        protected override ObjectPainter CreateHeaderFilterButtonPainter() {
            return new DevExpress.XtraEditors.Drawing.GridFilterButtonPainter(EditorButtonHelper.GetPainter(DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat));
        }
        protected override FooterCellPainter CreateGroupFooterCellPainter() {
            return new GridGroupFooterCellPainter(new SimpleBorderPainter());
        }
        protected override FooterPanelPainter CreateGroupFooterPanelPainter() {
            return new GridGroupFooterPanelPainter(new GridUltraFlatButtonPainter());
        }
        protected override ObjectPainter CreateSpecialTopRowPainter() {
            return new GridSpecialTopRowIndentUltraFlatPainter();
        }
    }

    /// <summary>
    /// WindowsXP variant: XP painters for the indicator, filter button and group footer panel, with
    /// text flat borders for footer cells.
    /// </summary>
    public class GridWindowsXPElementsPainter : GridElementsPainter {
        public GridWindowsXPElementsPainter(BaseView view) : base(view) {}
        protected override ActiveLookAndFeelStyle ElementsStyle {
            get { return ActiveLookAndFeelStyle.WindowsXP; }
        }
        protected override IndicatorObjectPainter CreateIndicatorPainter() {
            return new XPIndicatorObjectPainter();
        }
        protected override ObjectPainter CreateHeaderFilterButtonPainter() {
            return new DevExpress.XtraEditors.Drawing.GridFilterButtonPainter(new DevExpress.XtraEditors.Drawing.WindowsXPEditorButtonPainter());
        }
        protected override FooterCellPainter CreateGroupFooterCellPainter() {
            return new GridGroupFooterCellPainter(new TextFlatBorderPainter());
        }
        protected override FooterPanelPainter CreateGroupFooterPanelPainter() {
            return new GridGroupFooterPanelPainter(new GridWindowsXPButtonPainter());
        }
    }

    /// <summary>
    /// Overrides only the filter panel painter, using XP button and check painters. ElementsStyle
    /// and every other painter come from GridElementsPainter.
    /// </summary>
    public class GridMixedXPElementsPainter : GridElementsPainter {
        public GridMixedXPElementsPainter(BaseView view) : base(view) {}
        protected override GridFilterPanelPainter CreateFilterPanelPainter() {
            return new GridFilterPanelPainter(new WindowsXPEditorButtonPainter(), new WindowsXPCheckObjectPainter());
        }
    }

    /// <summary>
    /// Office2003 variant, with the most overrides here. It also replaces the smart filter button,
    /// group panel, group row and column indicator painters.
    /// </summary>
    public class GridOffice2003ElementsPainter : GridElementsPainter {
        public GridOffice2003ElementsPainter(BaseView view) : base(view) {}
        protected override ActiveLookAndFeelStyle ElementsStyle {
            get { return ActiveLookAndFeelStyle.Office2003; }
        }

        protected override ObjectPainter CreateHeaderFilterButtonPainter() {
            return new Office2003GridFilterButtonPainter();
        }

        protected override ObjectPainter CreateHeaderSmartFilterButtonPainter() {
            return new GridSmartOffice2003FilterButtonPainter();
        }

        protected override FooterCellPainter CreateGroupFooterCellPainter() {
            return new Office2003FooterCellPainter();
        }
        protected override FooterPanelPainter CreateGroupFooterPanelPainter() {
            return new GridGroupFooterPanelPainter(new Office2003FooterPanelObjectPainter());
        }

        protected override GridFilterPanelPainter CreateFilterPanelPainter() {
            return new Office2003GridFilterPanelPainter();
        }

        protected override GridGroupPanelPainter CreateGroupPanelPainter() {
            return new Office2003GridGroupPanelPainter();
        }
        protected override GridGroupRowPainter CreateGroupRowPainter() {
            // Among the factories in this file, only the group row painter is given this elements
            // painter itself.
            return new Office2003GridGroupRowPainter(this);
        }

        /// <summary>
        /// The column indicator and the row indicator each get their own instance of the same
        /// painter type.
        /// </summary>
        protected override IndicatorObjectPainter CreateColumnIndicatorPainter() {
            return new Office2003IndicatorObjectPainter();
        }

        protected override IndicatorObjectPainter CreateIndicatorPainter() {
            return new Office2003IndicatorObjectPainter();
        }
        protected override ObjectPainter CreateSpecialTopRowPainter() {
            return new GridTopNewItemRowIndentOffice2003Painter();
        }
    }
}
