// Stands in for the grid/printing library: dock panels (docked WinForms panels with a caption and a close button).
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraBars.Docking {
	public enum DockingStyle { Float, Top, Bottom, Left, Right, Fill }
	public enum TabsPosition { Bottom, Top, Left, Right }
	public enum DockVisibility { Visible, Hidden, AutoHide }
	public class DockPanelEventArgs : EventArgs {
		public DockPanelEventArgs(DockPanel panel) { Panel = panel; }
		public DockPanel Panel { get; private set; }
	}
	public delegate void DockPanelEventHandler(object sender, DockPanelEventArgs e);

	[ToolboxItem(false)]
	public class ControlContainer : Panel { }
	[ToolboxItem(false)]
	public class AutoHideContainer : Panel { }

	public class DockPanel : Panel {
		readonly Panel caption = new Panel();
		readonly Label captionLabel = new Label();
		readonly Button closeButton = new Button();
		public DockPanel() {
			caption.Dock = System.Windows.Forms.DockStyle.Top;
			caption.Height = 20;
			caption.BackColor = SystemColors.ActiveCaption;
			captionLabel.Dock = System.Windows.Forms.DockStyle.Fill;
			captionLabel.ForeColor = SystemColors.ActiveCaptionText;
			closeButton.Dock = System.Windows.Forms.DockStyle.Right;
			closeButton.Width = 20;
			closeButton.Text = "x";
			closeButton.FlatStyle = FlatStyle.Flat;
			closeButton.Click += (s, e) => CloseFront();
			caption.Controls.Add(captionLabel);
			caption.Controls.Add(closeButton);
			Controls.Add(caption);
		}
		// The caption stays last in the controls, so it is docked first and the content fills what is below it.
		protected override void OnControlAdded(ControlEventArgs e) { base.OnControlAdded(e); if(e.Control != caption) caption.SendToBack(); if(e.Control is DockPanel) ((DockPanel)e.Control).caption.Visible = false; }
		// A tabbed container (a panel holding panels) shows the caption of its front visible panel in its one strip;
		// its close button closes that panel, and the container with its last one.
		DockPanel FrontPanel { get { foreach(Control c in Controls) if(c is DockPanel && c.Visible) return (DockPanel)c; return null; } }
		protected override void OnLayout(LayoutEventArgs e) { base.OnLayout(e); captionLabel.Text = FrontPanel != null ? FrontPanel.Text : Text; }
		void CloseFront() { DockPanel front = FrontPanel; (front ?? this).Close(); if(front != null && FrontPanel == null) Close(); }
		public override string Text { get { return base.Text; } set { base.Text = value; captionLabel.Text = value; if(Parent is DockPanel) Parent.PerformLayout(); } }
		public new DockingStyle Dock {
			get { return dock; }
			set {
				if(Parent is DockPanel) value = DockingStyle.Fill; // a tab of a container fills it, whatever edge the code names
				dock = value;
				base.Dock = value == DockingStyle.Left ? System.Windows.Forms.DockStyle.Left : value == DockingStyle.Right ? System.Windows.Forms.DockStyle.Right
					: value == DockingStyle.Top ? System.Windows.Forms.DockStyle.Top : value == DockingStyle.Bottom ? System.Windows.Forms.DockStyle.Bottom
					: value == DockingStyle.Fill ? System.Windows.Forms.DockStyle.Fill : System.Windows.Forms.DockStyle.None;
			}
		}
		DockingStyle dock = DockingStyle.Float;
		public Guid ID { get; set; }
		/// <summary>
		/// FloatSize, FloatLocation, FloatVertical, Tabbed and TabsPosition are only stored here
		/// and never change the layout, unlike the library, which uses them to size and place
		/// floating panels and to show tabs.
		/// </summary>
		public Size FloatSize { get; set; }
		public Point FloatLocation { get; set; }
		public bool FloatVertical { get; set; }
		public bool Tabbed { get; set; }
		public TabsPosition TabsPosition { get; set; }
		public string TabText { get; set; }
		public int ImageIndex { get; set; }
		public DockPanel ActiveChild { get; set; }
		/// <summary>
		/// AutoHide is not kept in this stub: setting it only shows the panel, and the getter gives
		/// only Visible or Hidden, unlike the library, where AutoHide collapses the panel to a tab
		/// on the form's edge.
		/// </summary>
		public DockVisibility Visibility { get { return Visible ? DockVisibility.Visible : DockVisibility.Hidden; } set { Visible = value != DockVisibility.Hidden; } }
		public AppearanceObject Appearance { get; } = new AppearanceObject();
		public ControlContainer ControlContainer { get { foreach(Control c in Controls) if(c is ControlContainer) return (ControlContainer)c; return null; } }
		public DockManager DockManager { get; internal set; }
		public event DockPanelEventHandler ClosedPanel;
		public event DockPanelEventHandler ClosingPanel;
		// A tab (Fill) or floating panel comes on top; one docked to an edge keeps its place in the docking order.
		public new void Show() { Visible = true; if(Parent is DockPanel) Parent.Visible = true; if(dock == DockingStyle.Fill || dock == DockingStyle.Float) BringToFront(); }
		public new void Hide() { Visible = false; }
		/// <summary>
		/// Nothing can cancel the close here, because ClosingPanel carries no Cancel flag, unlike
		/// the library, whose closing arguments let a handler keep the panel open.
		/// </summary>
		public void Close() {
			if(ClosingPanel != null) ClosingPanel(this, new DockPanelEventArgs(this));
			Visible = false;
			DockPanelEventArgs e = new DockPanelEventArgs(this);
			if(ClosedPanel != null) ClosedPanel(this, e);
			if(DockManager != null) DockManager.RaiseClosedPanel(e);
		}
	}
	public class DockPanelCollection : CollectionBase {
		readonly DockManager manager;
		internal DockPanelCollection(DockManager manager) { this.manager = manager; }
		public DockPanel this[int index] { get { return (DockPanel)List[index]; } }
		public int Add(DockPanel panel) { return List.Add(panel); }
		public void AddRange(DockPanel[] panels) { foreach(DockPanel p in panels) Add(p); }
		protected override void OnInsertComplete(int index, object value) { ((DockPanel)value).DockManager = manager; }
	}
	public class StringList : ArrayList {
		public void AddRange(string[] items) { base.AddRange(items); }
	}
	public class DockManager : Component, ISupportInitialize {
		readonly DockPanelCollection rootPanels;
		public DockManager() { rootPanels = new DockPanelCollection(this); }
		public DockManager(IContainer container) : this() { if(container != null) container.Add(this); }
		public ContainerControl Form { get; set; }
		public object Images { get; set; }
		public DockPanelCollection RootPanels { get { return rootPanels; } }
		public DockPanelCollection Panels { get { return rootPanels; } }
		public StringList TopZIndexControls { get; } = new StringList();
		public event DockPanelEventHandler ClosedPanel;
		internal void RaiseClosedPanel(DockPanelEventArgs e) { if(ClosedPanel != null) ClosedPanel(this, e); }
		public void BeginInit() { }
		public void EndInit() { }
	}
}
