// Stands in for the grid/printing library: tab control and tab pages (a page can be hidden and shown again).
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.LookAndFeel;

namespace DevExpress.XtraTab {
	/// <summary>
	/// Hiding removes the page from TabPages and showing reinserts it at its old index; in the
	/// library a hidden page stays in TabPages.
	/// </summary>
	public class XtraTabPage : TabPage {
		bool pageVisible = true;
		XtraTabControl owner;
		int index;
		public XtraTabPage() { }
		public XtraTabPage(string text) : base(text) { }
		public bool PageVisible {
			get { return pageVisible; }
			set {
				if(pageVisible == value) return;
				pageVisible = value;
				if(!value) {
					owner = Parent as XtraTabControl;
					if(owner != null) { index = owner.TabPages.IndexOf(this); owner.TabPages.Remove(this); }
				} else if(owner != null && !owner.TabPages.Contains(this)) {
					owner.TabPages.Insert(System.Math.Min(index, owner.TabPages.Count), this);
				}
			}
		}
		public bool PageEnabled { get { return Enabled; } set { Enabled = value; } }
	}
	public class XtraTabControl : TabControl, ISupportInitialize, ISupportLookAndFeel {
		readonly UserLookAndFeel lookAndFeel;
		public XtraTabControl() { lookAndFeel = new UserLookAndFeel(this); }
		public UserLookAndFeel LookAndFeel { get { return lookAndFeel; } }
		public object Images { get { return ImageList; } set { ImageList = value as ImageList; } }
		public XtraTabPage SelectedTabPage { get { return SelectedTab as XtraTabPage; } set { SelectedTab = value; } }
		public int SelectedTabPageIndex { get { return SelectedIndex; } set { SelectedIndex = value; } }
		public void BeginInit() { }
		public void EndInit() { }
	}
}
