// Stands in for the grid/printing library: the push button.
using System.ComponentModel;
using DevExpress.LookAndFeel;
using DevExpress.Utils;

namespace DevExpress.XtraEditors {
	/// <summary>
	/// A WinForms button that carries look-and-feel and appearance objects; ButtonStyle and
	/// StyleController are only stored.
	/// </summary>
	public class SimpleButton : System.Windows.Forms.Button, ISupportLookAndFeel {
		readonly UserLookAndFeel lookAndFeel;
		readonly AppearanceObject appearance = new AppearanceObject();
		public SimpleButton() { lookAndFeel = new UserLookAndFeel(this); }
		public UserLookAndFeel LookAndFeel { get { return lookAndFeel; } }
		public AppearanceObject Appearance { get { return appearance; } }
		public new DevExpress.XtraEditors.Controls.BorderStyles ButtonStyle { get; set; }
		public object StyleController { get; set; }
		public bool AllowFocus { get; set; } = true;
	}
}
