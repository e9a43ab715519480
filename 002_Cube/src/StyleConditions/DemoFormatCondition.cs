using DevExpress.XtraPivotGrid;

namespace Cube
{
	/// <summary>Describes a pivot style condition in words, e.g. "Between 10 And 20".</summary>
	public class DemoFormatCondition
	{
		private readonly PivotGridStyleFormatCondition condition;

		public DemoFormatCondition(PivotGridStyleFormatCondition condition)
		{
			this.condition = condition;
		}

		public override string ToString()
		{
			string text = condition.Condition.ToString() + " " + condition.Value1;
			if (condition.Condition.ToString().EndsWith("Between"))
				text += " And " + condition.Value2;
			return text;
		}
	}
}
