/*
 * Holds the grid view's two hint switches, both on by default: one for cells with truncated
 * content and one for column headers with truncated captions. Setters raise OnChanged only when a
 * value really changes, and Assign copies both fields from another hint object within one update
 * block.
 */
using System.ComponentModel;
using DevExpress.Utils;
using DevExpress.Utils.Controls;
using DevExpress.Utils.Serializing;
using DevExpress.XtraGrid.Views.Base;
namespace DevExpress.XtraGrid.Views.Grid {
	public class GridOptionsHint : ViewBaseOptions {
		private bool showCellHints, showColumnHeaderHints;
		public GridOptionsHint() {
			this.showCellHints = true;
			this.showColumnHeaderHints = true;
		}
		[XtraSerializableProperty]
		[DefaultValue(true), Description("Gets or sets a value specifying whether hints are displayed for cells with truncated content.")]
		public virtual bool ShowCellHints {
			get { return showCellHints; }
			set {
				// oldValue is taken before the write and the new value is read back through the
				// virtual getter, so the event reflects any override.
				if(ShowCellHints == value) return;
				bool oldValue = ShowCellHints;
				showCellHints = value;
				OnChanged(new BaseOptionChangedEventArgs("ShowCellHints", oldValue, ShowCellHints));
			}
		}
		[XtraSerializableProperty]
		[DefaultValue(true), Description("Gets or sets a value specifying whether hints are displayed for column headers displaying truncated captions.")]
		public virtual bool ShowColumnHeaderHints {
			get { return showColumnHeaderHints; }
			set {
				if(ShowColumnHeaderHints == value) return;
				bool oldValue = ShowColumnHeaderHints;
				showColumnHeaderHints = value;
				OnChanged(new BaseOptionChangedEventArgs("ShowColumnHeaderHints", oldValue, ShowColumnHeaderHints));
			}
		}
		public override void Assign(DevExpress.Utils.Controls.BaseOptions options) {
			BeginUpdate();
			try {
				base.Assign(options);
				GridOptionsHint opt = options as GridOptionsHint;
				// A source of another options type leaves both hint fields as they were; the
				// finally block still ends the update.
				if(opt == null) return;
				this.showCellHints = opt.ShowCellHints;
				this.showColumnHeaderHints = opt.ShowColumnHeaderHints;
			}
			finally {
				EndUpdate();
			}
		}
	}
}
