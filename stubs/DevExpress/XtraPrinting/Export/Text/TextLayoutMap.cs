// Stands in for the grid/printing library: the grouping base behind 004's text-export layout maps,
// and the helper that turns a document's text bricks into lines of text.
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Text;

namespace DevExpress.XtraPrinting.Export.Text {
	public class TextLayoutTable {
		readonly List<string[]> rows = new List<string[]>();
		public TextLayoutTable() { }
		public TextLayoutTable(string text) { rows.Add(new[] { text ?? string.Empty }); }
		public int Count { get { return rows.Count; } }
		public string[] this[int index] { get { return rows[index]; } }
		public void Add(string[] row) { rows.Add(row); }
	}

	// Sorts the controls along one axis and puts those that overlap the first control of a group into that group.
	abstract class TextLayoutMap {
		readonly List<TextLayoutGroup> groups = new List<TextLayoutGroup>();
		protected TextLayoutMap(ArrayList layoutControls) {
			ArrayList sorted = new ArrayList(layoutControls);
			sorted.Sort(PrimaryComparer);
			TextLayoutControl first = null;
			int groupIndex = -1;
			var compound = new HashSet<int>();
			foreach(TextLayoutControl control in sorted) {
				if(first == null || !InSameGroup(first, control)) {
					groupIndex = groupIndex < 0 ? 0 : groupIndex + 1;
					GetGroup(groupIndex);
					first = control;
				}
				TextLayoutGroup group = this[groupIndex];
				group.Add(control.GetLayoutItem(0, 0));
				int index = group.Count - 1;
				if(control.IsCompoundControl) { compound.Add(groupIndex); DecomposeCompoundControl(groupIndex, ref index, control); }
			}
			for(int i = 0; i < groups.Count; i++)
				if(!compound.Contains(i) && !groups[i].Decomposed) groups[i].Sort(SecondaryComparer);
		}
		public int Count { get { return groups.Count; } }
		public TextLayoutGroup this[int index] { get { return groups[index]; } }
		protected TextLayoutGroup GetGroup(int index) {
			while(groups.Count <= index) groups.Add(new TextLayoutGroup(groups.Count < index));
			return groups[index];
		}
		protected abstract IComparer PrimaryComparer { get; }
		protected abstract IComparer SecondaryComparer { get; }
		protected abstract void DecomposeCompoundControl(int groupIndex, ref int index, TextLayoutControl control);
		protected abstract bool InSameGroup(TextLayoutControl control1, TextLayoutControl control2);
	}

	static class TextExportHelper {
		public static object CreateLayoutControl(string text, RectangleF bounds) { return new TextLayoutControl(new TextLayoutTable(text), bounds); }
		public static string GetText(ArrayList controls, string separator) {
			StringBuilder sb = new StringBuilder();
			if(controls.Count == 0) return string.Empty;
			TextLayoutMapY rows = new TextLayoutMapY(controls);
			for(int i = 0; i < rows.Count; i++) {
				var cells = new List<string>();
				for(int j = 0; j < rows[i].Count; j++) cells.Add(rows[i][j].Text);
				sb.AppendLine(string.Join(separator, cells));
			}
			return sb.ToString();
		}
	}
}
