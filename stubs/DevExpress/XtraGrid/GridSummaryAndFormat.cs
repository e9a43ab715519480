// Stands in for the grid/printing library: group summaries and style format conditions.
using System;
using System.Collections;
using DevExpress.Data;
using DevExpress.Utils;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Grid;

namespace DevExpress.XtraGrid {
	public class GridGroupSummaryItem : GridColumnSummaryItem {
		public GridGroupSummaryItem() { }
		public GridGroupSummaryItem(SummaryItemType summaryType, string fieldName, GridColumn showInGroupColumnFooter, string displayFormat)
			: base(summaryType, fieldName, displayFormat) { ShowInGroupColumnFooter = showInGroupColumnFooter; }
		public GridColumn ShowInGroupColumnFooter { get; set; }
	}
	public class GridGroupSummaryItemCollection : CollectionBase {
		readonly GridView view;
		public GridGroupSummaryItemCollection(GridView view) { this.view = view; }
		public GridGroupSummaryItem this[int index] { get { return (GridGroupSummaryItem)List[index]; } }
		public int Add(GridGroupSummaryItem item) { int i = List.Add(item); if(view != null) view.LayoutChanged(); return i; }
		public GridGroupSummaryItem Add(SummaryItemType summaryType, string fieldName, GridColumn showInGroupColumnFooter, string displayFormat) {
			GridGroupSummaryItem item = new GridGroupSummaryItem(summaryType, fieldName, showInGroupColumnFooter, displayFormat);
			Add(item);
			return item;
		}
		public void AddRange(GridGroupSummaryItem[] items) { foreach(GridGroupSummaryItem i in items) Add(i); }
		/// <summary>
		/// Remove does not call LayoutChanged in this stub, unlike Add, so the view is not told of
		/// the change; the library updates the view on removal too.
		/// </summary>
		public void Remove(GridGroupSummaryItem item) { List.Remove(item); }
	}

	public enum FormatConditionEnum { None, Equal, NotEqual, Between, NotBetween, Less, Greater, GreaterOrEqual, LessOrEqual, Expression }
	public class StyleFormatCondition {
		readonly AppearanceObject appearance = new AppearanceObject();
		public StyleFormatCondition() { }
		public StyleFormatCondition(FormatConditionEnum condition, GridColumn column, object tag, object value1) { Condition = condition; Column = column; Tag = tag; Value1 = value1; }
		public StyleFormatCondition(FormatConditionEnum condition, GridColumn column, object tag, object value1, object value2) : this(condition, column, tag, value1) { Value2 = value2; }
		public FormatConditionEnum Condition { get; set; }
		public GridColumn Column { get; set; }
		public object Value1 { get; set; }
		public object Value2 { get; set; }
		public string Expression { get; set; }
		public bool ApplyToRow { get; set; }
		public bool Enabled { get; set; } = true;
		public object Tag { get; set; }
		public AppearanceObject Appearance { get { return appearance; } }
		/// <summary>
		/// Expression conditions never match in this stub, since CheckValue returns false for them
		/// and Expression is never read; the library evaluates the expression.
		/// </summary>
		public bool CheckValue(object value) {
			int c1 = DataController.CompareValues(value, Value1);
			switch(Condition) {
				case FormatConditionEnum.Equal: return c1 == 0;
				case FormatConditionEnum.NotEqual: return c1 != 0;
				case FormatConditionEnum.Less: return c1 < 0;
				case FormatConditionEnum.Greater: return c1 > 0;
				case FormatConditionEnum.LessOrEqual: return c1 <= 0;
				case FormatConditionEnum.GreaterOrEqual: return c1 >= 0;
				case FormatConditionEnum.Between: return c1 >= 0 && DataController.CompareValues(value, Value2) <= 0;
				case FormatConditionEnum.NotBetween: return c1 < 0 || DataController.CompareValues(value, Value2) > 0;
				default: return false;
			}
		}
	}
	public class StyleFormatConditionCollection : CollectionBase {
		public StyleFormatCondition this[int index] { get { return (StyleFormatCondition)List[index]; } }
		public int Add(StyleFormatCondition condition) { return List.Add(condition); }
		public void AddRange(StyleFormatCondition[] conditions) { foreach(StyleFormatCondition c in conditions) Add(c); }
		public void Remove(StyleFormatCondition condition) { List.Remove(condition); }
	}
}
