// Stands in for the grid/printing library: the card view (rows shown as cards of caption/value lines).
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid;

namespace DevExpress.XtraGrid.Views.Card {
	public class CardOptionsPrint : ViewBaseOptions {
		public bool UsePrintStyles { get; set; }
		public bool PrintCardCaption { get; set; } = true;
		public bool AutoHorzWidth { get; set; }
	}
	public class CardOptionsView : GridOptionsView {
		public bool ShowCardCaption { get; set; } = true;
		public bool ShowQuickCustomizeButton { get; set; } = true;
		public bool ShowLines { get; set; } = true;
	}
	public class CardView : ColumnView {
		readonly CardOptionsPrint optionsPrint = new CardOptionsPrint();
		readonly CardOptionsView optionsView = new CardOptionsView();
		public CardView() { }
		public CardView(GridControl ownerGrid) : this() { if(ownerGrid != null) ownerGrid.AttachView(this); }
		public CardOptionsPrint OptionsPrint { get { return optionsPrint; } }
		public CardOptionsView OptionsView { get { return optionsView; } }
		public string CardCaptionFormat { get; set; } = "Record N {0}";
		public int CardWidth { get; set; } = 200;
		public int DetailHeight { get; set; }
		public GridOptionsDetail OptionsDetail { get; } = new GridOptionsDetail();
		public GroupFooterShowMode GroupFooterShowMode { get; set; }
		public string GroupPanelText { get; set; }
		public void CollapseAllDetails() { }
		public void CollapseAllGroups() { }
		public void ExpandAllGroups() { }
		public void ColumnsCustomization() { }
		public DevExpress.Utils.ViewStyleCollection PrintStyles { get; } = new DevExpress.Utils.ViewStyleCollection();
		public DevExpress.Utils.ElementStyleNames ViewStyles { get; } = new DevExpress.Utils.ElementStyleNames();
		protected internal override void Draw(Graphics g, Rectangle bounds) {
			Font font = GridControl != null ? GridControl.Font : Control.DefaultFont;
			var cols = VisibleColumns.Cast<GridColumn>().ToList();
			int lineHeight = font.Height + 4, cardHeight = lineHeight * (cols.Count + 1) + 4;
			int x = bounds.X + 4, y = bounds.Y + 4;
			for(int vi = TopRowIndex; vi < RowCount; vi++) {
				int handle = GetVisibleRowHandle(vi);
				Rectangle card = new Rectangle(x, y, CardWidth, cardHeight);
				g.FillRectangle(handle == FocusedRowHandle ? SystemBrushes.Highlight : SystemBrushes.Control, new Rectangle(card.X, card.Y, card.Width, lineHeight));
				TextRenderer.DrawText(g, string.Format(CardCaptionFormat, vi + 1), font, new Rectangle(card.X + 2, card.Y, card.Width, lineHeight), handle == FocusedRowHandle ? SystemColors.HighlightText : SystemColors.ControlText, TextFormatFlags.Left);
				for(int i = 0; i < cols.Count; i++)
					TextRenderer.DrawText(g, cols[i].GetTextCaption() + ": " + GetRowCellDisplayText(handle, cols[i]), font, new Rectangle(card.X + 2, card.Y + lineHeight * (i + 1), card.Width, lineHeight), SystemColors.WindowText, TextFormatFlags.Left | TextFormatFlags.EndEllipsis);
				g.DrawRectangle(SystemPens.ControlDark, card);
				x += CardWidth + 8;
				if(x + CardWidth > bounds.Right) { x = bounds.X + 4; y += cardHeight + 8; }
				if(y > bounds.Bottom) break;
			}
		}
	}
}
