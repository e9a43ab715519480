/*
 * Checks the option classes of grids, banded grids, columns and bands. Fresh instances must match
 * their DefaultValue attributes, and a change must raise Changed once with its old and new values.
 * Other tests check how Assign, AssignInternal and the flag conversions copy values, and that some
 * setters clamp or reject input. Each test makes its own instances.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using DevExpress.Utils;
using DevExpress.Utils.Controls;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.BandedGrid;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid;
using Xunit;

public class OptionsTests {
	/// <summary>
	/// Yields each options type as a one-argument row for the theory; any type added here needs a
	/// public parameterless constructor because the test uses Activator.CreateInstance.
	/// </summary>
	public static IEnumerable<object[]> OptionTypes() {
		foreach(Type t in new[] { typeof(GridOptionsPrint), typeof(GridOptionsDetail), typeof(GridOptionsMenu), typeof(GridOptionsCustomization),
			typeof(GridOptionsHint), typeof(ColumnViewOptionsFilter), typeof(OptionsColumn), typeof(OptionsColumnFilter), typeof(OptionsBand),
			typeof(BandedGridOptionsPrint), typeof(BandedGridOptionsHint), typeof(BandedGridOptionsCustomization) })
			yield return new object[] { t };
	}

	[Theory, MemberData(nameof(OptionTypes))]
	public void NewOptionsEqualTheirDefaultValueAttributes(Type type) {
		object options = Activator.CreateInstance(type);
		foreach(PropertyDescriptor pd in TypeDescriptor.GetProperties(options)) {
			var dv = (DefaultValueAttribute)pd.Attributes[typeof(DefaultValueAttribute)];
			// Properties without a DefaultValueAttribute are skipped, as are those the collection
			// reports as obsolete.
			if(dv == null || pd.Attributes.Contains(new ObsoleteAttribute())) continue;
			// The static Equals compares boxed values by value and handles null, and the message
			// names the failing type and property.
			Assert.True(Equals(dv.Value, pd.GetValue(options)), type.Name + "." + pd.Name);
		}
	}

	[Fact]
	public void OptionChangeOnLiveViewIsReportedOnceWithOldAndNewValue() {
		GridView view = new GridView();
		var seen = new List<BaseOptionChangedEventArgs>();
		view.OptionsPrint.Changed += (s, e) => seen.Add(e);
		view.OptionsPrint.PrintDetails = true;
		// The second assignment doesn't change the value, so only the first is expected to be
		// reported, going from false to true.
		view.OptionsPrint.PrintDetails = true;
		Assert.Single(seen);
		Assert.Equal("PrintDetails", seen[0].Name);
		Assert.Equal(false, seen[0].OldValue);
		Assert.Equal(true, seen[0].NewValue);
	}

	[Fact]
	public void AssignCopiesAllFieldsInOneBatchedChange() {
		GridView source = new GridView(), target = new GridView();
		source.OptionsDetail.ShowDetailTabs = false;
		source.OptionsDetail.AllowZoomDetail = false;
		int changes = 0;
		target.OptionsDetail.Changed += (s, e) => changes++;
		// Both copied fields are expected to arrive in a single Changed event, not one per field.
		target.OptionsDetail.Assign(source.OptionsDetail);
		Assert.False(target.OptionsDetail.ShowDetailTabs);
		Assert.False(target.OptionsDetail.AllowZoomDetail);
		Assert.Equal(1, changes);
	}

	[Fact]
	public void AssignFromAnotherOptionsTypeLeavesValues() {
		var print = new GridOptionsPrint();
		print.PrintHeader = false;
		// A GridOptionsMenu is a different options type, so PrintHeader is expected to stay false.
		print.Assign(new GridOptionsMenu());
		Assert.False(print.PrintHeader);
	}

	[Fact]
	public void AssignInternalReportsNoChange() {
		var band = new OptionsBand();
		var source = new OptionsBand();
		source.AllowMove = false;
		int changes = 0;
		band.Changed += (s, e) => changes++;
		// Unlike Assign, AssignInternal is expected to copy AllowMove without raising Changed.
		band.AssignInternal(source);
		Assert.False(band.AllowMove);
		Assert.Equal(0, changes);
	}

	[Fact]
	public void FilterOptionsClampTheirCounts() {
		var filter = new GridView().OptionsFilter;
		filter.ColumnFilterPopupRowCount = 1000;
		filter.ColumnFilterPopupMaxRecordsCount = -5;
		filter.MRUFilterListCount = -3;
		// The out-of-range values are expected to be clamped: 1000 becomes 100, -5 becomes -1 and
		// -3 becomes 0.
		Assert.Equal(100, filter.ColumnFilterPopupRowCount);
		Assert.Equal(-1, filter.ColumnFilterPopupMaxRecordsCount);
		Assert.Equal(0, filter.MRUFilterListCount);
	}

	[Fact]
	public void ColumnOptionsRejectUndefinedDefaultBoolean() {
		var column = new GridColumn();
		// The cast value is not a defined DefaultBoolean member, so the setter is expected to
		// throw.
		Assert.Throws<InvalidEnumArgumentException>(() => column.OptionsColumn.AllowGroup = (DefaultBoolean)42);
	}

	[Fact]
	public void PrintFlagsConvertToOptions() {
		var print = new GridOptionsPrint();
		// Only the flags passed turn options on, so PrintFooter and AutoWidth end up false.
		print.ConvertFromFlags(PrintOptionsFlags.PrintDetails | PrintOptionsFlags.PrintHeader);
		Assert.True(print.PrintDetails);
		Assert.True(print.PrintHeader);
		Assert.False(print.PrintFooter);
		Assert.False(print.AutoWidth);
	}

	[Fact]
	public void ColumnOptionsRoundTripThroughFlags() {
		var options = new OptionsColumn();
		options.AllowEdit = false;
		options.FixedWidth = true;
		var copy = new OptionsColumn();
		// Converting to flags and back onto a fresh instance is expected to carry both non-default
		// values across.
		copy.FromOptions(options.ConvertToOptions());
		Assert.False(copy.AllowEdit);
		Assert.True(copy.FixedWidth);
	}
}
