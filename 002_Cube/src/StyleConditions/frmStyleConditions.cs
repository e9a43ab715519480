/*
 * Lets the user list, add and remove the pivot grid's style format conditions for one field. The
 * constructor fills the condition combo with every FormatConditionEnum value and shows the field's
 * current conditions. Add and Remove change grid.FormatConditions directly and then rebuild the
 * list from it, so the list mirrors the grid after each change. The two colour buttons keep the
 * chosen colours in their own BackColor.
 */
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraPivotGrid;
using Cube.StyleConditions;

namespace Cube
{
	/// <summary>
	/// Adds and removes colour rules for one data field of the pivot grid. It opens under the
	/// button that called it.
	/// </summary>
	public class frmStyleConditions : Form
	{
		private readonly PivotGridField field;
		private readonly PivotGridControl grid;
		private ListBox lstConditions;
		private ComboBox cboCondition;
		private TextBox txtValue1;
		private TextBox txtValue2;
		private Button btnBackColor;
		private Button btnForeColor;
		private Button btnAdd;
		private Button btnRemove;
		private Button btnClose;

		public frmStyleConditions(Point location, PivotGridField field, DataTable table, PivotGridControl grid)
		{
			this.field = field;
			this.grid = grid;
			InitializeComponent();
			// Location is honoured only with a Manual start position, which is what opens the form
			// at the point the caller passes.
			StartPosition = FormStartPosition.Manual;
			Location = location;
			Text = "Style Conditions - " + field.Caption;
			foreach (DevExpress.XtraGrid.FormatConditionEnum c in Enum.GetValues(typeof(DevExpress.XtraGrid.FormatConditionEnum)))
				cboCondition.Items.Add(c);
			cboCondition.SelectedIndex = 0;
			ShowConditions();
		}

		private void InitializeComponent()
		{
			lstConditions = new ListBox { Name = "lstConditions", Location = new Point(12, 12), Size = new Size(300, 95) };
			cboCondition = new ComboBox { Name = "cboCondition", Location = new Point(12, 115), Width = 140, DropDownStyle = ComboBoxStyle.DropDownList };
			txtValue1 = new TextBox { Name = "txtValue1", Location = new Point(160, 115), Width = 70 };
			txtValue2 = new TextBox { Name = "txtValue2", Location = new Point(240, 115), Width = 70 };
			btnBackColor = new Button { Name = "btnBackColor", Text = "Back Color", Location = new Point(12, 145), Width = 95, BackColor = Color.Yellow };
			btnForeColor = new Button { Name = "btnForeColor", Text = "Fore Color", Location = new Point(115, 145), Width = 95, BackColor = Color.Black, ForeColor = Color.White };
			btnAdd = new Button { Name = "btnAdd", Text = "&Add", Location = new Point(12, 180) };
			btnRemove = new Button { Name = "btnRemove", Text = "&Remove", Location = new Point(92, 180) };
			btnClose = new Button { Name = "btnClose", Text = "&Close", Location = new Point(237, 180), DialogResult = DialogResult.OK };
			btnBackColor.Click += new EventHandler(btnColor_Click);
			btnForeColor.Click += new EventHandler(btnColor_Click);
			btnAdd.Click += new EventHandler(btnAdd_Click);
			btnRemove.Click += new EventHandler(btnRemove_Click);
			Controls.AddRange(new Control[] { lstConditions, cboCondition, txtValue1, txtValue2, btnBackColor, btnForeColor, btnAdd, btnRemove, btnClose });
			Name = "frmStyleConditions";
			ClientSize = new Size(324, 215);
			FormBorderStyle = FormBorderStyle.FixedToolWindow;
			CancelButton = btnClose;
		}

		private void ShowConditions()
		{
			lstConditions.Items.Clear();
			// Only conditions whose Field is this same field object are listed; the grid's
			// conditions for other fields are left untouched.
			foreach (PivotGridStyleFormatCondition c in grid.FormatConditions)
				if (c.Field == field)
					lstConditions.Items.Add(new ConditionItem(c));
		}

		private void btnColor_Click(object sender, EventArgs e)
		{
			Button b = (Button)sender;
			using (ColorDialog dlg = new ColorDialog { Color = b.BackColor })
				if (dlg.ShowDialog(this) == DialogResult.OK)
					b.BackColor = dlg.Color;
		}

		private void btnAdd_Click(object sender, EventArgs e)
		{
			decimal v1, v2;
			if (!decimal.TryParse(txtValue1.Text, out v1))
			{
				MessageBox.Show("Enter a number for the first value", Text);
				return;
			}
			// The result of this parse is ignored, so blank or non-numeric text leaves v2 at 0.
			// That value matters only for Between-type conditions.
			decimal.TryParse(txtValue2.Text, out v2);
			PivotGridStyleFormatCondition c = new PivotGridStyleFormatCondition();
			c.Field = field;
			c.Condition = (DevExpress.XtraGrid.FormatConditionEnum)cboCondition.SelectedItem;
			c.Value1 = v1;
			c.Value2 = v2;
			c.Appearance.BackColor = btnBackColor.BackColor;
			// The fore colour is read from btnForeColor's BackColor, because that is where
			// btnColor_Click stores the picked colour.
			c.Appearance.ForeColor = btnForeColor.BackColor;
			grid.FormatConditions.Add(c);
			ShowConditions();
		}

		private void btnRemove_Click(object sender, EventArgs e)
		{
			// The as cast gives null when nothing is selected, so Remove with no selection does
			// nothing.
			ConditionItem item = lstConditions.SelectedItem as ConditionItem;
			if (item == null)
				return;
			grid.FormatConditions.Remove(item.Condition);
			ShowConditions();
		}
	}
}

namespace Cube.StyleConditions
{
	/// <summary>A style condition as a list entry, shown in words.</summary>
	public class ConditionItem
	{
		public readonly PivotGridStyleFormatCondition Condition;
		public ConditionItem(PivotGridStyleFormatCondition condition) { Condition = condition; }
		/// <summary>
		/// The list text comes from DemoFormatCondition, for example "Between 10 And 20".
		/// </summary>
		public override string ToString() { return new DemoFormatCondition(Condition).ToString(); }
	}
}
