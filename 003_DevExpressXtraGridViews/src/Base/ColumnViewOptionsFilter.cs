/*
 * Holds a view's filter settings as four flags and five counts, and normalizes the counts in their
 * setters. Each setter returns early when the value is unchanged. Otherwise it calls OnChanged
 * with the property name and the old and new values, so notifications follow only real changes.
 * Assign copies every field from another instance of the same type at once, bracketed by
 * BeginUpdate and EndUpdate.
 */
using System.Windows.Forms;
using System.ComponentModel;
using DevExpress.Utils.Serializing;
using DevExpress.Utils.Controls;

namespace DevExpress.XtraGrid.Views.Base {
	public class ColumnViewOptionsFilter : ViewBaseOptions {
		/// <summary>
		/// The constructor gives each backing field the same value as its property's DefaultValue
		/// attribute, so a change to one needs the matching change to the other.
		/// </summary>
		bool allowMRUFilterList, allowColumnMRUFilterList, useNewCustomFilterDialog, showAllTableValuesInFilterPopup;
		int mruFilterListCount, mruFilterListPopupCount, mruColumnFilterListCount,
			columnFilterPopupMaxRecordsCount, columnFilterPopupRowCount;
		public ColumnViewOptionsFilter() {
			// Every negative input is normalized to -1 by the setter, so the default sits on that
			// same value.
			this.columnFilterPopupMaxRecordsCount = -1;
			this.columnFilterPopupRowCount = 20;
			this.allowMRUFilterList = allowColumnMRUFilterList = true;
			this.mruFilterListCount = 10;
			this.mruFilterListPopupCount = 7;
			this.mruColumnFilterListCount = 5;
			this.showAllTableValuesInFilterPopup = false;
			this.useNewCustomFilterDialog = false;
		}
		[XtraSerializableProperty, DefaultValue(false), DXDescription("DevExpress.XtraGrid.Views.Base.ColumnViewOptionsFilter,ShowAllTableValuesInFilterPopup")]
		public virtual bool ShowAllTableValuesInFilterPopup {
			get { return this.showAllTableValuesInFilterPopup; }
			set {
				// The early return keeps OnChanged from firing on no-op assignments. prev is read
				// before the write so the event can carry both the old and the new value.
				if(ShowAllTableValuesInFilterPopup == value) return;
				bool prev = ShowAllTableValuesInFilterPopup;
				this.showAllTableValuesInFilterPopup = value;
				OnChanged(new BaseOptionChangedEventArgs("ShowAllTableValuesInFilterPopup", prev, ShowAllTableValuesInFilterPopup));
			}
		}
		[XtraSerializableProperty, DefaultValue(false), DXDescription("DevExpress.XtraGrid.Views.Base.ColumnViewOptionsFilter,UseNewCustomFilterDialog")]
		public virtual bool UseNewCustomFilterDialog {
			get { return this.useNewCustomFilterDialog; }
			set {
				if(UseNewCustomFilterDialog == value) return;
				bool prev = UseNewCustomFilterDialog;
				this.useNewCustomFilterDialog = value;
				OnChanged(new BaseOptionChangedEventArgs("UseNewCustomFilterDialog", prev, UseNewCustomFilterDialog));
			}
		}
		[XtraSerializableProperty, DefaultValue(-1), DXDescription("DevExpress.XtraGrid.Views.Base.ColumnViewOptionsFilter,ColumnFilterPopupMaxRecordsCount")]
		public virtual int ColumnFilterPopupMaxRecordsCount {
			get { return this.columnFilterPopupMaxRecordsCount; }
			set {
				// Any negative input collapses to -1 before the equality test, so setting -5 while
				// the value is already -1 raises no event. Zero and positive numbers are stored as
				// given.
				if(value < 0) value = -1;
				if(ColumnFilterPopupMaxRecordsCount == value) return;
				int prev = ColumnFilterPopupMaxRecordsCount;
				this.columnFilterPopupMaxRecordsCount = value;
				OnChanged(new BaseOptionChangedEventArgs("ColumnFilterPopupMaxRecordsCount", prev, ColumnFilterPopupMaxRecordsCount));
			}
		}
		[XtraSerializableProperty, DefaultValue(20), DXDescription("DevExpress.XtraGrid.Views.Base.ColumnViewOptionsFilter,ColumnFilterPopupRowCount")]
		public virtual int ColumnFilterPopupRowCount {
			get { return this.columnFilterPopupRowCount; }
			set {
				// Clamps into 4..100 before comparing: 2 becomes 4 and 250 becomes 100. Assigning
				// 250 while the value is already 100 therefore changes nothing and raises no
				// event.
				if(value < 4) value = 4;
				if(value > 100) value = 100;
				if(ColumnFilterPopupRowCount == value) return;
				int prev = ColumnFilterPopupRowCount;
				this.columnFilterPopupRowCount = value;
				OnChanged(new BaseOptionChangedEventArgs("ColumnFilterPopupRowCount", prev, ColumnFilterPopupRowCount));
			}
		}
		[XtraSerializableProperty, DefaultValue(10), DXDescription("DevExpress.XtraGrid.Views.Base.ColumnViewOptionsFilter,MRUFilterListCount")]
		public virtual int MRUFilterListCount {
			get { return this.mruFilterListCount; }
			set {
				// Negative counts are stored as 0, so -3 becomes 0. There is no upper bound.
				if(value < 0) value = 0;
				if(MRUFilterListCount == value) return;
				int prev = MRUFilterListCount;
				this.mruFilterListCount = value;
				OnChanged(new BaseOptionChangedEventArgs("MRUFilterListCount", prev, MRUFilterListCount));
			}
		}
		[XtraSerializableProperty, DefaultValue(5), DXDescription("DevExpress.XtraGrid.Views.Base.ColumnViewOptionsFilter,MRUColumnFilterListCount")]
		public virtual int MRUColumnFilterListCount {
			get { return this.mruColumnFilterListCount; }
			set {
				// Same floor at 0 as MRUFilterListCount.
				if(value < 0) value = 0;
				if(MRUColumnFilterListCount == value) return;
				int prev = MRUColumnFilterListCount;
				this.mruColumnFilterListCount = value;
				OnChanged(new BaseOptionChangedEventArgs("MRUColumnFilterListCount", prev, MRUColumnFilterListCount));
			}
		}
		[XtraSerializableProperty, DefaultValue(7), DXDescription("DevExpress.XtraGrid.Views.Base.ColumnViewOptionsFilter,MRUFilterListPopupCount")]
		public virtual int MRUFilterListPopupCount {
			get { return this.mruFilterListPopupCount; }
			set {
				// Same floor at 0 as the other list counts.
				if(value < 0) value = 0;
				if(MRUFilterListPopupCount == value) return;
				int prev = MRUFilterListPopupCount;
				this.mruFilterListPopupCount = value;
				OnChanged(new BaseOptionChangedEventArgs("MRUFilterListPopupCount", prev, MRUFilterListPopupCount));
			}
		}
		[XtraSerializableProperty, DefaultValue(true), DXDescription("DevExpress.XtraGrid.Views.Base.ColumnViewOptionsFilter,AllowColumnMRUFilterList")]
		public virtual bool AllowColumnMRUFilterList {
			get { return allowColumnMRUFilterList; }
			set {
				if(AllowColumnMRUFilterList == value) return;
				bool prev = AllowColumnMRUFilterList;
				this.allowColumnMRUFilterList = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowColumnMRUFilterList", prev, AllowColumnMRUFilterList));
			}
		}
		[XtraSerializableProperty, DefaultValue(true), DXDescription("DevExpress.XtraGrid.Views.Base.ColumnViewOptionsFilter,AllowMRUFilterList")]
		public virtual bool AllowMRUFilterList {
			get { return allowMRUFilterList; }
			set {
				if(AllowMRUFilterList == value) return;
				bool prev = AllowMRUFilterList;
				this.allowMRUFilterList = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowMRUFilterList", prev, AllowMRUFilterList));
			}
		}
		/// <summary>
		/// Copies the base options, then writes this type's fields directly, so the per-property
		/// OnChanged calls and the setter clamping are skipped. Values are taken as read from the
		/// source's getters. If options is some other BaseOptions type, only the base part is
		/// copied.
		/// </summary>
		public override void Assign(BaseOptions options) {
			BeginUpdate();
			try {
				base.Assign(options);
				ColumnViewOptionsFilter opt = options as ColumnViewOptionsFilter;
				// This return still runs the finally block, so EndUpdate stays paired with
				// BeginUpdate.
				if(opt == null) return;
				this.useNewCustomFilterDialog = opt.UseNewCustomFilterDialog;
				this.showAllTableValuesInFilterPopup = opt.ShowAllTableValuesInFilterPopup;
				this.allowColumnMRUFilterList = opt.AllowColumnMRUFilterList;
				this.allowMRUFilterList = opt.AllowMRUFilterList;
				this.mruColumnFilterListCount = opt.MRUColumnFilterListCount;
				this.mruFilterListCount = opt.MRUFilterListCount;
				this.mruFilterListPopupCount = opt.MRUFilterListPopupCount;
				this.columnFilterPopupMaxRecordsCount = opt.ColumnFilterPopupMaxRecordsCount;
				this.columnFilterPopupRowCount = opt.ColumnFilterPopupRowCount;
			}
			finally {
				EndUpdate();
			}
		}
	}
}
