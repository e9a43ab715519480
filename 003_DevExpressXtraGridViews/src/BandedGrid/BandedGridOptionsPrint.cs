/*
 * Adds a print switch for band headers, on by default, which raises OnChanged with the old and new
 * values only when the stored value really changes.
 */
using System.ComponentModel;
using DevExpress.Utils;
using DevExpress.Utils.Controls;
using DevExpress.Utils.Serializing;
using DevExpress.XtraGrid.Views.Base;
namespace DevExpress.XtraGrid.Views.BandedGrid {
	public class BandedGridOptionsPrint : Grid.GridOptionsPrint {
		private bool printBandHeader;
		public BandedGridOptionsPrint() : base() {
			printBandHeader = true;
		}
		[XtraSerializableProperty]
		[DefaultValue(true), Description("Gets or sets a value specifying whether band headers are printed.")]
		public virtual bool PrintBandHeader {
			get { return printBandHeader; }
			set {
				if(PrintBandHeader == value) return;
				bool oldValue = PrintBandHeader;
				printBandHeader = value;
				// The new value is read back through the virtual getter, so an override's getter
				// decides what is reported.
				OnChanged(new BaseOptionChangedEventArgs("PrintBandHeader", oldValue, PrintBandHeader));
			}
		}
	}
}
