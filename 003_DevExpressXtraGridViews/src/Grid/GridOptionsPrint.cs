/*
 * Holds the settings the grid view uses when it is printed. They cover fitting to the page width
 * and expanding groups and master rows. They also cover which sections are printed (headers,
 * footers, group footers, filter panel, preview sections, details, grid lines) and whether print
 * and odd/even row appearances apply. Every property follows one pattern: the setter ignores a
 * repeated value, stores the new one and reports the name, old value and new value to OnChanged.
 * Assign bulk-copies all fourteen fields inside a BeginUpdate/EndUpdate pair, while
 * ConvertFromFlags sets twelve of them one by one from a PrintOptionsFlags bit set.
 */
using System.ComponentModel;
using DevExpress.Utils;
using DevExpress.Utils.Controls;
using DevExpress.Utils.Serializing;
using DevExpress.XtraGrid.Views.Base;
namespace DevExpress.XtraGrid.Views.Grid {
	public class GridOptionsPrint : ViewBaseOptions {
		/// <summary>
		/// These are the backing fields for the fourteen print switches. Apart from the
		/// constructor, only Assign writes them directly; everything else goes through the
		/// properties, so change notifications are raised.
		/// </summary>
		private bool autoWidth, expandAllDetails, expandAllGroups, printDetails, printFilterInfo, printFooter,
			printGroupFooter, printHeader, printHorzLines, printPreview, printVertLines, usePrintStyles,
			enableAppearanceEvenRow, enableAppearanceOddRow;
		/// <summary>
		/// Starting values mirror the DefaultValue attributes. The odd/even row appearances,
		/// expanding all details, details, filter info, preview sections and print styles start
		/// off, and the other seven start on. Keep each value and its attribute in step.
		/// </summary>
		public GridOptionsPrint() {
			this.enableAppearanceEvenRow = false;
			this.enableAppearanceOddRow = false;
			this.autoWidth = true;
			this.expandAllDetails = false;
			this.expandAllGroups = true;
			this.printDetails = false;
			this.printFilterInfo = false;
			this.printFooter = true;
			this.printGroupFooter = true;
			this.printHeader = true;
			this.printHorzLines = true;
			this.printPreview = false;
			this.printVertLines = true;
			this.usePrintStyles = false;
		}
		[XtraSerializableProperty] 
		[DefaultValue(false),
		Description("Gets or sets whether the odd rows are painted using the appearance settings provided by the GridViewPrintAppearances.OddRow property when the grid control is printed.")]
		public virtual bool EnableAppearanceOddRow {
			get { return enableAppearanceOddRow; }
			set {
				// A repeated value returns before any notification; otherwise the old value is
				// captured first so the event args can carry both states.
				if(EnableAppearanceOddRow == value) return;
				bool oldValue = EnableAppearanceOddRow;
				enableAppearanceOddRow = value;
				// The reported name is a string literal, so it has to be kept identical to the
				// property name if the property is ever renamed.
				OnChanged(new BaseOptionChangedEventArgs("EnableAppearanceOddRow", oldValue, EnableAppearanceOddRow));
			}
		}
		[XtraSerializableProperty]
		[DefaultValue(false), Description("Gets or sets whether the even rows are painted using the appearance settings provided by the GridViewPrintAppearances.EvenRow property when the grid control is printed.")]
		public virtual bool EnableAppearanceEvenRow {
			get { return enableAppearanceEvenRow; }
			set {
				if(EnableAppearanceEvenRow == value) return;
				bool oldValue = EnableAppearanceEvenRow;
				enableAppearanceEvenRow = value;
				OnChanged(new BaseOptionChangedEventArgs("EnableAppearanceEvenRow", oldValue, EnableAppearanceEvenRow));
			}
		}
		[XtraSerializableProperty]
		[DefaultValue(true), Description("Gets or sets a value specifying whether printed columns' widths are automatically changed so that the view fits the page width.")]
		public virtual bool AutoWidth {
			get { return autoWidth; }
			set {
				if(AutoWidth == value) return;
				bool oldValue = AutoWidth;
				autoWidth = value;
				OnChanged(new BaseOptionChangedEventArgs("AutoWidth", oldValue, AutoWidth));
			}
		}
		[XtraSerializableProperty]
		[DefaultValue(false), Description("Gets or sets a value specifying whether the view is printed with all master rows expanded.")]
		public virtual bool ExpandAllDetails {
			get { return expandAllDetails; }
			set {
				if(ExpandAllDetails == value) return;
				bool oldValue = ExpandAllDetails;
				expandAllDetails = value;
				OnChanged(new BaseOptionChangedEventArgs("ExpandAllDetails", oldValue, ExpandAllDetails));
			}
		}
		[XtraSerializableProperty]
		[DefaultValue(true), Description("Gets or sets a value specifying whether the view is printed with all group rows expanded.")]
		public virtual bool ExpandAllGroups {
			get { return expandAllGroups; }
			set {
				if(ExpandAllGroups == value) return;
				bool oldValue = ExpandAllGroups;
				expandAllGroups = value;
				OnChanged(new BaseOptionChangedEventArgs("ExpandAllGroups", oldValue, ExpandAllGroups));
			}
		}
		[XtraSerializableProperty]
		[DefaultValue(false), Description("Gets or sets a value specifying whether details can be visible within the printed view.")]
		public virtual bool PrintDetails {
			get { return printDetails; }
			set {
				if(PrintDetails == value) return;
				bool oldValue = PrintDetails;
				printDetails = value;
				OnChanged(new BaseOptionChangedEventArgs("PrintDetails", oldValue, PrintDetails));
			}
		}
		[XtraSerializableProperty]
		[DefaultValue(false), Description("Gets or sets a value specifying whether the filter panel is printed.")]
		public virtual bool PrintFilterInfo {
			get { return printFilterInfo; }
			set {
				if(PrintFilterInfo == value) return;
				bool oldValue = PrintFilterInfo;
				printFilterInfo = value;
				OnChanged(new BaseOptionChangedEventArgs("PrintFilterInfo", oldValue, PrintFilterInfo));
			}
		}
		[XtraSerializableProperty]
		[DefaultValue(true), Description("Gets or sets a value specifying whether the view footer is printed.")]
		public virtual bool PrintFooter {
			get { return printFooter; }
			set {
				if(PrintFooter == value) return;
				bool oldValue = PrintFooter;
				printFooter = value;
				OnChanged(new BaseOptionChangedEventArgs("PrintFooter", oldValue, PrintFooter));
			}
		}
		[XtraSerializableProperty]
		[DefaultValue(true), Description("Gets or sets a value specifying whether group footers are printed.")]
		public virtual bool PrintGroupFooter {
			get { return printGroupFooter; }
			set {
				if(PrintGroupFooter == value) return;
				bool oldValue = PrintGroupFooter;
				printGroupFooter = value;
				OnChanged(new BaseOptionChangedEventArgs("PrintGroupFooter", oldValue, PrintGroupFooter));
			}
		}
		[XtraSerializableProperty]
		[DefaultValue(true), Description("Gets or sets a value specifying whether column headers are printed.")]
		public virtual bool PrintHeader {
			get { return printHeader; }
			set {
				if(PrintHeader == value) return;
				bool oldValue = PrintHeader;
				printHeader = value;
				OnChanged(new BaseOptionChangedEventArgs("PrintHeader", oldValue, PrintHeader));
			}
		}
		[XtraSerializableProperty]
		[DefaultValue(true), Description("Gets or sets a value specifying whether horizontal grid lines are printed.")]
		public virtual bool PrintHorzLines {
			get { return printHorzLines; }
			set {
				if(PrintHorzLines == value) return;
				bool oldValue = PrintHorzLines;
				printHorzLines = value;
				OnChanged(new BaseOptionChangedEventArgs("PrintHorzLines", oldValue, PrintHorzLines));
			}
		}
		[XtraSerializableProperty]
		[DefaultValue(false), Description("Gets or sets a value specifying whether the preview sections are printed.")]
		public virtual bool PrintPreview {
			get { return printPreview; }
			set {
				if(PrintPreview == value) return;
				bool oldValue = PrintPreview;
				printPreview = value;
				OnChanged(new BaseOptionChangedEventArgs("PrintPreview", oldValue, PrintPreview));
			}
		}
		[XtraSerializableProperty]
		[DefaultValue(true), Description("Gets or sets a value specifying whether vertical grid lines are printed.")]
		public virtual bool PrintVertLines {
			get { return printVertLines; }
			set {
				if(PrintVertLines == value) return;
				bool oldValue = PrintVertLines;
				printVertLines = value;
				OnChanged(new BaseOptionChangedEventArgs("PrintVertLines", oldValue, PrintVertLines));
			}
		}
		[XtraSerializableProperty]
		[DefaultValue(false), Description("Gets or sets a value specifying whether print appearances are used when the grid control is printed.")]
		public virtual bool UsePrintStyles {
			get { return usePrintStyles; }
			set {
				if(UsePrintStyles == value) return;
				bool oldValue = UsePrintStyles;
				usePrintStyles = value;
				OnChanged(new BaseOptionChangedEventArgs("UsePrintStyles", oldValue, UsePrintStyles));
			}
		}
		public override void Assign(DevExpress.Utils.Controls.BaseOptions options) {
			BeginUpdate();
			try {
				// The base class copies its settings first. A source that is not a
				// GridOptionsPrint stops after that, and the finally block still calls EndUpdate.
				base.Assign(options);
				GridOptionsPrint opt = options as GridOptionsPrint;
				if(opt == null) return;
				// The fields are assigned directly, so no property setter runs and no per-property
				// OnChanged is raised; the update block brackets the whole copy. The odd and even
				// row appearance switches are copied here, although ConvertFromFlags never sets
				// them.
				this.enableAppearanceOddRow = opt.EnableAppearanceOddRow;
				this.enableAppearanceEvenRow = opt.EnableAppearanceEvenRow;
				this.autoWidth = opt.AutoWidth;
				this.expandAllDetails = opt.ExpandAllDetails;
				this.expandAllGroups = opt.ExpandAllGroups;
				this.printDetails = opt.PrintDetails;
				this.printFilterInfo = opt.PrintFilterInfo;
				this.printFooter = opt.PrintFooter;
				this.printGroupFooter = opt.PrintGroupFooter;
				this.printHeader = opt.PrintHeader;
				this.printHorzLines = opt.PrintHorzLines;
				this.printPreview = opt.PrintPreview;
				this.printVertLines = opt.PrintVertLines;
				// This is the last of the fourteen fields. A new print switch needs its own line
				// here as well as in the constructor, or Assign will not copy it.
				this.usePrintStyles = opt.UsePrintStyles;
			}
			finally {
				EndUpdate();
			}
		}
		/// <summary>
		/// Each switch is found by masking the flags with one PrintOptionsFlags member and
		/// comparing the result with zero. The result goes through the property setter, so every
		/// switch that differs raises its own OnChanged, in this order and with no update block. A
		/// listener handling one change can therefore still see the later switches at their old
		/// values. Example: if the flags hold the PrintHeader and PrintFooter bits and no bit of
		/// the other ten members, those two become true and the other ten false.
		/// EnableAppearanceOddRow and EnableAppearanceEvenRow keep their current values.
		/// </summary>
		internal void ConvertFromFlags(PrintOptionsFlags flags) {
			AutoWidth = ((flags & PrintOptionsFlags.AutoWidth) != 0);
			ExpandAllDetails = ((flags & PrintOptionsFlags.ExpandAllDetails) != 0);
			ExpandAllGroups = ((flags & PrintOptionsFlags.ExpandAllGroups) != 0);
			PrintDetails = ((flags & PrintOptionsFlags.PrintDetails) != 0);
			PrintFilterInfo = ((flags & PrintOptionsFlags.PrintFilterInfo) != 0);
			PrintFooter = ((flags & PrintOptionsFlags.PrintFooter) != 0);
			PrintGroupFooter = ((flags & PrintOptionsFlags.PrintGroupFooter) != 0);
			PrintHeader = ((flags & PrintOptionsFlags.PrintHeader) != 0);
			PrintHorzLines = ((flags & PrintOptionsFlags.PrintHorzLines) != 0);
			PrintPreview = ((flags & PrintOptionsFlags.PrintPreview) != 0);
			PrintVertLines = ((flags & PrintOptionsFlags.PrintVertLines) != 0);
			UsePrintStyles = ((flags & PrintOptionsFlags.UsePrintStyles) != 0);
		}
	}
}
