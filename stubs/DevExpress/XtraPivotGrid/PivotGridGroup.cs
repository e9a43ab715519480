// Stand-in for the grid/printing library: a group of pivot fields and the grid's group list.
using System.Collections;
using System.Collections.Generic;

namespace DevExpress.XtraPivotGrid
{
    public class PivotGridGroup
    {
        public PivotGridGroupFieldCollection Fields { get; } = new PivotGridGroupFieldCollection();

        public override string ToString()
        {
            var names = new List<string>();
            foreach (PivotGridField f in Fields) names.Add(f.ToString());
            return string.Join(" - ", names);
        }
    }

    public class PivotGridGroupFieldCollection : IEnumerable
    {
        readonly List<PivotGridField> items = new List<PivotGridField>();
        public void Add(PivotGridField field) => items.Add(field);
        public IEnumerator GetEnumerator() => items.GetEnumerator();
    }

    public class PivotGridGroupCollection : IEnumerable
    {
        readonly List<PivotGridGroup> items = new List<PivotGridGroup>();
        readonly PivotGridControl grid;
        internal PivotGridGroupCollection(PivotGridControl grid) { this.grid = grid; }

        public int Count => items.Count;
        public PivotGridGroup this[int index] => items[index];
        public bool Contains(PivotGridGroup group) => items.Contains(group);

        /// <summary>Adds the group; its fields then belong to it.</summary>
        public void Add(PivotGridGroup group)
        {
            items.Add(group);
            foreach (PivotGridField f in group.Fields) f.Group = group;
            grid.LayoutChanged();
        }

        public void Remove(PivotGridGroup group)
        {
            if (!items.Remove(group)) return;
            foreach (PivotGridField f in group.Fields) if (f.Group == group) f.Group = null;
            grid.LayoutChanged();
        }

        public IEnumerator GetEnumerator() => items.GetEnumerator();
    }
}
