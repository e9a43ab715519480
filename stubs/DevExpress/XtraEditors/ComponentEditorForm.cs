// Stands in for the grid/printing library: a dialog that hosts a component's property editor with OK/Apply/Cancel.
using System;
using System.Windows.Forms;
using DevExpress.LookAndFeel;

namespace DevExpress.XtraEditors {
	public class ComponentEditorForm : Form, ISupportLookAndFeel {
		readonly UserLookAndFeel lookAndFeel;
		public ComponentEditorForm(object component, UserControl editor) {
			lookAndFeel = new UserLookAndFeel(this);
			Component = component;
			FlowLayoutPanel buttons = new FlowLayoutPanel { Dock = DockStyle.Bottom, FlowDirection = FlowDirection.RightToLeft, Height = 34 };
			foreach(var b in new[] { new SimpleButton { Text = "Cancel", DialogResult = DialogResult.Cancel }, new SimpleButton { Text = "Apply" }, new SimpleButton { Text = "OK", DialogResult = DialogResult.OK } }) {
				b.Click += (s, e) => { if(ButtonClicked != null) ButtonClicked(s, e); };
				buttons.Controls.Add(b);
			}
			if(editor != null) { editor.Dock = DockStyle.Fill; Controls.Add(editor); }
			Controls.Add(buttons);
		}
		public object Component { get; private set; }
		public UserLookAndFeel LookAndFeel { get { return lookAndFeel; } }
		public event EventHandler ButtonClicked;
	}
}
