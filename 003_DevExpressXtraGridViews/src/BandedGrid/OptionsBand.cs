/*
 * Holds seven per-band behavior flags: moving, sizing, pressing, hot-tracking, fixed width,
 * customization-form visibility and caption display. Each property setter reports a real change
 * through OnChanged with the property name and old and new values. Assign copies another options
 * object inside a BeginUpdate/EndUpdate bracket, and AssignInternal nests that copy in an outer
 * bracket closed by CancelUpdate. ConvertToOptions and FromOptions translate six of the flags to
 * and from BandOptions bits; ShowCaption has no bit and is left out of both.
 */
using System.ComponentModel;
using DevExpress.Utils.Controls;
using DevExpress.XtraPrinting;
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.Utils.Serializing;
using DevExpress.XtraGrid.Views.Base;

namespace DevExpress.XtraGrid.Views.BandedGrid {
	#region class OptionsBand
	public class OptionsBand : ViewBaseOptions {
		bool allowMove, allowSize, fixedWidth, showInCustomizationForm, showCaption, allowPress, allowHotTrack;
		/// <summary>
		/// The defaults match the DefaultValue attributes: every flag starts true except
		/// fixedWidth, which starts false.
		/// </summary>
		public OptionsBand() {
			this.allowPress = this.allowHotTrack = true;
			this.showCaption = true;
			this.fixedWidth = false;
			this.showInCustomizationForm = true;
			this.allowMove = true;
			this.allowSize = true;
		}

		[
		DescriptionAttribute("Gets or sets whether the band's caption is displayed within the band header."),
		XtraSerializableProperty,
		DefaultValue(true)
		]
		public bool ShowCaption { 
			get { return showCaption; }
			set { 
				// This guard means that assigning the current value raises no OnChanged; the same
				// pattern is repeated in every setter below.
				if(ShowCaption == value) return; 
				bool oldValue = ShowCaption;
				showCaption = value;
				OnChanged(new BaseOptionChangedEventArgs("ShowCaption", oldValue, ShowCaption));
			}
		}

		[
		DescriptionAttribute("Gets or sets whether the band's header is displayed within the customization form when the band is invisible."),
		XtraSerializableProperty,
		DefaultValue(true)
		]
		public bool ShowInCustomizationForm { 
			get { return showInCustomizationForm; }
			set { 
				if(ShowInCustomizationForm == value) return; 
				bool oldValue = ShowInCustomizationForm;
				showInCustomizationForm = value;
				OnChanged(new BaseOptionChangedEventArgs("ShowInCustomizationForm", oldValue, ShowInCustomizationForm));
			}
		}

		[
		DescriptionAttribute("Gets or sets whether the band's width remains fixed when the view's auto width feature is enabled and the view is resized. "),
		XtraSerializableProperty,
		DefaultValue(false)
		]
		public bool FixedWidth { 
			get { return fixedWidth; }
			set { 
				if(FixedWidth == value) return; 
				bool oldValue = FixedWidth;
				fixedWidth = value;
				OnChanged(new BaseOptionChangedEventArgs("FixedWidth", oldValue, FixedWidth));
			}
		}

		[
		DescriptionAttribute("Gets or sets whether the band can be resized by dragging the right edge of its header."),
		XtraSerializableProperty,
		DefaultValue(true)
		]
		public bool AllowSize { 
			get { return allowSize; }
			set { 
				if(AllowSize == value) return; 
				bool oldValue = AllowSize;
				allowSize = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowSize", oldValue, AllowSize));
			}
		}

		[
		DescriptionAttribute("Gets or sets whether end users can move the band by dragging its header. "),
		XtraSerializableProperty,
		DefaultValue(true)
		]
		public bool AllowMove { 
			get { return allowMove; }
			set { 
				if(AllowMove == value) return; 
				bool oldValue = AllowMove;
				allowMove = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowMove", oldValue, AllowMove));
			}
		}

