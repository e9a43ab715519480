// Stands in for the grid/printing library: export targets (a file name and the format to write).
namespace DevExpress.XtraExport {
	public interface IExportProvider {
		string FileName { get; }
	}
	public abstract class ExportProviderBase : IExportProvider {
		protected ExportProviderBase(string fileName) { FileName = fileName; }
		public string FileName { get; private set; }
	}
	public class ExportXlsProvider : ExportProviderBase { public ExportXlsProvider(string fileName) : base(fileName) { } }
	public class ExportHtmlProvider : ExportProviderBase { public ExportHtmlProvider(string fileName) : base(fileName) { } }
	public class ExportTxtProvider : ExportProviderBase { public ExportTxtProvider(string fileName) : base(fileName) { } }
	public class ExportXmlProvider : ExportProviderBase { public ExportXmlProvider(string fileName) : base(fileName) { } }
}
