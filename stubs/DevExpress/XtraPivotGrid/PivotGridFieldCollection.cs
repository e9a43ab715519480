// Stand-in for the grid/printing library: the fields of a pivot grid.
using System.Collections;
using System.Collections.Generic;

namespace DevExpress.XtraPivotGrid
{
    public class PivotGridFieldCollection : IEnumerable
    {
        readonly List<PivotGridField> items = new List<PivotGridField>();
        readonly PivotGridControl grid;
        internal PivotGridFieldCollection(PivotGridControl grid) { this.grid = grid; }

        public int Count => items.Count;
        public PivotGridField this[int index] => items[index];

        /// <summary>The field with this FieldName (or Name), or null.</summary>
        public PivotGridField this[string name] => FieldByName(name);

        public PivotGridField FieldByName(string name)
        {
            foreach (var f in items) if (f.FieldName == name) return f;
            foreach (var f in items) if (f.Name == name) return f;
            return null;
        }

        public void Add(PivotGridField field)
        {
            field.PivotGrid = grid;
            if (field.AreaIndex < 0) field.AreaIndex = NextAreaIndex(field.Area, field);
            items.Add(field);
            grid.LayoutChanged();
        }

        public void Remove(PivotGridField field)
        {
            if (!items.Remove(field)) return;
            field.PivotGrid = null;
            grid.LayoutChanged();
        }

        public void RemoveAt(int index) => Remove(items[index]);

        public void Clear()
        {
            foreach (var f in items) f.PivotGrid = null;
            items.Clear();
            grid.LayoutChanged();
        }

        public bool Contains(PivotGridField field) => items.Contains(field);

        public IEnumerator GetEnumerator() => items.GetEnumerator();

        internal int NextAreaIndex(PivotArea area, PivotGridField except)
        {
            int n = 0;
            foreach (var f in items) if (f != except && f.Area == area) n++;
            return n;
        }

        /// <summary>The visible fields of an area in AreaIndex order.</summary>
        internal List<PivotGridField> InArea(PivotArea area)
        {
            var list = new List<PivotGridField>();
            foreach (var f in items) if (f.Visible && f.Area == area) list.Add(f);
            // A stable sort keeps fields with the same AreaIndex in the order they were added.
            var ordered = new List<PivotGridField>();
            foreach (var f in list)
            {
                int at = ordered.Count;
                while (at > 0 && ordered[at - 1].AreaIndex > f.AreaIndex) at--;
                ordered.Insert(at, f);
            }
            return ordered;
        }
    }
}
