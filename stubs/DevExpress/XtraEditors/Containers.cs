// Stands in for the grid/printing library: container controls, the progress bar, the form base and the style controller.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors {
	public class GroupControl : GroupBox, ISupportInitialize, ISupportLookAndFeel {
		readonly UserLookAndFeel lookAndFeel;
		public GroupControl() { lookAndFeel = new UserLookAndFeel(this); }
		public UserLookAndFeel LookAndFeel { get { return lookAndFeel; } }
		public AppearanceObject Appearance { get; } = new AppearanceObject();
		public AppearanceObject AppearanceCaption { get; } = new AppearanceObject();
		public DevExpress.XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
		/// <summary>
		/// ShowCaption is only stored, and the caption is still drawn when it is false, unlike the
		/// library, which hides it.
		/// </summary>
		public bool ShowCaption { get; set; } = true;
		public void BeginInit() { }
		public void EndInit() { }
		// With no border it paints neither frame nor caption, and its children may take all of it.
		bool Bare { get { return BorderStyle == DevExpress.XtraEditors.Controls.BorderStyles.NoBorder; } }
		protected override void OnPaint(PaintEventArgs e) { if(!Bare) base.OnPaint(e); }
		public override Rectangle DisplayRectangle { get { return Bare ? ClientRectangle : base.DisplayRectangle; } }
	}
	public class SplitContainerControl : SplitContainer, ISupportLookAndFeel, ISupportInitialize {
		void ISupportInitialize.BeginInit() { }
		void ISupportInitialize.EndInit() { }
		readonly UserLookAndFeel lookAndFeel;
		public SplitContainerControl() { lookAndFeel = new UserLookAndFeel(this); }
		public UserLookAndFeel LookAndFeel { get { return lookAndFeel; } }
		// Horizontal means the two panels sit side by side.
		public bool Horizontal { get { return Orientation == Orientation.Vertical; } set { Orientation = value ? Orientation.Vertical : Orientation.Horizontal; } }
		public int SplitterPosition { get { return SplitterDistance; } set { try { SplitterDistance = value; } catch(ArgumentException) { } catch(InvalidOperationException) { } } }
		public SplitFixedPanel FixedPanel2 { get; set; }
		public bool CollapsePanel { get; set; }
	}
	public enum SplitFixedPanel { None, Panel1, Panel2 }
	public class SplitterControl : Splitter { }
	public class ProgressBarControl : ProgressBar {
		readonly RepositoryItemProgressBar properties = new RepositoryItemProgressBar();
		public RepositoryItemProgressBar Properties { get { return properties; } }
		public int Position { get { return Value; } set { Value = Math.Max(Minimum, Math.Min(Maximum, value)); } }
		public void Increment(int value) { Position += value; }
		public void PerformStep() { base.PerformStep(); }
		public object EditValue { get { return Position; } set { Position = Convert.ToInt32(value); } }
	}
	public class XtraForm : Form, ISupportLookAndFeel {
		readonly UserLookAndFeel lookAndFeel;
		public XtraForm() { lookAndFeel = new UserLookAndFeel(this); }
		public UserLookAndFeel LookAndFeel { get { return lookAndFeel; } }
	}
	/// <summary>
	/// Appearance and BorderStyle are only stored and never reach editors that name this
	/// controller, unlike the library, which applies them to those editors.
	/// </summary>
	public class StyleController : Component, ISupportLookAndFeel {
		readonly UserLookAndFeel lookAndFeel = new UserLookAndFeel(null);
		public StyleController() { }
		public StyleController(IContainer container) { if(container != null) container.Add(this); }
		public UserLookAndFeel LookAndFeel { get { return lookAndFeel; } }
		public AppearanceObject Appearance { get; } = new AppearanceObject();
		public DevExpress.XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
	}
}
