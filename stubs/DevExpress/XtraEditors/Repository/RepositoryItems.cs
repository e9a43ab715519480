// Stands in for the grid/printing library: the settings of the other editors.
using System;
using System.Drawing;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Repository {
	/// <summary>
	/// Settings of the remaining editors, mostly stored properties. Only the check edit's Caption
	/// and AllowGrayed setters notify the owning editor, and Caption turns null into an empty
	/// string. The last four settings classes add nothing to the button edit.
	/// </summary>
	public class RepositoryItemCheckEdit : RepositoryItem {
		string caption = string.Empty; bool allowGrayed;
		public string Caption { get { return caption; } set { caption = value ?? string.Empty; Changed(); } }
		public bool AllowGrayed { get { return allowGrayed; } set { allowGrayed = value; Changed(); } }
		public object ValueChecked { get; set; } = true;
		public object ValueUnchecked { get; set; } = false;
	}
	public class RepositoryItemImageComboBox : RepositoryItemComboBox {
		public object SmallImages { get; set; }
		public object LargeImages { get; set; }
	}
	public class RepositoryItemSpinEdit : RepositoryItemButtonEdit {
		public RepositoryItemSpinEdit() { MaxValue = 0; MinValue = 0; Increment = 1; }
		public decimal MinValue { get; set; }
		public decimal MaxValue { get; set; }
		public decimal Increment { get; set; }
		public bool IsFloatValue { get; set; } = true;
	}
	public class RepositoryItemMemoEdit : RepositoryItemTextEdit {
		public bool WordWrap { get; set; } = true;
		public System.Windows.Forms.ScrollBars ScrollBars { get; set; } = System.Windows.Forms.ScrollBars.Vertical;
	}
	public class RepositoryItemColorEdit : RepositoryItemButtonEdit {
		public bool StoreColorAsInteger { get; set; }
	}
	public class RepositoryItemLookUpEdit : RepositoryItemButtonEdit {
		readonly LookUpColumnInfoCollection columns = new LookUpColumnInfoCollection();
		public object DataSource { get; set; }
		public string ValueMember { get; set; } = string.Empty;
		public string DisplayMember { get; set; } = string.Empty;
		public LookUpColumnInfoCollection Columns { get { return columns; } }
		public bool ShowHeader { get; set; } = true;
		public bool ShowFooter { get; set; } = true;
	}
	public class RepositoryItemPopupContainerEdit : RepositoryItemButtonEdit {
		public PopupContainerControl PopupControl { get; set; }
		public bool ShowPopupCloseButton { get; set; } = true;
		public bool CloseOnOuterMouseClick { get; set; } = true;
	}
	public class RepositoryItemProgressBar : RepositoryItem {
		public Color StartColor { get; set; }
		public Color EndColor { get; set; }
		public bool PercentView { get; set; } = true;
		public bool ShowTitle { get; set; }
		public ProgressViewStyle ProgressViewStyle { get; set; }
		public int Minimum { get; set; }
		public int Maximum { get; set; } = 100;
	}
	public class RepositoryItemCalcEdit : RepositoryItemButtonEdit { }
	public class RepositoryItemDateEdit : RepositoryItemButtonEdit { }
	public class RepositoryItemHyperLinkEdit : RepositoryItemButtonEdit { }
	public class RepositoryItemMemoExEdit : RepositoryItemButtonEdit { }
}
