/*
 * Lets the user write a DataColumn expression over the table's columns. Double-clicking a field
 * inserts its name in brackets, and each operator button inserts its symbol with spaces around it.
 * OK tests the expression on a temporary column and stores it in formulaString only if it is
 * accepted. Clear and Cancel close with No and Cancel without setting formulaString.
 */
using System;
using System.Data;
using System.Windows.Forms;
using DevExpress.XtraPivotGrid;

namespace Cube
{
	/// <summary>
	/// Builds a calculated-column expression from the pivot grid's fields. OK returns the
	/// expression in formulaString once it evaluates on the data table; No asks the caller to
	/// clear the formula and name.
	/// </summary>
	public class frmFormulaColumn : Form
	{
		public string formulaString;
		private readonly DataTable table;
		private readonly string typeName;
		private ListBox lstFields;
		private TextBox txtFormula;
		private Button btnOK;
		private Button btnClear;
		private Button btnCancel;

		public frmFormulaColumn(PivotGridControl grid, string formula, string type, DataTable table)
		{
			this.table = table;
			typeName = type;
			InitializeComponent();
			foreach (PivotGridField f in grid.Fields)
				if (table.Columns.Contains(f.FieldName) && !lstFields.Items.Contains(f.FieldName))
					lstFields.Items.Add(f.FieldName);
			txtFormula.Text = formula;
		}

		private void InitializeComponent()
		{
			lstFields = new ListBox { Name = "lstFields", Location = new System.Drawing.Point(12, 12), Size = new System.Drawing.Size(150, 160) };
			txtFormula = new TextBox { Name = "txtFormula", Location = new System.Drawing.Point(172, 12), Size = new System.Drawing.Size(240, 160), Multiline = true };
			Controls.Add(lstFields);
			Controls.Add(txtFormula);
			int x = 12;
			foreach (string op in new string[] { "+", "-", "*", "/", "(", ")" })
			{
				Button b = new Button { Text = op, Location = new System.Drawing.Point(x, 180), Size = new System.Drawing.Size(30, 23) };
				b.Click += delegate { txtFormula.SelectedText = " " + op + " "; };
				Controls.Add(b);
				x += 34;
			}
			btnOK = new Button { Name = "btnOK", Text = "&OK", Location = new System.Drawing.Point(172, 214) };
			btnClear = new Button { Name = "btnClear", Text = "C&lear", Location = new System.Drawing.Point(252, 214), DialogResult = DialogResult.No };
			btnCancel = new Button { Name = "btnCancel", Text = "&Cancel", Location = new System.Drawing.Point(332, 214), DialogResult = DialogResult.Cancel };
			lstFields.DoubleClick += new EventHandler(lstFields_DoubleClick);
			btnOK.Click += new EventHandler(btnOK_Click);
			Controls.AddRange(new Control[] { btnOK, btnClear, btnCancel });
			Name = "frmFormulaColumn";
			Text = "Formula Column";
			ClientSize = new System.Drawing.Size(424, 250);
			FormBorderStyle = FormBorderStyle.FixedDialog;
			StartPosition = FormStartPosition.CenterParent;
			CancelButton = btnCancel;
		}

		private void lstFields_DoubleClick(object sender, EventArgs e)
		{
			if (lstFields.SelectedItem != null)
				txtFormula.SelectedText = "[" + lstFields.SelectedItem + "]";
		}

		/// <summary>The expression is tried on a scratch column of the table before it is accepted.</summary>
		private void btnOK_Click(object sender, EventArgs e)
		{
			string name = "__formula_check";
			try
			{
				// Adding a computed column makes the table parse and evaluate the expression. A
				// syntax error, an unknown field or a type clash therefore throws here and is
				// shown to the user instead of being accepted.
				table.Columns.Add(name, Type.GetType(typeName), txtFormula.Text);
			}
			catch (Exception ex)
			{
				MessageBox.Show(ex.Message, Text);
				return;
			}
			finally
			{
				// finally runs on both the success and the error path, so the scratch column never
				// stays in the caller's table. The Contains check covers the case where Add
				// failed.
				if (table.Columns.Contains(name))
					table.Columns.Remove(name);
			}
			formulaString = txtFormula.Text;
			DialogResult = DialogResult.OK;
			Close();
		}
	}
}
