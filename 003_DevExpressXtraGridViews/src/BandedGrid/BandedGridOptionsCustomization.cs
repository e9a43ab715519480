/*
 * Extends the grid customization options with three band switches: moving bands between parents,
 * moving columns between bands, and listing bands in the customization form. Each setter ignores a
 * repeated value; otherwise it stores the new value and passes the property name, old value and
 * new value to OnChanged. Assign first lets the base class copy the grid-level settings. When the
 * source is also a banded object, it then copies the three band fields directly, all inside one
 * BeginUpdate/EndUpdate pair.
 */
using System.ComponentModel;
using DevExpress.Utils;
using DevExpress.Utils.Controls;
using DevExpress.Utils.Serializing;
using DevExpress.Data;
using DevExpress.XtraGrid.Views.Base;
namespace DevExpress.XtraGrid.Views.BandedGrid {
	public class BandedGridOptionsCustomization : Grid.GridOptionsCustomization {
		private bool allowChangeBandParent, allowChangeColumnParent, showBandsInCustomizationForm;
		public BandedGridOptionsCustomization() {
			// These starting values match the DefaultValue attributes below, so changing one here
			// means changing its attribute too.
			this.allowChangeBandParent = false;
			this.allowChangeColumnParent = false;
			this.showBandsInCustomizationForm = true;
		}
		[XtraSerializableProperty]
		[DefaultValue(false), Description("Gets or sets a value specifying whether end users can move bands between parents.")]
		public virtual bool AllowChangeBandParent {
			get { return allowChangeBandParent; }
			set {
				// Setting the current value again returns here, so no change notification is
				// raised for it.
				if(AllowChangeBandParent == value) return;
				bool oldValue = AllowChangeBandParent;
				allowChangeBandParent = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowChangeBandParent", oldValue, AllowChangeBandParent));
			}
		}
		[XtraSerializableProperty]
		[DefaultValue(false), Description("Gets or sets a value specifying whether end users can move columns between bands.")]
		public virtual bool AllowChangeColumnParent {
			get { return allowChangeColumnParent; }
			set {
				if(AllowChangeColumnParent == value) return;
				bool oldValue = AllowChangeColumnParent;
				allowChangeColumnParent = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowChangeColumnParent", oldValue, AllowChangeColumnParent));
			}
		}
		[XtraSerializableProperty]
		[DefaultValue(true), Description("Gets or sets a value specifying whether hidden bands can be shown within the customization form.")]
		public virtual bool ShowBandsInCustomizationForm {
			get { return showBandsInCustomizationForm; }
			set {
				if(ShowBandsInCustomizationForm == value) return;
				bool oldValue = ShowBandsInCustomizationForm;
				showBandsInCustomizationForm = value;
				OnChanged(new BaseOptionChangedEventArgs("ShowBandsInCustomizationForm", oldValue, ShowBandsInCustomizationForm));
			}
		}
		public override void Assign(DevExpress.Utils.Controls.BaseOptions options) {
			BeginUpdate();
			try {
				base.Assign(options);
				BandedGridOptionsCustomization opt = options as BandedGridOptionsCustomization;
				// A source that is only a plain grid customization object stops here, and the
				// three band fields keep the values they had before the call.
				if(opt == null) return;
				this.allowChangeBandParent = opt.AllowChangeBandParent;
				this.allowChangeColumnParent = opt.AllowChangeColumnParent;
				this.showBandsInCustomizationForm = opt.ShowBandsInCustomizationForm;
			}
			finally {
				EndUpdate();
			}
		}
	}
}
