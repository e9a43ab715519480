/*
 * Shows a small grid of page thumbnails in a popup and lets the user pick how many page rows and
 * columns to view, either by pointing with the mouse or by using the arrow keys, and closing the
 * hosting form ends the choice. ShowPopup reads the row and column limits from the PrintControl of
 * a PrintBarManager, builds a starting grid of at most 2 rows by 3 columns, and turns on mouse
 * selection. Every change to the selection goes through UpdateSelectionView, which clamps the
 * counts, grows the grid if needed, marks the selected pages, repaints and rewrites the bottom
 * label. The result stays in SelectedRows and SelectedColumns.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors;
using DevExpress.XtraPrinting;
using DevExpress.XtraPrinting.Localization;
using DevExpress.XtraPrinting.Native.WinControls.MultiplePageForm;
using DevExpress.XtraBars;

namespace DevExpress.XtraPrinting.Preview {
	using Page = DevExpress.XtraPrinting.Native.WinControls.MultiplePageForm.Page;

	[ToolboxItem(false)]
	public class MultiplePagesControlContainer : PopupControlContainer {
		/// <summary>
		/// Pixel gap around the grid and between thumbnails, and also the padding inside each
		/// thumbnail, so a cell measures 15 + 2*5 = 25 pixels a side.
		/// </summary>
		const int innerMargin = 5;
		Size imageSize = new Size(15, 15);
		/// <summary>
		/// Indexed [row, column], so PageRows reads dimension 0 and PageColumns reads dimension 1.
		/// </summary>
		Page[,] pages;
		Bitmap pageBitmap;
		int maxPageColumns = 2;
		int maxPageRows = 3;
		/// <summary>
		/// A value of -1 means no choice was made (after ShowPopup or Escape), and 0 means the
		/// mouse is over nothing.
		/// </summary>
		int selPageColumns = 0;
		int selPageRows = 0;
		Label label;
		/// <summary>
		/// ShowPopup sets this to true and any dialog key sets it to false, so after keyboard use,
		/// mouse moves and label clicks are ignored.
		/// </summary>
		bool canMouseSelect = false;
		int PageColumns {
			get { return pages == null ? 0 : pages.GetLength(1); }
		}
		int PageRows {
			get { return pages == null ? 0 : pages.GetLength(0); }
		}
		public Label Label {
			get { return label; }
		}
		public int SelectedColumns {
			get { return selPageColumns; }
		}
		public int SelectedRows {
			get { return selPageRows; }
		}
		public MultiplePagesControlContainer() {
			InitLabel();
			pageBitmap = DevExpress.Utils.Controls.ImageHelper.CreateBitmapFromResources("Images.MultiplePageForm.png", System.Reflection.Assembly.GetExecutingAssembly());
		}
		void InitLabel() {
			label = new Label();
			label.MouseMove += new MouseEventHandler(OnLabelMouseMove);
			label.MouseDown += new MouseEventHandler(OnLabelMouseDown);
			label.Text = PreviewLocalizer.GetString(PreviewStringId.Button_Cancel);
			label.Dock = DockStyle.Bottom;
			label.BorderStyle = BorderStyle.Fixed3D;
			label.ImeMode = ImeMode.NoControl;
			label.Location = new Point(5, 199);
			label.Name = "label";
			label.Size = new Size(188, 29);
			label.TabIndex = 0;
			label.TextAlign = ContentAlignment.MiddleCenter;
			Controls.Add(label);
		}
		void OnLabelMouseDown(object sender, MouseEventArgs e) {
			if(!canMouseSelect)
				return;
			HideForm();
		}
		void OnLabelMouseMove(object sender, MouseEventArgs e) {
			if(!canMouseSelect) return;
			// The -1 values are clamped to 0 by UpdateSelectionView(0, 0), so nothing is
			// highlighted and the label reads Cancel.
			selPageColumns = selPageRows = -1;
			UpdateSelectionView(0, 0);
		}
		protected override void OnPaint(PaintEventArgs e) {
			base.OnPaint(e);
			if(pages == null || pageBitmap == null)
				return;
			for(int i = 0; i < pages.GetLength(0); i++)
				for(int j = 0; j < pages.GetLength(1); j++)
					pages[i, j].Draw(e.Graphics, innerMargin, pageBitmap);
		}
		public override void ShowPopup(BarManager manager, Point p) {
			base.ShowPopup(manager, p);
			selPageRows = selPageColumns = -1;	
			// The cast throws InvalidCastException unless the manager is a PrintBarManager.
			PrintBarManager printBarManager = (PrintBarManager)manager;
			maxPageColumns = printBarManager.PrintControl.MaxPageColumns;
			maxPageRows = printBarManager.PrintControl.MaxPageRows;
			int columns;
			// The starting size is capped by the limits; for example, with maxPageColumns 2 the
			// grid starts with 2 columns instead of 3.
			SetPageColumns(out columns, 3);
			int rows;
			SetPageRows(out rows, 2);
			canMouseSelect = true;
			pages = CreatePages(rows, columns);
		}
		protected override void OnMouseMove(MouseEventArgs e) {
			base.OnMouseMove(e);
			if(!canMouseSelect)
				return;
			Point point = PointToClient(MousePosition);
			SetSelectionParams(point);
			UpdateSelectionView(0, 0);
		}
		protected override void OnMouseDown(MouseEventArgs e) {
			base.OnMouseDown(e);
			Point point = PointToClient(MousePosition);
			// A press outside the thumbnail area closes the popup at once, and a press inside it
			// closes on mouse-up through OnMouseUp.
			if(!GetPageRect(pages).Contains(point))
				HideForm();
		}
		protected override bool ProcessDialogKey(Keys keyData) {
			canMouseSelect = false;
			return HandleKey(keyData) || base.ProcessDialogKey(keyData);
		}
		bool HandleKey(Keys key) {
			switch(key) {
				case Keys.Down:
					selPageRows++;
					// With a minimum of 1, the arrow keys always keep at least a 1 x 1 selection;
					// for example, pressing Down from -1/-1 gives rows 0, which clamps to 1, and
					// columns -1, which clamps to 1.
					UpdateSelectionView(1, 1); return true;
				case Keys.Right:
					selPageColumns++;
					UpdateSelectionView(1, 1); return true;
				case Keys.Up:
					selPageRows--;
					UpdateSelectionView(1, 1); return true;
				case Keys.Left:
					selPageColumns--;
					UpdateSelectionView(1, 1); return true;
				case Keys.Return:
					// Return keeps the current choice, while Escape records -1/-1 before closing.
					HideForm(); return true;
				case Keys.Escape:
					HideForm(-1, -1); return true;
			}
			return false;
		}
		protected override void OnMouseUp(MouseEventArgs e) {
			base.OnMouseUp(e);
			HideForm();
		}
		void HideForm() {
			// Does nothing until the container is hosted in a form.
			Form form = FindForm();
			if(form != null) {
				ClientSize = new Size(0, 0);
				FindForm().Size = new Size(0, 0);
				form.Close();
			}
		}
		void HideForm(int columns, int rows) {
			if(!Visible)
				return;
			selPageRows = rows;
			selPageColumns = columns;
			HideForm();
		}
		void UpdateSelectionView(int minColumns, int minRows) {
			// Clamps each count to [min, max]; with max 4, a value of 6 becomes 4, and -1 with min
			// 1 becomes 1. The grid grows before SelectPages runs, so the new cells already exist
			// when they are marked.
			selPageColumns = Math.Min(maxPageColumns, Math.Max(minColumns, selPageColumns));
			selPageRows = Math.Min(maxPageRows, Math.Max(minRows, selPageRows));
			UpdatePages(selPageColumns, selPageRows);
			SelectPages();
			Invalidate();
			UpdateLabelText(selPageColumns, selPageRows);
		}
		void UpdateLabelText(int columns, int rows) {
			// For example, 2 rows and 3 columns give "2 x 3 " followed by the localized pages
			// word, and a count of zero or less shows Cancel.
			label.Text = rows <= 0 || columns <= 0 ? PreviewLocalizer.GetString(PreviewStringId.Button_Cancel) :
				string.Format("{0} x {1} " + PreviewLocalizer.GetString(PreviewStringId.MPForm_Lbl_Pages), rows, columns);
		}
		void SelectPages() {
			for(int i = 0; i < pages.GetLength(0); i++) {
				for(int j = 0; j < pages.GetLength(1); j++) {
					Page page = pages[i, j];
					// Marks the top-left block of selPageRows by selPageColumns cells.
					page.Selected = (selPageColumns > j) && (selPageRows > i);
				}
			}
		}
		void UpdatePages(int columns, int rows) {
			// The grid only grows, and only when a count is above the current size but still
			// within its limit; for example, a 2x3 grid with a request for 4 columns (max 5) is
			// rebuilt as 2x4.
			if(columns > PageColumns && columns <= maxPageColumns || rows > PageRows && rows <= maxPageRows) {
				SetPageColumns(out columns, Math.Max(columns, PageColumns));
				SetPageRows(out rows, Math.Max(rows, PageRows));
				pages = CreatePages(rows, columns);
			}
		}
		void SetSelectionParams(Point point) {
			selPageRows = 0;
			selPageColumns = 0;
			if(pages == null)
				return;
			// Every cell touched by the rectangle from the client origin to the cursor counts: the
			// last touching row sets the rows, and the rightmost touching column sets the columns.
			Rectangle rect = new Rectangle(0, 0, point.X, point.Y);
			for(int i = 0; i < pages.GetLength(0); i++) {
				for(int j = 0; j < pages.GetLength(1); j++) {
					if(pages[i, j].Rect.IntersectsWith(rect)) {
						selPageRows = i + 1;
						selPageColumns = Math.Max(j + 1, selPageColumns);
					}
				}
			}
			// If the cursor is past the last selected cell by more than the 3D border height, one
			// more row or column is requested, which lets UpdatePages grow the grid as the user
			// drags beyond its edge.
			if(selPageColumns > 0 && selPageRows > 0) {
				rect = pages[selPageRows - 1, selPageColumns - 1].Rect;
				int offset = SystemInformation.Border3DSize.Height;
				if(point.X > rect.Right + offset)
					selPageColumns++;
				if(point.Y > rect.Bottom + offset) 
					selPageRows++;
			}
		}
		void SetPageColumns(out int columns, int val) {
			columns = Math.Min(maxPageColumns, val);
		}
		void SetPageRows(out int rows, int val) {
			rows = Math.Min(maxPageRows, val);
		}
		Page[,] CreatePages(int rows, int columns) {
			Page[,] _pages = new Page[rows, columns];
			// The first cell sits at (5,5) and is 25x25; each further column moves X by 30, and
			// each further row moves Y by 30 and resets X.
			Rectangle rect = new Rectangle(innerMargin, innerMargin, imageSize.Width + 2 * innerMargin, imageSize.Height + 2 * innerMargin);
			for(int i = 0; i < rows; i++) {
				for(int j = 0; j < columns; j++) {
					_pages[i, j] = new Page(rect);
					rect.X += rect.Width + innerMargin;
				}
				rect.X = innerMargin;
				rect.Y += rect.Height + innerMargin;
			}
			// Each rebuild resizes the control and its form to fit the new grid.
			SetControlSize(GetPageSize(_pages));
			return _pages;
		}
		void SetControlSize(Size size) {
			ClientSize = size;
			Form form = FindForm();
			if(form != null)
				form.Size = size;
		}
		Size GetPageSize(Page[,] pages) {
			Rectangle rect = GetPageRect(pages);
			int width = rect.Right + innerMargin;
			// For a 2x3 grid the union runs to right 90 and bottom 60, which gives a width of 95
			// and a height of 60 + label height + 10.
			int height = rect.Bottom + label.Height + 2 * innerMargin;
			return new Size(width, height);
		}
		Rectangle GetPageRect(Page[,] pages) {
			// An empty grid returns Rectangle.Empty, so OnMouseDown treats every point as outside
			// it.
			if(pages.GetLength(0) > 0 && pages.GetLength(1) > 0) {
				Rectangle rect1 = pages[0, 0].Rect;
				// Cells are placed left to right and top to bottom, so the union of the first and
				// last cell covers the whole grid.
				Rectangle rect2 = pages[pages.GetLength(0) - 1, pages.GetLength(1) - 1].Rect;
				return Rectangle.Union(rect1, rect2);
			}
			return Rectangle.Empty;
		}
	}
}
