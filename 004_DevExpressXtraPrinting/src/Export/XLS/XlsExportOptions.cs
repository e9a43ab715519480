/*
 * Holds whether XLS export uses the native format, fixed at construction.
 */
namespace DevExpress.XtraPrinting.Export.XLS {
	public class XlsExportOptions {
		bool useNativeFormat;
		public XlsExportOptions(bool useNativeFormat) {
			this.useNativeFormat = useNativeFormat;
		}
		public bool UseNativeFormat { get { return useNativeFormat; } }
	}
}
