// Stands in for the grid/printing library: exports a view's visible columns and rows to an HTML, XLS
// (Excel XML spreadsheet), text or XML file, reporting progress.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Security;
using System.Text;
using DevExpress.XtraExport;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid;

namespace DevExpress.XtraGrid.Export {
	public enum ExportPhase { Link, Document, Export }
	public class ProgressEventArgs : EventArgs {
		public ProgressEventArgs(ExportPhase phase, int position) { Phase = phase; Position = position; }
		public ExportPhase Phase { get; private set; }
		public int Position { get; private set; }
	}
	public delegate void ProgressEventHandler(object sender, ProgressEventArgs e);

	public abstract class BaseExportLink {
		protected BaseExportLink(IExportProvider provider) { Provider = provider; }
		public IExportProvider Provider { get; private set; }
		public event ProgressEventHandler Progress;
		protected void RaiseProgress(ExportPhase phase, int position) { if(Progress != null) Progress(this, new ProgressEventArgs(phase, position)); }
		public abstract bool ExportTo(bool closeProvider);
		public bool ExportTo() { return ExportTo(true); }
	}

	public class GridViewExportLink : BaseExportLink {
		readonly ColumnView view;
		public GridViewExportLink(ColumnView view, IExportProvider provider) : base(provider) { this.view = view; ExpandAll = true; }
		public bool ExpandAll { get; set; }
		/// <summary>
		/// ExportDetails is stored but never read in this stub, so detail views are not exported,
		/// unlike the library, which exports them when it is set.
		/// </summary>
		public bool ExportDetails { get; set; }
		// The rows in view order: group rows (as "Field: value") and data rows; collapsed groups are opened when ExpandAll is set.
		List<int> Rows() {
			GridView gv = view as GridView;
			var handles = new List<int>();
			if(gv != null && ExpandAll && gv.GroupCount > 0) {
				var groups = view.DataController.Groups;
				for(int gi = 0; gi < groups.Count; gi++) {
					handles.Add(groups[gi].Handle);
					bool leaf = gi + 1 >= groups.Count || groups[gi + 1].Level <= groups[gi].Level;
					if(leaf) for(int r = groups[gi].ChildStart; r < groups[gi].ChildStart + groups[gi].ChildCount; r++) handles.Add(r);
				}
				return handles;
			}
			for(int i = 0; i < view.RowCount; i++) handles.Add(view.GetVisibleRowHandle(i));
			return handles;
		}
		/// <summary>
		/// closeProvider is ignored in this stub, and the file is written directly from display
		/// texts and values rather than through the provider's own writer as in the library.
		/// </summary>
		public override bool ExportTo(bool closeProvider) {
			RaiseProgress(ExportPhase.Link, 0);
			List<GridColumn> cols = view.VisibleColumns.Cast<GridColumn>().ToList();
			List<int> rows = Rows();
			GridView gv = view as GridView;
			var table = new List<string[]>();
			var values = new List<object[]>();
			for(int i = 0; i < rows.Count; i++) {
				int h = rows[i];
				if(view.IsGroupRow(h)) { table.Add(new[] { gv.GetGroupRowDisplayText(h) }); values.Add(new object[] { gv.GetGroupRowDisplayText(h) }); }
				else {
					table.Add(cols.Select(c => view.GetRowCellDisplayText(h, c)).ToArray());
					values.Add(cols.Select(c => view.GetRowCellValue(h, c)).ToArray());
				}
				RaiseProgress(ExportPhase.Document, rows.Count == 0 ? 100 : (i + 1) * 100 / rows.Count);
			}
			string[] header = cols.Select(c => c.GetTextCaption()).ToArray();
			string file = Provider.FileName;
			if(Provider is ExportXlsProvider) {
				var sheet = new List<IList<object>> { header };
				sheet.AddRange(values);
				DevExpress.XtraPrinting.Export.XLS.SpreadsheetMLWriter.Write(file, sheet);
			} else if(Provider is ExportHtmlProvider) {
				StringBuilder sb = new StringBuilder("<html><body><table border=\"1\">\n<tr>");
				foreach(string h in header) sb.Append("<th>").Append(SecurityElement.Escape(h)).Append("</th>");
				sb.Append("</tr>\n");
				foreach(string[] r in table) {
					sb.Append("<tr>");
					foreach(string c in r) sb.Append(r.Length == 1 && cols.Count > 1 ? "<td colspan=\"" + cols.Count + "\">" : "<td>").Append(SecurityElement.Escape(c)).Append("</td>");
					sb.Append("</tr>\n");
				}
				sb.Append("</table></body></html>");
				File.WriteAllText(file, sb.ToString(), Encoding.UTF8);
			} else if(Provider is ExportXmlProvider) {
				StringBuilder sb = new StringBuilder("<?xml version=\"1.0\" encoding=\"utf-8\"?>\n<Rows>\n");
				for(int i = 0; i < rows.Count; i++) {
					if(view.IsGroupRow(rows[i])) continue;
					sb.Append("  <Row>");
					for(int c = 0; c < cols.Count; c++) {
						string tag = XmlName(cols[c].FieldName);
						sb.Append("<").Append(tag).Append(">").Append(SecurityElement.Escape(table[i][c])).Append("</").Append(tag).Append(">");
					}
					sb.Append("</Row>\n");
				}
				sb.Append("</Rows>\n");
				File.WriteAllText(file, sb.ToString(), Encoding.UTF8);
			} else {
				StringBuilder sb = new StringBuilder();
				sb.AppendLine(string.Join("\t", header));
				foreach(string[] r in table) sb.AppendLine(string.Join("\t", r));
				File.WriteAllText(file, sb.ToString(), Encoding.UTF8);
			}
			RaiseProgress(ExportPhase.Export, 100);
			return true;
		}
		static string XmlName(string name) {
			StringBuilder sb = new StringBuilder();
			foreach(char ch in name) sb.Append(char.IsLetterOrDigit(ch) || ch == '_' ? ch : '_');
			if(sb.Length == 0 || char.IsDigit(sb[0])) sb.Insert(0, '_');
			return sb.ToString();
		}
	}
}
