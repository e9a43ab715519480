/*
 * Adds one switch to the grid hint options, for hints on band headers with truncated captions; it
 * starts on and raises OnChanged only when the value really changes. Assign copies the base hint
 * settings, then this switch when the source is also a banded hint object.
 */
using System.ComponentModel;
using DevExpress.Utils;
using DevExpress.Utils.Controls;
using DevExpress.Utils.Serializing;
using DevExpress.XtraGrid.Views.Base;
namespace DevExpress.XtraGrid.Views.BandedGrid {
	public class BandedGridOptionsHint : Grid.GridOptionsHint {
		private bool showBandHeaderHints;
		public BandedGridOptionsHint() {
			this.showBandHeaderHints = true;
		}
		[XtraSerializableProperty]
		[DefaultValue(true), Description("Gets or sets a value spoecifying whether hints are displayed for band headers with truncated captions.")]
		public virtual bool ShowBandHeaderHints {
			get { return showBandHeaderHints; }
			set {
				if(ShowBandHeaderHints == value) return;
				bool oldValue = ShowBandHeaderHints;
				showBandHeaderHints = value;
				OnChanged(new BaseOptionChangedEventArgs("ShowBandHeaderHints", oldValue, ShowBandHeaderHints));
			}
		}
		public override void Assign(DevExpress.Utils.Controls.BaseOptions options) {
			BeginUpdate();
			try {
				base.Assign(options);
				BandedGridOptionsHint opt = options as BandedGridOptionsHint;
				if(opt == null) return;
				// The field is written directly, so no separate OnChanged is raised; the
				// surrounding update block covers the change.
				this.showBandHeaderHints = opt.ShowBandHeaderHints;
			}
			finally {
				EndUpdate();
			}
		}
	}
}
