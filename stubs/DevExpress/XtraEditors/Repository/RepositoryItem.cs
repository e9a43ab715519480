// Stands in for the grid/printing library: repository items (the settings behind an editor's Properties).
using System;
using System.Collections;
using System.ComponentModel;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Repository {
	/// <summary>
	/// Editor settings objects. A RepositoryItem tells its owning BaseEdit of a change only from
	/// the ReadOnly, MaxLength, PasswordChar and TextEditStyle setters and from EndInit; other
	/// setters just store. GetDisplayText shows NullText for null or DBNull.
	/// RepositoryItemGridLookUpEdit keeps its GridView's LookUpOwner pointing back at itself and
	/// clears it on a replaced view. ComboBoxItemCollection also matches an ImageComboBoxItem by
	/// its Value.
	/// </summary>
	[DesignTimeVisible(false), ToolboxItem(false)]
	public class RepositoryItem : Component, ISupportInitialize {
		readonly AppearanceObject appearance = new AppearanceObject();
		public RepositoryItem() { AutoHeight = true; }
		public string Name { get { return Site != null ? Site.Name : name; } set { name = value; } }
		string name = string.Empty;
		public bool AutoHeight { get; set; }
		bool readOnly;
		public bool ReadOnly { get { return readOnly; } set { readOnly = value; Changed(); } }
		protected void Changed() { if(OwnerEdit != null) OwnerEdit.OnPropertiesChanged(); }
		public BorderStyles BorderStyle { get; set; }
		public AppearanceObject Appearance { get { return appearance; } }
		public AppearanceObject AppearanceFocused { get; } = new AppearanceObject();
		public AppearanceObject AppearanceDisabled { get; } = new AppearanceObject();
		public AppearanceObject AppearanceReadOnly { get; } = new AppearanceObject();
		public string NullText { get; set; } = string.Empty;
		public object Tag { get; set; }
		public bool IsDesignMode { get { return DesignMode; } }
		internal BaseEdit OwnerEdit { get; set; }
		public virtual void BeginInit() { }
		public virtual void EndInit() { if(OwnerEdit != null) OwnerEdit.OnPropertiesChanged(); }
		public event EventHandler EditValueChanged;
		internal void RaiseEditValueChanged(object sender) { if(EditValueChanged != null) EditValueChanged(sender, EventArgs.Empty); }
		protected internal virtual string GetDisplayText(object value) { return value == null || value is DBNull ? NullText : Convert.ToString(value); }
	}
	public class RepositoryItemCollection : CollectionBase {
		public RepositoryItem this[int index] { get { return (RepositoryItem)List[index]; } }
		public int Add(RepositoryItem item) { return List.Add(item); }
		public void AddRange(RepositoryItem[] items) { foreach(RepositoryItem i in items) Add(i); }
		public void Remove(RepositoryItem item) { List.Remove(item); }
	}
	public class RepositoryItemTextEdit : RepositoryItem {
		int maxLength; char passwordChar;
		public int MaxLength { get { return maxLength; } set { maxLength = value; Changed(); } }
		public char PasswordChar { get { return passwordChar; } set { passwordChar = value; Changed(); } }
		public bool UseSystemPasswordChar { get; set; }
		public System.Windows.Forms.CharacterCasing CharacterCasing { get; set; }
		public FormatInfoLite DisplayFormat { get; } = new FormatInfoLite();
		public FormatInfoLite EditFormat { get; } = new FormatInfoLite();
		public MaskProperties Mask { get; } = new MaskProperties();
	}
	public class FormatInfoLite {
		public FormatType FormatType { get; set; }
		public string FormatString { get; set; }
	}
	public class MaskProperties {
		public string EditMask { get; set; }
		public object MaskType { get; set; }
		public bool UseMaskAsDisplayFormat { get; set; }
	}
	public class RepositoryItemButtonEdit : RepositoryItemTextEdit {
		readonly EditorButtonCollection buttons = new EditorButtonCollection();
		public EditorButtonCollection Buttons { get { return buttons; } }
		TextEditStyles textEditStyle;
		public TextEditStyles TextEditStyle { get { return textEditStyle; } set { textEditStyle = value; Changed(); } }
		public event ButtonPressedEventHandler ButtonClick;
		internal void RaiseButtonClick(object sender, ButtonPressedEventArgs e) { if(ButtonClick != null) ButtonClick(sender, e); }
	}
	public class ComboBoxItemCollection : CollectionBase {
		public object this[int index] { get { return List[index]; } set { List[index] = value; } }
		public int Add(object item) { return List.Add(item); }
		public void AddRange(object[] items) { foreach(object i in items) List.Add(i); }
		public void Insert(int index, object item) { List.Insert(index, item); }
		public void Remove(object item) { int i = IndexOf(item); if(i >= 0) List.RemoveAt(i); }
		public int IndexOf(object item) {
			for(int i = 0; i < List.Count; i++) if(object.Equals(List[i], item) || object.Equals(ValueOf(List[i]), item)) return i;
			return -1;
		}
		public bool Contains(object item) { return IndexOf(item) >= 0; }
		// An ImageComboBoxItem is found by its Value too; enumerating gives the items themselves.
		internal static object ValueOf(object item) { return item is ImageComboBoxItem ? ((ImageComboBoxItem)item).Value : item; }
		public void BeginUpdate() { }
		public void EndUpdate() { }
		internal ArrayList InnerListCopy() { return new ArrayList(InnerList); }
	}
	public class RepositoryItemComboBox : RepositoryItemButtonEdit {
		readonly ComboBoxItemCollection items = new ComboBoxItemCollection();
		public RepositoryItemComboBox() { Buttons.Add(new EditorButton(ButtonPredefines.Combo)); }
		public ComboBoxItemCollection Items { get { return items; } }
		public bool AutoComplete { get; set; } = true;
		public int DropDownRows { get; set; } = 7;
		public bool Sorted { get; set; }
	}
	public class RepositoryItemGridLookUpEdit : RepositoryItemButtonEdit {
		DevExpress.XtraGrid.Views.Grid.GridView view;
		public RepositoryItemGridLookUpEdit() { View = new DevExpress.XtraGrid.Views.Grid.GridView(); }
		public DevExpress.XtraGrid.Views.Grid.GridView View {
			get { return view; }
			set { if(view != null) view.LookUpOwner = null; view = value; if(view != null) view.LookUpOwner = this; }
		}
		public object DataSource { get; set; }
		public string ValueMember { get; set; } = string.Empty;
		public string DisplayMember { get; set; } = string.Empty;
		public int PopupFormWidth { get; set; }
	}
}
