// Stands in for the grid/printing library: the bordered panel.
using System.ComponentModel;
using DevExpress.LookAndFeel;
using DevExpress.Utils;

namespace DevExpress.XtraEditors {
	/// <summary>
	/// A WinForms panel that carries look-and-feel and appearance objects; BeginInit and EndInit do
	/// nothing in this stub.
	/// </summary>
	public class PanelControl : System.Windows.Forms.Panel, ISupportInitialize, ISupportLookAndFeel {
		readonly UserLookAndFeel lookAndFeel;
		readonly AppearanceObject appearance = new AppearanceObject();
		public PanelControl() { lookAndFeel = new UserLookAndFeel(this); }
		public UserLookAndFeel LookAndFeel { get { return lookAndFeel; } }
		public AppearanceObject Appearance { get { return appearance; } }
		public new DevExpress.XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
		public object ContentImage { get; set; }
		public void BeginInit() { }
		public void EndInit() { }
	}
}