		[
		DescriptionAttribute("Gets or sets whether the band header's appearance is changed when the mouse hovers over it."),
		XtraSerializableProperty,
		DefaultValue(true)
		]
		public bool AllowHotTrack { 
			get { return allowHotTrack; }
			set { 
				if(AllowHotTrack == value) return; 
				bool oldValue = AllowHotTrack;
				allowHotTrack = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowHotTrack", oldValue, AllowHotTrack));
			}
		}

		[
		DescriptionAttribute("Gets or sets whether the band's header can be pressed. "),
		XtraSerializableProperty,
		DefaultValue(true)
		]
		public bool AllowPress { 
			get { return allowPress; }
			set { 
				if(AllowPress == value) return; 
				bool oldValue = AllowPress;
				allowPress = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowPress", oldValue, AllowPress));
			}
		}

		/// <summary>
		/// base.Assign runs first. The flags are then written to the fields directly, bypassing the
		/// setters, so no per-property OnChanged fires. If options is not an OptionsBand, only the
		/// base part is copied, and the early return still passes through finally, so EndUpdate
		/// always runs.
		/// </summary>
		public override void Assign(BaseOptions options) {
			this.BeginUpdate();
			try {
				base.Assign(options);
				OptionsBand opt = options as OptionsBand;
				if(opt == null) return;
				this.showCaption = opt.ShowCaption;
				this.allowMove = opt.AllowMove;
				this.allowSize = opt.AllowSize;
				this.fixedWidth = opt.FixedWidth;
				this.showInCustomizationForm = opt.ShowInCustomizationForm;
				this.allowPress = opt.AllowPress;
				this.allowHotTrack = opt.AllowHotTrack;
			} finally {
				this.EndUpdate();
			}
		}

		/// <summary>
		/// Assign opens and closes its own update level, which nests inside this outer level. The
		/// outer level is closed with CancelUpdate instead of EndUpdate, so it is never left open,
		/// even if Assign throws.
		/// </summary>
		internal void AssignInternal(BaseOptions options) {
			this.BeginUpdate();
			try {
				Assign(options);
			}
			finally {
				CancelUpdate();
			}
		}
		/// <summary>
		/// Each true flag adds one bit, and ShowCaption is ignored. For example, with AllowMove and
		/// FixedWidth true and the rest false, the result is CanMoved | FixedWidth.
		/// </summary>
		internal BandOptions ConvertToOptions() {
			BandOptions opts = BandOptions.None;
			if(this.AllowMove) opts |= BandOptions.CanMoved;
			if(this.AllowSize) opts |= BandOptions.CanResized;
			if(this.AllowPress) opts |= BandOptions.CanPressed;
			if(this.AllowHotTrack) opts |= BandOptions.CanHotTracked;
			if(this.FixedWidth) opts |= BandOptions.FixedWidth;
			if(this.ShowInCustomizationForm) opts |= BandOptions.ShowInCustomizationForm;
			return opts;
		}
		/// <summary>
		/// This method goes through the property setters, so each flag that really changes raises
		/// OnChanged, batched inside BeginUpdate/EndUpdate. Passing BandOptions.None sets all six
		/// mapped flags to false and leaves ShowCaption as it was.
		/// </summary>
		internal void FromOptions(BandOptions options) {
			this.BeginUpdate();
			try {
				this.AllowMove = ((options & BandOptions.CanMoved) != 0);
				this.AllowHotTrack = ((options & BandOptions.CanHotTracked) != 0);
				this.AllowPress = ((options & BandOptions.CanPressed) != 0);
				this.AllowSize = ((options & BandOptions.CanResized) != 0);
				this.FixedWidth = ((options & BandOptions.FixedWidth) != 0);
				this.ShowInCustomizationForm = ((options & BandOptions.ShowInCustomizationForm) != 0);
			} finally {
				this.EndUpdate();
			}
		}
	}
	#endregion
}
