// Stands in for the grid/printing library: the old named view styles (plain properties) and their collections.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace DevExpress.Utils {
	[Flags]
	public enum StyleOptions { None = 0, StyleEnabled = 1, UseBackColor = 2, UseForeColor = 4, UseFont = 8, UseDrawFocusRect = 16, UseHorzAlignment = 32, UseVertAlignment = 64, UseWordWrap = 128, UseImage = 256, UseDrawEndEllipsis = 512 }
	public class ViewStyle {
		public ViewStyle() { Options = StyleOptions.StyleEnabled; }
		public ViewStyle(string name, string parentName) : this() { StyleName = name; ParentStyleName = parentName; }
		public string StyleName { get; set; }
		public string ParentStyleName { get; set; }
		public Color BackColor { get; set; }
		public Color ForeColor { get; set; }
		public Font Font { get; set; }
		public StyleOptions Options { get; set; }
	}
	public class ViewStyleEx : ViewStyle {
		public ViewStyleEx() { }
		public ViewStyleEx(string name, string parentName) : base(name, parentName) { }
		public Color BackColor2 { get; set; }
		public LinearGradientMode GradientMode { get; set; }
		public HorzAlignment HAlignment { get; set; }
		public VertAlignment VAlignment { get; set; }
		public WordWrap WordWrap { get; set; }
	}
	public class ViewStyleCollection : IEnumerable {
		readonly Dictionary<string, ViewStyle> styles = new Dictionary<string, ViewStyle>(StringComparer.OrdinalIgnoreCase);
		public ViewStyle this[string name] {
			get { ViewStyle s; if(!styles.TryGetValue(name, out s)) styles[name] = s = new ViewStyleEx(name, string.Empty); return s; }
			set { styles[name] = value; }
		}
		public int Count { get { return styles.Count; } }
		public bool Contains(string name) { return styles.ContainsKey(name); }
		public void Add(string name, ViewStyle style) { styles.Add(name, style); }
		public void AddReplace(string name, ViewStyle style) { styles[name] = style; }
		public void Remove(string name) { styles.Remove(name); }
		public void Clear() { styles.Clear(); }
		public IEnumerator GetEnumerator() { return styles.Values.GetEnumerator(); }
	}
	// Which named style each element of a view uses.
	public class ElementStyleNames {
		readonly Dictionary<string, string> names = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
		public string this[string element] { get { string n; return names.TryGetValue(element, out n) ? n : string.Empty; } set { names[element] = value; } }
	}
}
