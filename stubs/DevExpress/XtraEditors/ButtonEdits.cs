// Stands in for the grid/printing library: editors with buttons (button, combo box, image combo box,
// spin, color, lookup and popup-container editors) and the memo editor, built over TextBox/Button.
using System;
using System.Collections;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors {
	public class ButtonEdit : TextEdit {
		readonly Button button = new Button();
		public ButtonEdit() : this(new RepositoryItemButtonEdit()) { }
		protected ButtonEdit(RepositoryItemButtonEdit properties) : base(properties) {
			button.Dock = DockStyle.Right;
			button.Width = 18;
			button.Text = "...";
			button.TabStop = false;
			button.Click += (s, e) => PerformButtonClick();
			Controls.Add(button);
		}
		public new RepositoryItemButtonEdit Properties { get { return (RepositoryItemButtonEdit)base.Properties; } }
		protected Button Button { get { return button; } }
		public event ButtonPressedEventHandler ButtonClick;
		public event ButtonPressedEventHandler ButtonPressed;
		/// <summary>
		/// Only one physical button exists and it always reports Buttons[0], unlike the library,
		/// which draws every entry in Properties.Buttons and reports the one clicked.
		/// </summary>
		public void PerformButtonClick() {
			EditorButton b = Properties.Buttons.Count > 0 ? Properties.Buttons[0] : new EditorButton();
			var e = new ButtonPressedEventArgs(b);
			if(ButtonPressed != null) ButtonPressed(this, e);
			if(ButtonClick != null) ButtonClick(this, e);
			Properties.RaiseButtonClick(this, e);
			OnButtonClick(e);
		}
		protected virtual void OnButtonClick(ButtonPressedEventArgs e) { }
		protected internal override void OnPropertiesChanged() {
			base.OnPropertiesChanged();
			textBox.ReadOnly = Properties.ReadOnly || Properties.TextEditStyle != TextEditStyles.Standard;
			if(Properties.Buttons.Count > 0) button.Visible = Properties.Buttons[0].Visible;
		}
		// Shows a list under the editor; the chosen entry is handed to choose.
		protected void ShowList(IList entries, Action<int> choose) {
			ContextMenuStrip menu = new ContextMenuStrip();
			for(int i = 0; i < entries.Count; i++) {
				int index = i;
				menu.Items.Add(new ToolStripMenuItem(Convert.ToString(entries[i]), null, (s, e) => choose(index)));
			}
			menu.Show(this, new Point(0, Height));
		}
	}

	public class ComboBoxEdit : ButtonEdit {
		int selectedIndex = -1;
		public ComboBoxEdit() : this(new RepositoryItemComboBox()) { }
		protected ComboBoxEdit(RepositoryItemComboBox properties) : base(properties) { Button.Text = "\u25BC"; }
		public new RepositoryItemComboBox Properties { get { return (RepositoryItemComboBox)base.Properties; } }
		public int SelectedIndex {
			get { return selectedIndex >= 0 ? selectedIndex : FindItem(EditValue); }
			set {
				if(value < -1 || value >= Properties.Items.Count) value = -1;
				EditValue = value < 0 ? null : ItemValue(Properties.Items[value]);
			}
		}
		public object SelectedItem {
			get { return selectedIndex < 0 ? null : Properties.Items[selectedIndex]; }
			set { SelectedIndex = Properties.Items.IndexOf(value); if(selectedIndex < 0) EditValue = value; }
		}
		public string SelectedText { get { return textBox.SelectedText; } }
		protected virtual object ItemValue(object item) { return ComboBoxItemCollection.ValueOf(item); }
		protected int FindItem(object value) {
			for(int i = 0; i < Properties.Items.Count; i++) if(object.Equals(ItemValue(Properties.Items[i]), value)) return i;
			for(int i = 0; i < Properties.Items.Count; i++) if(value != null && Convert.ToString(Properties.Items[i]) == Convert.ToString(value)) return i;
			return -1;
		}
		protected override void OnEditValueSet(object value) {
			int index = FindItem(value);
			base.OnEditValueSet(index >= 0 ? Properties.Items[index] : value);
			UpdateIndex(index);
		}
		void UpdateIndex(int index) {
			if(index == selectedIndex) return;
			selectedIndex = index;
			if(SelectedIndexChanged != null) SelectedIndexChanged(this, EventArgs.Empty);
			if(SelectedValueChanged != null) SelectedValueChanged(this, EventArgs.Empty);
		}
		public override object EditValue {
			get { return base.EditValue; }
			set { base.EditValue = value; UpdateIndex(FindItem(value)); }
		}
		public event EventHandler SelectedIndexChanged;
		public event EventHandler SelectedValueChanged;
		protected override void OnButtonClick(ButtonPressedEventArgs e) { ShowPopup(); }
		public void ShowPopup() { ShowList(Properties.Items.InnerListCopy(), i => SelectedIndex = i); }
		/// <summary>
		/// An empty body: the menu from ShowPopup stays open until the user dismisses it, unlike
		/// the library, where ClosePopup closes the drop-down.
		/// </summary>
		public void ClosePopup() { }
	}

	public class ImageComboBoxEdit : ComboBoxEdit {
		public ImageComboBoxEdit() : base(new RepositoryItemImageComboBox()) { }
		public new RepositoryItemImageComboBox Properties { get { return (RepositoryItemImageComboBox)base.Properties; } }
		protected override object ItemValue(object item) { return item is ImageComboBoxItem ? ((ImageComboBoxItem)item).Value : item; }
	}

	public class SpinEdit : ButtonEdit {
		// Mono's NumericUpDown leaves typed digits out of Value (a click elsewhere or Tab need not parse them);
		// .NET Framework's Value parses them first, and reading the editor's value does so here.
		sealed class Spin : NumericUpDown { internal void TakeText() { ValidateEditText(); } }
		readonly Spin spin = new Spin();
		public SpinEdit() : base(new RepositoryItemSpinEdit()) {
			Button.Visible = false;
			textBox.Visible = false;
			spin.Dock = DockStyle.Fill;
			spin.Maximum = decimal.MaxValue; spin.Minimum = decimal.MinValue;
			spin.DecimalPlaces = 2;
			spin.ValueChanged += (s, e) => SetEditValueFromControl(spin.Value);
			HookInner(spin);
			Controls.Add(spin);
			spin.BringToFront();
			base.EditValue = 0m;
		}
		public new RepositoryItemSpinEdit Properties { get { return (RepositoryItemSpinEdit)base.Properties; } }
		public decimal Value { get { return Convert.ToDecimal(EditValue ?? 0m); } set { EditValue = value; } }
		public override string Text { get { return Convert.ToString(EditValue); } set { decimal d; EditValue = decimal.TryParse(value, out d) ? d : 0m; } }
		public override object EditValue {
			get { spin.TakeText(); return base.EditValue; }
			set {
				decimal d = 0m;
				if(value != null && !(value is DBNull)) try { d = Convert.ToDecimal(value); } catch(FormatException) { }
				if(Properties.MaxValue != 0 || Properties.MinValue != 0) d = Math.Max(Properties.MinValue, Math.Min(Properties.MaxValue, d));
				base.EditValue = d;
			}
		}
		protected override void OnEditValueSet(object value) { try { spin.Value = Convert.ToDecimal(value ?? 0m); } catch(ArgumentOutOfRangeException) { } }
		// Typing goes to the spin box, not to the hidden text box of the text editor.
		protected override void OnGotFocus(EventArgs e) { base.OnGotFocus(e); if(!spin.ContainsFocus) spin.Focus(); }
		protected internal override void OnPropertiesChanged() {
			base.OnPropertiesChanged();
			spin.DecimalPlaces = Properties.IsFloatValue ? 2 : 0;
			spin.Increment = Properties.Increment;
			if(Properties.MaxValue != 0 || Properties.MinValue != 0) { spin.Minimum = Properties.MinValue; spin.Maximum = Properties.MaxValue; }
			spin.ReadOnly = Properties.ReadOnly;
		}
	}

	public class MemoEdit : TextEdit {
		public MemoEdit() : base(new RepositoryItemMemoEdit()) { textBox.Multiline = true; textBox.ScrollBars = ScrollBars.Vertical; textBox.AcceptsReturn = true; Size = new Size(100, 96); }
		public new RepositoryItemMemoEdit Properties { get { return (RepositoryItemMemoEdit)base.Properties; } }
	}

	/// <summary>
	/// A color dialog replaces the drop-down palette the library shows, and the text shows the
	/// color's name.
	/// </summary>
	public class ColorEdit : ButtonEdit {
		public ColorEdit() : base(new RepositoryItemColorEdit()) { base.EditValue = Color.Black; }
		public new RepositoryItemColorEdit Properties { get { return (RepositoryItemColorEdit)base.Properties; } }
		public Color Color { get { return EditValue is Color ? (Color)EditValue : Color.Empty; } set { EditValue = value; } }
		protected override void OnEditValueSet(object value) {
			base.OnEditValueSet(value is Color ? ((Color)value).Name : value);
			if(value is Color) textBox.BackColor = (Color)value;
		}
		protected override void OnButtonClick(ButtonPressedEventArgs e) {
			using(ColorDialog dlg = new ColorDialog()) {
				dlg.Color = Color;
				if(dlg.ShowDialog(this) == DialogResult.OK) EditValue = dlg.Color;
			}
		}
	}

	/// <summary>
	/// A plain menu of display texts replaces the library's drop-down grid with columns.
	/// </summary>
	public class LookUpEdit : ButtonEdit {
		public LookUpEdit() : base(new RepositoryItemLookUpEdit()) { Button.Text = "\u25BC"; }
		public new RepositoryItemLookUpEdit Properties { get { return (RepositoryItemLookUpEdit)base.Properties; } }
		IList Rows { get { return DevExpress.Data.DataController.ResolveList(Properties.DataSource, null); } }
		object Field(object row, string member) {
			if(row == null || string.IsNullOrEmpty(member)) return row;
			PropertyDescriptor pd = TypeDescriptor.GetProperties(row).Find(member, true);
			return pd == null ? null : pd.GetValue(row);
		}
		public object GetRowByKeyValue(object keyValue) {
			IList rows = Rows;
			if(rows == null) return null;
			foreach(object row in rows) if(object.Equals(Field(row, Properties.ValueMember), keyValue) || Convert.ToString(Field(row, Properties.ValueMember)) == Convert.ToString(keyValue) && keyValue != null) return row;
			return null;
		}
		public object GetColumnValue(string fieldName) { return Field(GetRowByKeyValue(EditValue), fieldName); }
		protected override void OnEditValueSet(object value) {
			object row = GetRowByKeyValue(value);
			base.OnEditValueSet(row == null ? null : Field(row, Properties.DisplayMember));
		}
		public override string Text { get { return textBox.Text; } set { base.Text = value; } }
		protected override void OnButtonClick(ButtonPressedEventArgs e) {
			IList rows = Rows;
			if(rows == null) return;
			ArrayList texts = new ArrayList();
			foreach(object row in rows) texts.Add(Field(row, Properties.DisplayMember));
			ShowList(texts, i => EditValue = Field(rows[i], Properties.ValueMember));
		}
	}

	public class PopupContainerControl : Panel {
		public PopupContainerControl() { Size = new Size(200, 150); }
		public PopupContainerEdit OwnerEdit { get; internal set; }
	}

	public class PopupContainerEdit : ButtonEdit {
		ToolStripDropDown dropDown;
		public PopupContainerEdit() : base(new RepositoryItemPopupContainerEdit()) { Button.Text = "\u25BC"; }
		public new RepositoryItemPopupContainerEdit Properties { get { return (RepositoryItemPopupContainerEdit)base.Properties; } }
		public event CancelEventHandler QueryPopUp;
		public event QueryResultValueEventHandler QueryResultValue;
		public event EventHandler Popup;
		public event EventHandler Closed;
		public bool IsPopupOpen { get { return dropDown != null && dropDown.Visible; } }
		protected override void OnButtonClick(ButtonPressedEventArgs e) { ShowPopup(); }
		public void ShowPopup() {
			CancelEventArgs ce = new CancelEventArgs();
			if(QueryPopUp != null) QueryPopUp(this, ce);
			if(ce.Cancel || Properties.PopupControl == null) return;
			PopupContainerControl content = Properties.PopupControl;
			content.OwnerEdit = this;
			dropDown = new ToolStripDropDown();
			ToolStripControlHost host = new ToolStripControlHost(content) { AutoSize = false, Size = content.Size };
			dropDown.Items.Add(host);
			dropDown.Closed += (s, e) => OnPopupClosed();
			dropDown.Show(this, new Point(0, Height));
			if(Popup != null) Popup(this, EventArgs.Empty);
		}
		public void ClosePopup() { if(dropDown != null) dropDown.Close(); else OnPopupClosed(); }
		void OnPopupClosed() {
			QueryResultValueEventArgs e = new QueryResultValueEventArgs(EditValue);
			if(QueryResultValue != null) QueryResultValue(this, e);
			EditValue = e.Value;
			if(dropDown != null) { dropDown.Items.Clear(); dropDown.Dispose(); dropDown = null; }
			if(Closed != null) Closed(this, EventArgs.Empty);
		}
	}
}
