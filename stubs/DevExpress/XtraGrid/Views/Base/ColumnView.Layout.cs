// Stands in for the grid/printing library: saving and restoring a view's layout (columns and the
// [XtraSerializableProperty] options) to an XML file.
using System;
using System.ComponentModel;
using System.Reflection;
using System.Xml;
using DevExpress.Data;
using DevExpress.Utils.Serializing;
using DevExpress.XtraGrid.Columns;

namespace DevExpress.XtraGrid.Views.Base {
	public abstract partial class ColumnView {
		static readonly string[] ColumnProperties = { "Caption", "VisibleIndex", "Width", "SortOrder", "SortIndex", "GroupIndex", "Fixed" };
		/// <summary>
		/// Writes its own small XML (a Layout root with Options and Column elements, values in
		/// invariant culture), not the XtraSerializer format that the real library writes. Files
		/// from the two cannot be exchanged.
		/// </summary>
		public void SaveLayoutToXml(string xmlFile) {
			XmlDocument doc = new XmlDocument();
			XmlElement root = doc.CreateElement("Layout");
			root.SetAttribute("View", GetType().Name);
			doc.AppendChild(root);
			foreach(PropertyInfo p in GetType().GetProperties(BindingFlags.Public | BindingFlags.Instance)) {
				if(p.GetIndexParameters().Length > 0 || !typeof(DevExpress.Utils.Controls.BaseOptions).IsAssignableFrom(p.PropertyType)) continue;
				object options = p.GetValue(this, null);
				if(options == null) continue;
				XmlElement e = doc.CreateElement("Options");
				e.SetAttribute("Name", p.Name);
				foreach(PropertyInfo op in options.GetType().GetProperties(BindingFlags.Public | BindingFlags.Instance))
					if(op.CanWrite && op.GetIndexParameters().Length == 0 && op.IsDefined(typeof(XtraSerializablePropertyAttribute), true))
						e.SetAttribute(op.Name, Convert.ToString(op.GetValue(options, null), System.Globalization.CultureInfo.InvariantCulture));
				root.AppendChild(e);
			}
			foreach(GridColumn c in Columns) {
				XmlElement e = doc.CreateElement("Column");
				e.SetAttribute("FieldName", c.FieldName);
				e.SetAttribute("Name", c.Name);
				foreach(string name in ColumnProperties)
					e.SetAttribute(name, Convert.ToString(typeof(GridColumn).GetProperty(name).GetValue(c, null), System.Globalization.CultureInfo.InvariantCulture));
				e.SetAttribute("SummaryType", c.SummaryItem.SummaryType.ToString());
				root.AppendChild(e);
			}
			doc.Save(xmlFile);
		}
		public void RestoreLayoutFromXml(string xmlFile) {
			XmlDocument doc = new XmlDocument();
			doc.Load(xmlFile);
			BeginUpdate();
			try {
				foreach(XmlElement e in doc.DocumentElement.GetElementsByTagName("Options")) {
					PropertyInfo p = GetType().GetProperty(e.GetAttribute("Name"), BindingFlags.Public | BindingFlags.Instance);
					object options = p == null ? null : p.GetValue(this, null);
					if(options == null) continue;
					foreach(XmlAttribute a in e.Attributes) {
						PropertyInfo op = a.Name == "Name" ? null : options.GetType().GetProperty(a.Name, BindingFlags.Public | BindingFlags.Instance);
						if(op != null && op.CanWrite) op.SetValue(options, FromString(op.PropertyType, a.Value), null);
					}
				}
				foreach(XmlElement e in doc.DocumentElement.GetElementsByTagName("Column")) {
					GridColumn c = Columns.ColumnByName(e.GetAttribute("Name"));
					if(c == null || c.Name == string.Empty) c = Columns.ColumnByFieldName(e.GetAttribute("FieldName"));
					if(c == null) { c = CreateColumnInstance(); c.FieldName = e.GetAttribute("FieldName"); c.Name = e.GetAttribute("Name"); Columns.Add(c); }
					foreach(string name in ColumnProperties) {
						PropertyInfo cp = typeof(GridColumn).GetProperty(name);
						if(e.HasAttribute(name)) cp.SetValue(c, FromString(cp.PropertyType, e.GetAttribute(name)), null);
					}
					if(e.HasAttribute("SummaryType")) c.SummaryItem.SummaryType = (SummaryItemType)Enum.Parse(typeof(SummaryItemType), e.GetAttribute("SummaryType"));
				}
			} finally { EndUpdate(); }
			ApplySortAndGroup();
			LayoutChanged();
		}
		static object FromString(Type type, string value) {
			if(type.IsEnum) return Enum.Parse(type, value);
			return TypeDescriptor.GetConverter(type).ConvertFromInvariantString(value);
		}
	}
}
