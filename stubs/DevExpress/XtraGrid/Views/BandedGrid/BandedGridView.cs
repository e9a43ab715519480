// Stands in for the grid/printing library: banded grid views, bands and banded columns
// (columns show in band order; the band row shows each band's caption over its columns).
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using DevExpress.Utils;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Grid;

namespace DevExpress.XtraGrid.Views.BandedGrid {
	public class GridBand : Component {
		string caption = string.Empty;
		readonly OptionsBand optionsBand = new OptionsBand();
		readonly GridBandCollection children;
		public GridBand() { children = new GridBandCollection(null, this); Visible = true; RowCount = 1; Width = 75; }
		public string Caption { get { return caption; } set { caption = value ?? string.Empty; } }
		public string Name { get; set; }
		public bool Visible { get; set; }
		public int Width { get; set; }
		public int MinWidth { get; set; }
		public int RowCount { get; set; }
		public bool AutoFillDown { get; set; }
		public FixedStyle Fixed { get; set; }
		public object HeaderStyle { get; set; }
		public object Tag { get; set; }
		public OptionsBand OptionsBand { get { return optionsBand; } }
		public AppearanceObject AppearanceHeader { get; } = new AppearanceObject();
		public GridBandCollection Children { get { return children; } }
		public GridBand ParentBand { get; internal set; }
		public BandedGridView View { get; internal set; }
		public int Index { get { return View == null ? -1 : View.Bands.IndexOf(this); } }
		/// <summary>
		/// Each read builds a new read-only list of the view's columns whose OwnerBand is this
		/// band, and the list is empty while the band has no view. In the real library a band's
		/// Columns is a lasting collection that banded columns are added to.
		/// </summary>
		public BandedGridColumnCollection Columns { get { return new BandedGridColumnCollection(this); } }
	}
	public class GridBandCollection : CollectionBase {
		readonly BandedGridView view;
		readonly GridBand owner;
		public GridBandCollection(BandedGridView view, GridBand owner) { this.view = view; this.owner = owner; }
		public GridBand this[int index] { get { return (GridBand)List[index]; } }
		public GridBand this[string name] { get { foreach(GridBand b in List) if(b.Name == name) return b; return null; } }
		public GridBand Add() { GridBand b = new GridBand(); Add(b); return b; }
		public int Add(GridBand band) { return List.Add(band); }
		public GridBand AddBand(string caption) { GridBand b = Add(); b.Caption = caption; return b; }
		public void AddRange(GridBand[] bands) { foreach(GridBand b in bands) Add(b); }
		public void Remove(GridBand band) { List.Remove(band); }
		public int IndexOf(GridBand band) { return List.IndexOf(band); }
		protected override void OnInsertComplete(int index, object value) { GridBand b = (GridBand)value; b.View = view ?? (owner == null ? null : owner.View); b.ParentBand = owner; }
	}
	public class BandedGridColumnCollection : ReadOnlyCollectionBase {
		internal BandedGridColumnCollection(GridBand band) {
			if(band.View == null) return;
			foreach(GridColumn c in band.View.Columns) if(c is BandedGridColumn && ((BandedGridColumn)c).OwnerBand == band) InnerList.Add(c);
		}
		public BandedGridColumn this[int index] { get { return (BandedGridColumn)InnerList[index]; } }
	}
	public class BandedGridColumn : GridColumn {
		public GridBand OwnerBand { get; set; }
		public int RowIndex { get; set; }
		public int RowCount { get; set; } = 1;
		public bool AutoFillDown { get; set; }
		public int ColVIndex { get { return VisibleIndex; } set { VisibleIndex = value; } }
	}
	public class BandedGridView : GridView {
		readonly GridBandCollection bands;
		public BandedGridView() { bands = new GridBandCollection(this, null); }
		public GridBandCollection Bands { get { return bands; } }
		public int BandPanelRowHeight { get; set; }
		public int MinBandPanelRowCount { get; set; }
		public new BandedGridOptionsPrint OptionsPrint { get { return (BandedGridOptionsPrint)base.OptionsPrint; } }
		public new BandedGridOptionsHint OptionsHint { get { return (BandedGridOptionsHint)base.OptionsHint; } }
		public new BandedGridOptionsCustomization OptionsCustomization { get { return (BandedGridOptionsCustomization)base.OptionsCustomization; } }
		protected override GridOptionsPrint CreateOptionsPrint() { return new BandedGridOptionsPrint(); }
		protected override GridOptionsHint CreateOptionsHint() { return new BandedGridOptionsHint(); }
		protected override GridOptionsCustomization CreateOptionsCustomization() { return new BandedGridOptionsCustomization(); }
		protected internal override GridColumn CreateColumnInstance() { return new BandedGridColumn(); }
		// A detail clone takes the template's bands too (its columns are put in them as they are copied).
		public override void Assign(DevExpress.XtraGrid.Views.Base.BaseView v, bool copyEvents) {
			base.Assign(v, copyEvents);
			BandedGridView bv = v as BandedGridView;
			if(bv == null) return;
			bands.Clear();
			foreach(GridBand b in bv.Bands) { GridBand copy = bands.AddBand(b.Caption); copy.Name = b.Name; copy.Visible = b.Visible; copy.Width = b.Width; copy.Fixed = b.Fixed; }
		}
		internal override List<KeyValuePair<string, int>> BandRow(List<GridColumn> cols, int[] widths, bool print) {
			var row = new List<KeyValuePair<string, int>>();
			if(!OptionsView.ShowBands || print && !OptionsPrint.PrintBandHeader) return row;
			GridBand before = null;
			for(int i = 0; i < cols.Count; i++) {
				GridBand band = cols[i] is BandedGridColumn ? ((BandedGridColumn)cols[i]).OwnerBand : null;
				if(i > 0 && band == before) row[row.Count - 1] = new KeyValuePair<string, int>(row[row.Count - 1].Key, row[row.Count - 1].Value + widths[i]);
				else row.Add(new KeyValuePair<string, int>(band == null ? string.Empty : band.Caption, widths[i]));
				before = band;
			}
			return row;
		}
	}
	public class AdvBandedGridView : BandedGridView { }
}
