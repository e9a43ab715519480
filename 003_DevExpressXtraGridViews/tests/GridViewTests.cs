/*
 * Exercises GridView through the interfaces it implements for lookup editors, accessibility,
 * master-detail relation counts and row validation. Each test builds its own bound grid with
 * BoundView, so no state is shared between tests. The lookup tests first attach the view to a
 * RepositoryItemGridLookUpEdit and then cast it to IGridLookUp.
 */
using System.Data;
using DevExpress.Accessibility;
using DevExpress.Data;
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Views.Grid;
using Xunit;

public class GridViewTests {
	/// <summary>
	/// Binds a new GridControl to a table with an Id column numbered from 1 and Names in the given
	/// order, so ("Apple", "Banana") gives rows (1, Apple) and (2, Banana).
	/// </summary>
	static GridView BoundView(params string[] names) {
		DataTable table = new DataTable("T");
		table.Columns.Add("Id", typeof(int));
		table.Columns.Add("Name", typeof(string));
		for(int i = 0; i < names.Length; i++) table.Rows.Add(i + 1, names[i]);
		GridControl grid = new GridControl();
		GridView view = new GridView();
		grid.MainView = view;
		grid.DataSource = table;
		return view;
	}

	[Fact]
	public void LookupDisplayFilterKeepsRowsStartingWithTheText() {
		GridView view = BoundView("Apple", "Banana", "Avocado");
		var owner = new DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit { ValueMember = "Id", DisplayMember = "Name" };
		owner.View = view;
		((IGridLookUp)view).SetDisplayFilter("A");
		// Apple and Avocado start with "A", so two of the three rows remain; the empty filter
		// brings all three back.
		Assert.Equal(2, view.RowCount);
		((IGridLookUp)view).SetDisplayFilter("");
		Assert.Equal(3, view.RowCount);
	}

	[Fact]
	public void LookupShowFocusesTheRowOfTheValue() {
		GridView view = BoundView("Apple", "Banana", "Avocado");
		var owner = new DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit { ValueMember = "Id", DisplayMember = "Name" };
		owner.View = view;
		((IGridLookUp)view).Show(2, "");
		Assert.Equal("Banana", view.GetFocusedRowCellValue("Name"));
		Assert.False(view.Editable);
	}

	[Fact]
	public void AccessibleRowsPutFilterRowAndTopNewRowFirst() {
		GridView view = BoundView("a", "b", "c");
		view.OptionsView.ShowAutoFilterRow = true;
		view.OptionsView.NewItemRowPosition = NewItemRowPosition.Top;
		IAccessibleGrid grid = view;
		// The filter row and the top new-item row add two accessible rows to the three data rows:
		// 3 + 2 = 5.
		Assert.Equal(5, grid.RowCount);
		view.FocusedRowHandle = 1;
		// Data row handle 1 follows those two extra rows, so its accessible index is 1 + 2 = 3.
		Assert.Equal(3, grid.SelectedRow);
		Assert.NotNull(grid.GetRow(2));
		Assert.Null(grid.GetRow(7));
	}

	[Fact]
	public void RelationCountHandlerReplacesTheCount() {
		GridView view = BoundView("a");
		view.MasterRowGetRelationCount += (s, e) => e.RelationCount = 3;
		// The handler's 3 is expected in place of the view's own relation count.
		Assert.Equal(3, ((IDataControllerRelationSupport)view).GetRelationCount(1, 0));
	}

	[Fact]
	public void InvalidRowFromValidateRowAbortsThePost() {
		GridView view = BoundView("a", "b");
		view.ValidateRow += (s, e) => { e.Valid = false; e.ErrorText = "Name is required"; };
		// Marking the row invalid is expected to throw WarningException carrying the handler's
		// ErrorText.
		var ex = Assert.Throws<System.ComponentModel.WarningException>(() =>
			((IDataControllerValidationSupport)view).OnValidatingCurrentRow(new ValidateControllerRowEventArgs(view.FocusedRowHandle, view.GetFocusedRow())));
		Assert.Equal("Name is required", ex.Message);
	}
}
