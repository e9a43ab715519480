// Stands in for the grid/printing library: the modeless "please wait" window, shown as soon as it is created.
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils {
	public class WaitDialogForm : Form {
		readonly Label label = new Label();
		public WaitDialogForm() : this("Loading Data. Please Wait...") { }
		public WaitDialogForm(string caption) : this(caption, string.Empty) { }
		public WaitDialogForm(string caption, string title) : this(caption, title, new Size(260, 50)) { }
		public WaitDialogForm(string caption, string title, Size size) {
			FormBorderStyle = FormBorderStyle.FixedToolWindow;
			StartPosition = FormStartPosition.CenterScreen;
			ShowInTaskbar = false;
			ControlBox = false;
			Text = title;
			ClientSize = size;
			label.Dock = DockStyle.Fill;
			label.TextAlign = ContentAlignment.MiddleCenter;
			label.Text = caption;
			Controls.Add(label);
			Show();
			Refresh();
		}
		public string Caption { get { return label.Text; } set { label.Text = value; Refresh(); } }
		public void SetCaption(string caption) { Caption = caption; }
	}
}
