// Stands in for the grid/printing library: a binary filter criterion that prints as filter text.
namespace DevExpress.Data.Filtering {
	public enum BinaryOperatorType { Equal, NotEqual, Greater, Less, LessOrEqual, GreaterOrEqual, Like }
	public class BinaryOperator {
		readonly string property; readonly object value; readonly BinaryOperatorType type;
		public BinaryOperator(string propertyName, object value, BinaryOperatorType type) {
			this.property = propertyName; this.value = value; this.type = type;
		}
		static string Op(BinaryOperatorType t) {
			switch(t) {
				case BinaryOperatorType.NotEqual: return "<>";
				case BinaryOperatorType.Greater: return ">";
				case BinaryOperatorType.Less: return "<";
				case BinaryOperatorType.LessOrEqual: return "<=";
				case BinaryOperatorType.GreaterOrEqual: return ">=";
				case BinaryOperatorType.Like: return "Like";
				default: return "=";
			}
		}
		public override string ToString() {
			return "[" + property + "] " + Op(type) + " " + FormatValue(value);
		}
		internal static string FormatValue(object value) {
			if(value == null || value is System.DBNull) return "NULL";
			if(value is string) return "'" + ((string)value).Replace("'", "''") + "'";
			if(value is System.DateTime) return "#" + ((System.DateTime)value).ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) + "#";
			if(value is bool) return (bool)value ? "True" : "False";
			return System.Convert.ToString(value, System.Globalization.CultureInfo.InvariantCulture);
		}
	}
}
