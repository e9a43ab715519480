// Stands in for the grid/printing library: the editor base (a Control hosting a WinForms input control)
// and the text editor.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors {
	public abstract class BaseEdit : Control, ISupportLookAndFeel {
		readonly UserLookAndFeel lookAndFeel;
		object editValue;
		bool settingValue;
		protected BaseEdit() {
			lookAndFeel = new UserLookAndFeel(this);
			Size = new Size(100, 20);
		}
		public UserLookAndFeel LookAndFeel { get { return lookAndFeel; } }
		public RepositoryItem Properties { get { return PropertiesCore; } }
		protected abstract RepositoryItem PropertiesCore { get; }
		public object StyleController { get; set; }
		public DevExpress.XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
		public bool IsModified { get; set; }
		public virtual object EditValue {
			get { return editValue; }
			set {
				if(object.Equals(editValue, value)) return;
				editValue = value;
				settingValue = true;
				try { OnEditValueSet(value); } finally { settingValue = false; }
				RaiseEditValueChanged();
			}
		}
		public object OldEditValue { get; private set; }
		protected virtual void OnEditValueSet(object value) { }
		// Called by the inner control when the user changes the value.
		protected void SetEditValueFromControl(object value) {
			if(settingValue || object.Equals(editValue, value)) return;
			OldEditValue = editValue;
			editValue = value;
			IsModified = true;
			RaiseEditValueChanged();
		}
		protected void RaiseEditValueChanged() {
			if(EditValueChanged != null) EditValueChanged(this, EventArgs.Empty);
			PropertiesCore.RaiseEditValueChanged(this);
			OnTextChanged(EventArgs.Empty);
		}
		public event EventHandler EditValueChanged;
		/// <summary>
		/// EditValueChanging is declared but never raised in this stub, so it cannot veto a change,
		/// unlike the library, which raises it before each change with a Cancel flag.
		/// </summary>
		public event ChangingEventHandler EditValueChanging;
		protected internal virtual void OnPropertiesChanged() { }
		public virtual void SelectAll() { }
		/// <summary>
		/// Always reports success without raising validation, unlike the library, where DoValidate
		/// runs the editor's validation and can return false.
		/// </summary>
		public virtual bool DoValidate() { return true; }
		public void Reset() { EditValue = null; }
		protected void HookInner(Control inner) {
			inner.KeyDown += (s, e) => OnKeyDown(e);
			inner.KeyUp += (s, e) => OnKeyUp(e);
			inner.KeyPress += (s, e) => OnKeyPress(e);
			inner.Click += (s, e) => OnClick(e);
			inner.DoubleClick += (s, e) => OnDoubleClick(e);
			inner.MouseDown += (s, e) => OnMouseDown(e);
			inner.MouseUp += (s, e) => OnMouseUp(e);
			inner.GotFocus += (s, e) => OnGotFocus(e);
			inner.LostFocus += (s, e) => OnLostFocus(e);
		}
	}
	public class ChangingEventArgs : CancelEventArgs {
		public ChangingEventArgs(object oldValue, object newValue) { OldValue = oldValue; NewValue = newValue; }
		public object OldValue { get; private set; }
		public object NewValue { get; set; }
	}
	public delegate void ChangingEventHandler(object sender, ChangingEventArgs e);

	public class TextEdit : BaseEdit {
		readonly RepositoryItemTextEdit properties;
		protected readonly TextBox textBox = new TextBox();
		public TextEdit() : this(new RepositoryItemTextEdit()) { }
		protected TextEdit(RepositoryItemTextEdit properties) {
			this.properties = properties;
			properties.OwnerEdit = this;
			textBox.Dock = DockStyle.Fill;
			textBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			textBox.TextChanged += (s, e) => SetEditValueFromControl(textBox.Text);
			HookInner(textBox);
			Controls.Add(textBox);
		}
		public new RepositoryItemTextEdit Properties { get { return properties; } }
		protected override RepositoryItem PropertiesCore { get { return properties; } }
		protected internal TextBox InnerTextBox { get { return textBox; } }
		public override string Text {
			get { return textBox.Text; }
			set { EditValue = value; }
		}
		protected override void OnEditValueSet(object value) { textBox.Text = properties.GetDisplayText(value); }
		protected internal override void OnPropertiesChanged() {
			textBox.MaxLength = properties.MaxLength > 0 ? properties.MaxLength : 32767;
			textBox.PasswordChar = properties.PasswordChar;
			textBox.ReadOnly = properties.ReadOnly;
			textBox.CharacterCasing = properties.CharacterCasing;
		}
		protected override void OnHandleCreated(EventArgs e) { base.OnHandleCreated(e); OnPropertiesChanged(); }
		protected override void OnGotFocus(EventArgs e) { base.OnGotFocus(e); if(!textBox.Focused) textBox.Focus(); }
		public override void SelectAll() { textBox.SelectAll(); }
		public int SelectionStart { get { return textBox.SelectionStart; } set { textBox.SelectionStart = value; } }
		public int SelectionLength { get { return textBox.SelectionLength; } set { textBox.SelectionLength = value; } }
		public string SelectedText { get { return textBox.SelectedText; } set { textBox.SelectedText = value; } }
	}
}
