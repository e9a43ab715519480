/*
 * Holds the grid view's end-user customization switches: filtering, grouping, row sizing, sorting,
 * column moving and column resizing. Each setter skips a repeated value; otherwise it stores the
 * field and passes the property name, old value and new value to OnChanged. Assign copies every
 * switch from another instance inside a BeginUpdate/EndUpdate pair, writing fields instead of
 * calling setters. ConvertFromFlags maps a BehaviorOptionsFlags bit set onto four of the six
 * switches through the setters.
 */
using System.ComponentModel;
using DevExpress.Utils;
using DevExpress.Utils.Controls;
using DevExpress.Utils.Serializing;
using DevExpress.Data;
using DevExpress.XtraGrid.Views.Base;
namespace DevExpress.XtraGrid.Views.Grid {
	public class GridOptionsCustomization : ViewBaseOptions {
		private bool allowFilter, allowGroup, allowRowSizing, allowSort,
			allowColumnMoving, allowColumnResizing;
		public GridOptionsCustomization() {
			this.allowFilter = true;
			this.allowGroup = true;
			// Row sizing is the only switch that starts off; each starting value mirrors its
			// DefaultValue attribute.
			this.allowRowSizing = false;
			this.allowSort = true;
			this.allowColumnMoving = true;
			this.allowColumnResizing = true;
		}
		[XtraSerializableProperty]
		[DefaultValue(true), Description("Gets or sets a value which specifies whether end users can filter data using the filter dropdowns.")]
		public virtual bool AllowFilter {
			get { return allowFilter; }
			set {
				// The early return limits notifications to real changes, and oldValue has to be
				// read before the field is overwritten so the event carries both states.
				if(AllowFilter == value) return;
				bool oldValue = AllowFilter;
				allowFilter = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowFilter", oldValue, AllowFilter));
			}
		}
		[XtraSerializableProperty]
		[DefaultValue(true), Description("Gets or sets whether end users are allowed to change the width of grid columns.")]
		public virtual bool AllowColumnResizing {
			get { return allowColumnResizing; }
			set {
				if(AllowColumnResizing == value) return;
				bool oldValue = AllowColumnResizing;
				allowColumnResizing = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowColumnResizing", oldValue, AllowColumnResizing));
			}
		}
		[XtraSerializableProperty]
		[DefaultValue(true), Description("Gets or sets whether end-users are allowed to move columns by dragging their headers.")]
		public virtual bool AllowColumnMoving {
			get { return allowColumnMoving; }
			set {
				if(AllowColumnMoving == value) return;
				bool oldValue = AllowColumnMoving;
				allowColumnMoving = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowColumnMoving", oldValue, AllowColumnMoving));
			}
		}
		[XtraSerializableProperty]
		[DefaultValue(true), Description("Gets or sets a value specifying whether end users can apply data grouping.")]
		public virtual bool AllowGroup {
			get { return allowGroup; }
			set {
				if(AllowGroup == value) return;
				bool oldValue = AllowGroup;
				allowGroup = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowGroup", oldValue, AllowGroup));
			}
		}
		[XtraSerializableProperty]
		[DefaultValue(false), Description("Gets or sets a value specifying whether end users can resize data rows vertically.")]
		public virtual bool AllowRowSizing {
			get { return allowRowSizing; }
			set {
				if(AllowRowSizing == value) return;
				bool oldValue = AllowRowSizing;
				allowRowSizing = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowRowSizing", oldValue, AllowRowSizing));
			}
		}
		[XtraSerializableProperty]
		[DefaultValue(true), Description("Gets or sets a value specifying whether end users can apply data sorting.")]
		public virtual bool AllowSort {
			get { return allowSort; }
			set {
				if(AllowSort == value) return;
				bool oldValue = AllowSort;
				allowSort = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowSort", oldValue, AllowSort));
			}
		}
		public override void Assign(DevExpress.Utils.Controls.BaseOptions options) {
			BeginUpdate();
			try {
				// The base class copies its own settings first. The cast then decides whether
				// these six fields are copied: a source of another type leaves them unchanged, and
				// finally still runs EndUpdate.
				base.Assign(options);
				GridOptionsCustomization opt = options as GridOptionsCustomization;
				if(opt == null) return;
				this.allowColumnResizing = opt.AllowColumnResizing;
				this.allowFilter = opt.AllowFilter;
				this.allowGroup = opt.AllowGroup;
				this.allowRowSizing = opt.AllowRowSizing;
				this.allowSort = opt.AllowSort;
				this.allowColumnMoving = opt.AllowColumnMoving;
			}
			finally {
				EndUpdate();
			}
		}
		/// <summary>
		/// Each setter raises its own OnChanged when its value differs, because no update block
		/// wraps these calls. Example: flags holding only the AllowSort bit make AllowSort true and
		/// AllowFilter, AllowGroup and AllowRowSizing false. AllowColumnMoving and
		/// AllowColumnResizing keep their current values because the flags are never read for them.
		/// </summary>
		internal void ConvertFromFlags(BehaviorOptionsFlags flags) {
			AllowFilter = ((flags & BehaviorOptionsFlags.AllowFilter) != 0);
			AllowGroup = ((flags & BehaviorOptionsFlags.AllowGroup) != 0);
			AllowRowSizing = ((flags & BehaviorOptionsFlags.AllowRowSizing) != 0);
			AllowSort = ((flags & BehaviorOptionsFlags.AllowSort) != 0);
		}
	}
}
