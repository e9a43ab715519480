// Stands in for the grid/printing library: writes rows of cell values as an Excel-readable XML spreadsheet.
using System;
using System.Collections.Generic;
using System.IO;
using System.Security;
using System.Text;

namespace DevExpress.XtraPrinting.Export.XLS {
	public static class SpreadsheetMLWriter {
		public static void Write(string filePath, IEnumerable<IList<object>> rows) {
			StringBuilder sb = new StringBuilder();
			sb.AppendLine("<?xml version=\"1.0\"?>");
			sb.AppendLine("<?mso-application progid=\"Excel.Sheet\"?>");
			sb.AppendLine("<Workbook xmlns=\"urn:schemas-microsoft-com:office:spreadsheet\" xmlns:ss=\"urn:schemas-microsoft-com:office:spreadsheet\">");
			sb.AppendLine("<Worksheet ss:Name=\"Sheet1\"><Table>");
			foreach(IList<object> row in rows) {
				sb.Append("<Row>");
				foreach(object v in row) {
					bool number = v is int || v is long || v is short || v is decimal || v is double || v is float || v is byte;
					string text = v == null || v is DBNull ? string.Empty : Convert.ToString(v, number ? System.Globalization.CultureInfo.InvariantCulture : System.Globalization.CultureInfo.CurrentCulture);
					sb.Append("<Cell><Data ss:Type=\"").Append(number ? "Number" : "String").Append("\">").Append(SecurityElement.Escape(text)).Append("</Data></Cell>");
				}
				sb.AppendLine("</Row>");
			}
			sb.AppendLine("</Table></Worksheet></Workbook>");
			File.WriteAllText(filePath, sb.ToString(), Encoding.UTF8);
		}
	}
}
