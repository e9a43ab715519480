// Stands in for the grid/printing library: the base of all grid views (a Component owned by a GridControl).
using System;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Accessibility;

namespace DevExpress.XtraGrid.Views.Base {
	[DesignTimeVisible(false), ToolboxItem(false)]
	public abstract class BaseView : Component, ISupportInitialize {
		GridControl gridControl;
		int lockUpdate, initCount;
		bool initialized = true;
		string viewCaption = string.Empty, name = string.Empty;
		protected BaseView() { }
		public virtual GridControl GridControl { get { return gridControl; } set { if(value != null) value.AttachView(this); else SetGridControl(null); } }
		internal virtual void SetGridControl(GridControl control) { gridControl = control; }
		public string ViewCaption { get { return viewCaption; } set { viewCaption = value ?? string.Empty; } }
		public string Name { get { return Site != null ? Site.Name : name; } set { name = value ?? string.Empty; } }
		public string LevelName { get; set; }
		public DevExpress.XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
		public object Tag { get; set; }
		public BaseView ParentView { get; internal set; }
		public BaseView SourceView { get; internal set; }
		public bool IsDetailView { get { return ParentView != null; } }
		public int SourceRowHandle { get; internal set; }
		public bool IsLockUpdate { get { return lockUpdate != 0; } }
		public bool IsInitialized { get { return initialized; } }
		public virtual void BeginUpdate() { lockUpdate++; }
		public virtual void EndUpdate() { if(lockUpdate > 0 && --lockUpdate == 0) LayoutChanged(); }
		public virtual void CancelUpdate() { if(lockUpdate > 0) lockUpdate--; }
		public virtual void BeginInit() { initCount++; initialized = false; }
		public virtual void EndInit() { if(--initCount <= 0) { initCount = 0; initialized = true; OnEndInit(); } }
		protected virtual void OnEndInit() { }
		public virtual void LayoutChanged() { if(!IsLockUpdate && gridControl != null) gridControl.Invalidate(); }
		public virtual void Invalidate() { if(gridControl != null) gridControl.Invalidate(); }
		public virtual void RefreshData() { }
		public virtual void PopulateColumns() { }
		public virtual bool Editable { get { return true; } }
		public virtual bool IsFocusedView { get { return gridControl != null && gridControl.FocusedView == this; } }
		public virtual void Focus() { if(gridControl != null) { gridControl.FocusedView = this; gridControl.Focus(); } }
		protected virtual BaseAccessible CreateAccessibleInstance() { return new BaseAccessible(); }
		protected virtual void UpdateViewSpecificStyles() { }
		internal void UpdateStyles() { UpdateViewSpecificStyles(); }
		public event KeyEventHandler KeyDown;
		public event KeyEventHandler KeyUp;
		public event KeyPressEventHandler KeyPress;
		public event MouseEventHandler MouseDown;
		public event MouseEventHandler MouseUp;
		public event EventHandler Click;
		public event EventHandler DoubleClick;
		public event EventHandler GotFocus;
		public event EventHandler LostFocus;
		protected internal virtual void RaiseKeyDown(KeyEventArgs e) { if(KeyDown != null) KeyDown(this, e); }
		protected internal virtual void RaiseKeyUp(KeyEventArgs e) { if(KeyUp != null) KeyUp(this, e); }
		protected internal virtual void RaiseKeyPress(KeyPressEventArgs e) { if(KeyPress != null) KeyPress(this, e); }
		protected internal virtual void RaiseMouseDown(MouseEventArgs e) { if(MouseDown != null) MouseDown(this, e); }
		protected internal virtual void RaiseMouseUp(MouseEventArgs e) { if(MouseUp != null) MouseUp(this, e); }
		protected internal virtual void RaiseClick(EventArgs e) { if(Click != null) Click(this, e); }
		protected internal virtual void RaiseDoubleClick(EventArgs e) { if(DoubleClick != null) DoubleClick(this, e); }
		protected internal virtual void RaiseGotFocus() { if(GotFocus != null) GotFocus(this, EventArgs.Empty); }
		protected internal virtual void RaiseLostFocus() { if(LostFocus != null) LostFocus(this, EventArgs.Empty); }
		// Painting and printing of the view inside its grid control.
		protected internal virtual void Draw(System.Drawing.Graphics g, System.Drawing.Rectangle bounds) { }
		protected internal virtual void OnMouseDownCore(MouseEventArgs e) { }
		protected internal virtual void OnMouseDoubleClickCore(MouseEventArgs e) { }
		protected internal virtual void OnKeyDownCore(KeyEventArgs e) { }
		protected internal virtual void OnMouseWheelCore(MouseEventArgs e) { }
		protected internal virtual void CreatePrintArea(string areaName, DevExpress.XtraPrinting.BrickGraphics graph) { }
		protected internal virtual void OnDataSourceChanged() { }
		public virtual BaseView CreateInstance() { return (BaseView)Activator.CreateInstance(GetType()); }
		/// <summary>
		/// Copies only the caption, level name, tag and border style, plus the nine input and focus
		/// events when copyEvents is set. The real Assign also takes the view's appearances and
		/// options.
		/// </summary>
		public virtual void Assign(BaseView v, bool copyEvents) {
			if(v == null) return;
			ViewCaption = v.ViewCaption; LevelName = v.LevelName; Tag = v.Tag; BorderStyle = v.BorderStyle;
			if(!copyEvents) return;
			KeyDown += v.KeyDown; KeyUp += v.KeyUp; KeyPress += v.KeyPress; MouseDown += v.MouseDown; MouseUp += v.MouseUp;
			Click += v.Click; DoubleClick += v.DoubleClick; GotFocus += v.GotFocus; LostFocus += v.LostFocus;
		}
	}
}
