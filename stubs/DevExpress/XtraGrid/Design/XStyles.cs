// Stands in for the grid/printing library: loaders of style and appearance scheme files
// (XML: <Scheme Name=".."><Style Name=".." BackColor=".." ForeColor=".."/></Scheme>).
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Xml;
using DevExpress.Utils;

namespace DevExpress.XtraGrid.Design {
	public class XStyles {
		readonly XmlDocument doc = new XmlDocument();
		public XStyles(string fileName) {
			FileName = fileName;
			if(File.Exists(fileName)) doc.Load(fileName);
		}
		public string FileName { get; private set; }
		// The names of the schemes in the file.
		public string[] Styles {
			get {
				var names = new List<string>();
				foreach(XmlElement e in doc.GetElementsByTagName("Scheme")) names.Add(e.GetAttribute("Name"));
				return names.ToArray();
			}
		}
		// Copies the named scheme's styles into the grid's style collection.
		public void LoadScheme(object view, string schemeName, GridControl grid, object mainView) {
			foreach(XmlElement scheme in doc.GetElementsByTagName("Scheme")) {
				if(scheme.GetAttribute("Name") != schemeName) continue;
				foreach(XmlElement e in scheme.GetElementsByTagName("Style")) {
					ViewStyleEx s = new ViewStyleEx(e.GetAttribute("Name"), string.Empty);
					if(e.HasAttribute("BackColor")) s.BackColor = ColorTranslator.FromHtml(e.GetAttribute("BackColor"));
					if(e.HasAttribute("ForeColor")) s.ForeColor = ColorTranslator.FromHtml(e.GetAttribute("ForeColor"));
					if(grid != null) grid.Styles.AddReplace(s.StyleName, s);
				}
			}
			if(grid != null) grid.Invalidate();
		}
	}
	public class XAppearances {
		public XAppearances(string fileName) { FileName = fileName; }
		public string FileName { get; private set; }
		public string[] FormatNames { get { return new string[0]; } }
		public void LoadScheme(string schemeName, object view) { }
	}
}
