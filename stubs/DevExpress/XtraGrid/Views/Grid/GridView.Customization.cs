// Stands in for the grid/printing library: the column customization window (hidden columns can be shown again).
using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraGrid.Columns;

namespace DevExpress.XtraGrid.Views.Grid {
	public partial class GridView {
		Form customizationForm;
		public Form CustomizationForm { get { return customizationForm; } }
		public void ColumnsCustomization() {
			if(customizationForm != null) { customizationForm.Activate(); return; }
			customizationForm = new Form { Text = "Customization", FormBorderStyle = FormBorderStyle.SizableToolWindow, Size = new Size(200, 280), ShowInTaskbar = false };
			if(!CustomizationFormBounds.IsEmpty) { customizationForm.StartPosition = FormStartPosition.Manual; customizationForm.Bounds = CustomizationFormBounds; }
			CheckedListBox list = new CheckedListBox { Dock = DockStyle.Fill, CheckOnClick = true };
			// The form lists every column allowed in it, each with a check box that sets Visible.
			// The library's customization form lists only the hidden columns, and they are dragged
			// back onto the view.
			foreach(GridColumn c in Columns) if(c.OptionsColumn.ShowInCustomizationForm) list.Items.Add(c, c.Visible);
			list.ItemCheck += (s, e) => ((GridColumn)list.Items[e.Index]).Visible = e.NewValue == CheckState.Checked;
			list.Format += (s, e) => e.Value = ((GridColumn)e.ListItem).GetTextCaption();
			customizationForm.Controls.Add(list);
			customizationForm.FormClosed += (s, e) => { customizationForm = null; RaiseHideCustomizationForm(); };
			RaiseShowCustomizationForm();
			customizationForm.Show(GridControl == null ? null : GridControl.FindForm());
		}
		public void DestroyCustomization() { if(customizationForm != null) customizationForm.Close(); }
	}
}
