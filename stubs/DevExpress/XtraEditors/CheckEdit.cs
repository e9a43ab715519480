// Stands in for the grid/printing library: the check box editor.
using System;
using System.Windows.Forms;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors {
	public class CheckEdit : BaseEdit {
		readonly RepositoryItemCheckEdit properties = new RepositoryItemCheckEdit();
		readonly CheckBox checkBox = new CheckBox();
		public CheckEdit() {
			properties.OwnerEdit = this;
			checkBox.Dock = DockStyle.Fill;
			checkBox.CheckStateChanged += (s, e) => {
				object v = checkBox.CheckState == CheckState.Indeterminate ? null : (object)(checkBox.CheckState == CheckState.Checked);
				SetEditValueFromControl(v);
				if(CheckedChanged != null) CheckedChanged(this, EventArgs.Empty);
				if(CheckStateChanged != null) CheckStateChanged(this, EventArgs.Empty);
			};
			HookInner(checkBox);
			Controls.Add(checkBox);
			base.EditValue = false;
		}
		public new RepositoryItemCheckEdit Properties { get { return properties; } }
		protected override RepositoryItem PropertiesCore { get { return properties; } }
		public bool Checked { get { return checkBox.Checked; } set { EditValue = value; } }
		public CheckState CheckState { get { return checkBox.CheckState; } set { checkBox.CheckState = value; } }
		public override string Text { get { return properties.Caption; } set { properties.Caption = value ?? string.Empty; checkBox.Text = properties.Caption; } }
		public event EventHandler CheckedChanged;
		public event EventHandler CheckStateChanged;
		/// <summary>
		/// Reading EditValue after a click gives true, false or null here, not ValueChecked,
		/// ValueUnchecked or ValueGrayed as in the library.
		/// </summary>
		protected override void OnEditValueSet(object value) {
			if(value == null || value is DBNull) checkBox.CheckState = properties.AllowGrayed ? CheckState.Indeterminate : CheckState.Unchecked;
			else checkBox.Checked = value is bool ? (bool)value : object.Equals(value, properties.ValueChecked) || Convert.ToBoolean(value);
		}
		protected internal override void OnPropertiesChanged() {
			checkBox.Text = properties.Caption;
			checkBox.ThreeState = properties.AllowGrayed;
			checkBox.Enabled = !properties.ReadOnly;
			if(properties.Appearance.Options.UseFont && properties.Appearance.Font != null) checkBox.Font = properties.Appearance.Font;
		}
		protected override void OnHandleCreated(EventArgs e) { base.OnHandleCreated(e); OnPropertiesChanged(); }
	}
}
