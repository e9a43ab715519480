using System;
using System.Windows.Forms;
using System.Drawing.Drawing2D;
using System.ComponentModel;
using System.Collections;

using DevExpress.Data;
using DevExpress.Data.Filtering;
using DevExpress.Utils;
using DevExpress.Utils.Win;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Serializing;
using DevExpress.XtraGrid.Views.Grid.ViewInfo;
using DevExpress.XtraGrid.Drawing;
using DevExpress.XtraGrid.Views.Grid.Drawing;
using DevExpress.XtraGrid.Views.Grid.Popup;
using DevExpress.XtraGrid.Views.Grid.Customization;
using DevExpress.XtraGrid.Scrolling;
using DevExpress.XtraGrid.Views.Printing;
using DevExpress.XtraGrid.Accessibility;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Repository;
using DevExpress.Accessibility;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Frames;
using DevExpress.XtraGrid.FilterEditor;
using DevExpress.XtraEditors.Filtering;
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Base.ViewInfo;
using DevExpress.XtraGrid.Views.Printing.Native;
using DevExpress.XtraPrinting;
using DevExpress.XtraGrid.Views.Grid.Handler;
using DevExpress.XtraGrid.Views.Grid.Frames;
using DevExpress.XtraGrid.Underlying;
using DevExpress.XtraGrid.Drawing.Indicator;

namespace DevExpress.XtraGrid.Views.Grid {
	public partial class GridView : ColumnView, IGridDesignTime, IDataControllerRelationSupport, IDataControllerValidationSupport, IAccessibleGrid, IGridLookUp {
		[Category("CustomDraw"), Description("Enables data cells to be painted manually.")]
		public event RowCellCustomDrawEventHandler CustomDrawCell {
			add { Events.AddHandler(customDrawCell, value); }
			remove { Events.RemoveHandler(customDrawCell, value); }
		}
		[Description("Enables you to paint group footer cells manually."), Category("CustomDraw")]
		public event FooterCellCustomDrawEventHandler CustomDrawRowFooterCell {
			add { Events.AddHandler(customDrawRowFooterCell, value); }
			remove { Events.RemoveHandler(customDrawRowFooterCell, value); }
		}
		[Description("Enables you to paint view footer cells manually."), Category("CustomDraw")]
		public event FooterCellCustomDrawEventHandler CustomDrawFooterCell {
			add { Events.AddHandler(customDrawFooterCell, value); }
			remove { Events.RemoveHandler(customDrawFooterCell, value); }
		}
		[Description("Enables you to paint preview sections manually."), Category("CustomDraw")]
		public event RowObjectCustomDrawEventHandler CustomDrawRowPreview {
			add { Events.AddHandler(customDrawRowPreview, value); }
			remove { Events.RemoveHandler(customDrawRowPreview, value); }
		}
		[Description("Enables you to paint group rows manually."), Category("CustomDraw")]
		public event RowObjectCustomDrawEventHandler CustomDrawGroupRow {
			add { Events.AddHandler(customDrawGroupRow, value); }
			remove { Events.RemoveHandler(customDrawGroupRow, value); }
		}
		[Description("Enables you to paint group footers manually."), Category("CustomDraw")]
		public event RowObjectCustomDrawEventHandler CustomDrawRowFooter {
			add { Events.AddHandler(customDrawRowFooter, value); }
			remove { Events.RemoveHandler(customDrawRowFooter, value); }
		}
		[Description("Enables you to paint the view footer manually."), Category("CustomDraw")]
		public event RowObjectCustomDrawEventHandler CustomDrawFooter {
			add { Events.AddHandler(customDrawFooter, value); }
			remove { Events.RemoveHandler(customDrawFooter, value); }
		}
		[Description("Enables you to specify custom styles for group rows (and corresponding indents) residing at particular nesting levels."), Category("Appearance")]
		public event GroupLevelStyleEventHandler GroupLevelStyle {
			add { Events.AddHandler(groupLevelStyle, value); }
			remove { Events.RemoveHandler(groupLevelStyle, value); }
		}
		[Description("Enables styles to be assigned to individual cells."), Category("Appearance")]
		public event RowCellStyleEventHandler RowCellStyle {
			add { Events.AddHandler(rowCellStyle, value); }
			remove { Events.RemoveHandler(rowCellStyle, value); }
		}
		[Description("Enables the appearance settings of individual rows to be changed."), Category("Appearance")]
		public event RowStyleEventHandler RowStyle {
			add { Events.AddHandler(rowStyle, value); }
			remove { Events.RemoveHandler(rowStyle, value); }
		}
		[Description("Enables you to specify whether a particular detail has data."), Category("MasterDetail")]
		public event MasterRowEmptyEventHandler MasterRowEmpty {
			add { Events.AddHandler(masterRowEmpty, value); }
			remove { Events.RemoveHandler(masterRowEmpty, value); }
		}
		[Description("Enables you to control whether particular detail clones can be displayed."), Category("MasterDetail")]
		public event MasterRowCanExpandEventHandler MasterRowExpanding {
			add { Events.AddHandler(masterRowExpanding, value); }
			remove { Events.RemoveHandler(masterRowExpanding, value); }
		}
		[Description("Fires immediately after a particular detail clone has become visible."), Category("MasterDetail")]
		public event CustomMasterRowEventHandler MasterRowExpanded {
			add { Events.AddHandler(masterRowExpanded, value); }
			remove { Events.RemoveHandler(masterRowExpanded, value); }
		}
		[Description("Enables you to control whether master rows can be collapsed."), Category("MasterDetail")]
		public event MasterRowCanExpandEventHandler MasterRowCollapsing {
			add { Events.AddHandler(masterRowCollapsing, value); }
			remove { Events.RemoveHandler(masterRowCollapsing, value); }
		}
		[Description("Fires immediately after a detail clone has been destroyed."), Category("MasterDetail")]
		public event CustomMasterRowEventHandler MasterRowCollapsed {
			add { Events.AddHandler(masterRowCollapsed, value); }
			remove { Events.RemoveHandler(masterRowCollapsed, value); }
		}
		[Description("Enables you to specify a pattern view to represent a particular detail."), Category("MasterDetail")]
		public event MasterRowGetLevelDefaultViewEventHandler MasterRowGetLevelDefaultView {
			add { Events.AddHandler(masterRowGetLevelDefaultView, value); }
			remove { Events.RemoveHandler(masterRowGetLevelDefaultView, value); }
		}
		[Description("Enables you to supply detail data manually."), Category("MasterDetail")]
		public event MasterRowGetChildListEventHandler MasterRowGetChildList {
			add { Events.AddHandler(masterRowGetChildList, value); }
			remove { Events.RemoveHandler(masterRowGetChildList, value); }
		}
		[Description("Enables you to specify the pattern view that will represent a particular detail clone."), Category("MasterDetail")]
		public event MasterRowGetRelationNameEventHandler MasterRowGetRelationName {
			add { Events.AddHandler(masterRowGetRelationName, value); }
			remove { Events.RemoveHandler(masterRowGetRelationName, value); }
		}
		[Description("Enables the display caption for a particular relationship (detail clone) to be specified."), Category("MasterDetail")]
		public event MasterRowGetRelationNameEventHandler MasterRowGetRelationDisplayCaption {
			add { Events.AddHandler(masterRowGetRelationDisplayCaption, value); }
			remove { Events.RemoveHandler(masterRowGetRelationDisplayCaption, value); }
		}
		[Description("Enables you to specify the number of details for individual master rows."), Category("MasterDetail")]
		public event MasterRowGetRelationCountEventHandler MasterRowGetRelationCount {
			add { Events.AddHandler(masterRowGetRelationCount, value); }
			remove { Events.RemoveHandler(masterRowGetRelationCount, value); }
		}
		[Description("Enables you to assign editors to individual cells."), Category("Editor")]
		public event CustomRowCellEditEventHandler CustomRowCellEdit {
			add { Events.AddHandler(customRowCellEdit, value); }
			remove { Events.RemoveHandler(customRowCellEdit, value); }
		}
		[Description("Fires when the view is scrolled horizontally."), Category("Property Changed")]
		public event EventHandler LeftCoordChanged {
			add { Events.AddHandler(leftCoordChanged, value); }
			remove { Events.RemoveHandler(leftCoordChanged, value); }
		}
		[Description("Occurs after a column's width has been changed."), Category("Property Changed")]
		public event ColumnEventHandler ColumnWidthChanged {
			add { Events.AddHandler(columnWidthChanged, value); }
			remove { Events.RemoveHandler(columnWidthChanged, value); }
		}
		[Description("Fires when the view is scrolled vertically."), Category("Property Changed")]
		public event EventHandler TopRowChanged {
			add { Events.AddHandler(topRowChanged, value); }
			remove { Events.RemoveHandler(topRowChanged, value); }
		}
		[Description("Enables you to provide custom responses to clicking context menu items."), Category("Behavior")]
		public event GridMenuItemClickEventHandler GridMenuItemClick {
			add { Events.AddHandler(gridMenuItemClick, value); }
			remove { Events.RemoveHandler(gridMenuItemClick, value); }
		}
		[Description("Enables you to customize or prohibit grid context menus."), Category("Behavior")]
		public event GridMenuEventHandler ShowGridMenu {
			add { Events.AddHandler(showGridMenu, value); }
			remove { Events.RemoveHandler(showGridMenu, value); }
		}
		[Description("Enables you to specify the height of individual rows."), Category("Appearance")]
		public event RowHeightEventHandler CalcRowHeight {
			add { Events.AddHandler(calcRowHeight, value); }
			remove { Events.RemoveHandler(calcRowHeight, value); }
		}
		[Description("Enables you to calculate summary values manually."), Category("Data")]
		public event CustomSummaryEventHandler CustomSummaryCalculate {
			add { Events.AddHandler(customSummaryCalculate, value); }
			remove { Events.RemoveHandler(customSummaryCalculate, value); }
		}
		[Description("Enables you to specify which summaries should be calculated and displayed."), Category("Data")]
		public event CustomSummaryExistEventHandler CustomSummaryExists {
			add { Events.AddHandler(customSummaryExists, value); }
			remove { Events.RemoveHandler(customSummaryExists, value); }
		}
		[Description("Enables you to provide custom text for preview sections."), Category("Data")]
		public event CalcPreviewTextEventHandler CalcPreviewText {
			add { Events.AddHandler(calcPreviewText, value); }
			remove { Events.RemoveHandler(calcPreviewText, value); }
		}
		[Description("Provides the ability to specify the height of individual preview sections in pixels."), Category("Data")]
		public event RowHeightEventHandler MeasurePreviewHeight {
			add { Events.AddHandler(measurePreviewHeight, value); }
			remove { Events.RemoveHandler(measurePreviewHeight, value); }
		}
		[Description("Fires immediately after a group row has been expanded."), Category("Behavior")]
		public event RowEventHandler GroupRowExpanded {
			add { Events.AddHandler(groupRowExpanded, value); }
			remove { Events.RemoveHandler(groupRowExpanded, value); }
		}
		[Description("Fires immediately after a group row has been collapsed."), Category("Behavior")]
		public event RowEventHandler GroupRowCollapsed {
			add { Events.AddHandler(groupRowCollapsed, value); }
			remove { Events.RemoveHandler(groupRowCollapsed, value); }
		}
		[Description("Occurs before group rows are collapsed."), Category("Behavior")]
		public event RowAllowEventHandler GroupRowCollapsing {
			add { Events.AddHandler(groupRowCollapsing, value); }
			remove { Events.RemoveHandler(groupRowCollapsing, value); }
		}
		[Description("Occurs when a group row is about to be expanded."), Category("Behavior")]
		public event RowAllowEventHandler GroupRowExpanding {
			add { Events.AddHandler(groupRowExpanding, value); }
			remove { Events.RemoveHandler(groupRowExpanding, value); }
		}
		[Description("Fires immediately after the customization form has been invoked."), Category("Customization")]
		public event System.EventHandler ShowCustomizationForm {
			add { Events.AddHandler(showCustomizationForm, value); }
			remove { Events.RemoveHandler(showCustomizationForm, value); }
		}
		[Description("Fires before the customization form is closed."), Category("Customization")]
		public event System.EventHandler HideCustomizationForm {
			add { Events.AddHandler(hideCustomizationForm, value); }
			remove { Events.RemoveHandler(hideCustomizationForm, value); }
		}
		[Description("Provides the ability to group data using custom rules."), Category("Sort")]
		public event CustomColumnSortEventHandler CustomColumnGroup {
			add { Events.AddHandler(customColumnGroup, value); }
			remove { Events.RemoveHandler(customColumnGroup, value); }
		}
		#region IDataControllerRelationSupport
		string IDataControllerRelationSupport.GetRelationName(string name, int controllerRow, int relationIndex) {
			return RaiseGetRelationName(new MasterRowGetRelationNameEventArgs(controllerRow, relationIndex, name));
		}
		string IDataControllerRelationSupport.GetRelationDisplayName(string displayName, int controllerRow, int relationIndex) {
			string defaultCaption = displayName;
			DevExpress.XtraGrid.Views.Base.BaseView defaultView = null;
			if(defaultView == null) defaultView = GetLevelDefault(controllerRow, relationIndex, out defaultCaption);
			// A non-empty ViewCaption on the level's default view takes precedence over the
			// caption GetLevelDefault returned; the MasterRowGetRelationDisplayCaption handler
			// still gets the final say.
			if(defaultView != null && defaultView.ViewCaption != "") defaultCaption = defaultView.ViewCaption;
			return RaiseGetRelationDisplayCaption(new MasterRowGetRelationNameEventArgs(controllerRow, relationIndex, defaultCaption));
		}
		bool IDataControllerRelationSupport.IsMasterRowEmpty(bool isEmpty, int controllerRow, int relationIndex) {
			// One shared args instance is refilled on every call instead of allocating per row, so
			// handlers must read it during the event and not keep a reference; a nested call would
			// overwrite these fields.
			isMasterRowEmptyEventArgs.rowHandle = controllerRow;
			isMasterRowEmptyEventArgs.relationIndex = relationIndex;
			isMasterRowEmptyEventArgs.isEmpty = isEmpty;
			RaiseMasterRowEmpty(isMasterRowEmptyEventArgs);
			// The handler's verdict wins, and the incoming isEmpty is only the starting value.
			return isMasterRowEmptyEventArgs.IsEmpty;
		}
		IList IDataControllerRelationSupport.GetDetailList(int controllerRow, int relationIndex) {
			return GetChildDataView(controllerRow, relationIndex);
		}
		int IDataControllerRelationSupport.GetRelationCount(int relationCount, int controllerRow) {
			// The count arrives from the data controller and is returned unchanged when no
			// MasterRowGetRelationCount handler is attached; a handler may replace it through
			// e.RelationCount.
			MasterRowGetRelationCountEventHandler handler = (MasterRowGetRelationCountEventHandler)Events[masterRowGetRelationCount];
			if (handler != null) {
                MasterRowGetRelationCountEventArgs e = new MasterRowGetRelationCountEventArgs(controllerRow, relationCount);
                handler(this, e);
                relationCount = e.RelationCount;
			}
			return relationCount;
		}
		#endregion
		#region VisualClient & UpdateInfo
		protected override void VisualClientUpdateRowIndexes(int newTopRowIndex) {
			if(IsLockUpdate) return;
			// Negative top indexes are clamped to 0 before they reach ViewInfo and the scroll
			// bars.
			newTopRowIndex = Math.Max(0, newTopRowIndex);
			this.ViewInfo.UpdateRowIndexes(newTopRowIndex);
			this.topRowIndex = newTopRowIndex;
			VisualClientUpdateScrollBar();
		}
		protected override void VisualClientUpdateRows() {
			if(IsLockUpdate) return;
			// A view that is not the grid's DefaultView (such as a detail clone) takes the layout
			// path, so row changes also mark its ViewInfo as not ready.
			if(this.GridControl != null && this.GridControl.DefaultView != this) {
				VisualClientUpdateLayout();
				return;
			}
			SetLayoutDirty();
		}
		protected override void VisualClientUpdateLayout() {
			if(IsLockUpdate || this.ViewInfo == null) return;
			if(this.GridControl == null) return;
			if(this.GridControl.DefaultView == this) {
				SetLayoutDirty();
				return;
			}
			SetLayoutDirty();
			// Only non-default views drop IsReady, forcing their view info to be rebuilt before it
			// is used again; the default view is only marked dirty.
			this.ViewInfo.IsReady = false;
		}
		protected override void VisualClientUpdateScrollBar() {
			if(IsLockUpdate) return;
			UpdateScrollBars();
		}
		protected override void VisualClientUpdateTotalSummary() {
			if(IsLockUpdate) return;
			this.ViewInfo.FooterInfo.SetDirty();
			InvalidateFooter();
		}
		protected override int VisualClientTopRowIndex { get {return TopRowIndex; }}
		/// <summary>
		/// One more than the rows currently laid out, so a partly visible row still counts as a
		/// page row.
		/// </summary>
		protected override int VisualClientPageRowCount { get { return this.ViewInfo.RowsInfo.Count + 1; } }
		#endregion
		#region IDataControllerValidationSupport
		Control IDataControllerValidationSupport.BoundControl { get { return this.GridControl; } }
		void IDataControllerValidationSupport.OnStartNewItemRow() {
			// With the new item row on top, the layout is synchronized first, so the row exists in
			// the view info before focus moves to it.
			if(OptionsView.NewItemRowPosition == DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top) LayoutChangedSynchronized();
			this.FocusedRowHandle = GridControl.NewItemRowHandle;
			// Focus change can be refused, for example by validation of the previous row; the row
			// edit begins only if focus actually landed on the new item row.
			if (FocusedRowHandle == GridControl.NewItemRowHandle)
				DataController.BeginCurrentRowEdit();
			RaiseInitNewRow(new InitNewRowEventArgs(GridControl.NewItemRowHandle));
		}
		void IDataControllerValidationSupport.OnEndNewItemRow() {
			// With a top new item row, the committed record moves into the data area; if focus is
			// still on the new item row, it goes to the last visible row.
			if(OptionsView.NewItemRowPosition == DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top) {
				LayoutChangedSynchronized();
				if(FocusedRowHandle == GridControl.NewItemRowHandle) MoveLastVisible();
			}
			RefreshRow(GridControl.NewItemRowHandle);
		}
		void IDataControllerValidationSupport.OnBeginCurrentRowEdit() {
		}
		void IDataControllerValidationSupport.OnCurrentRowUpdated(DevExpress.Data.ControllerRowEventArgs e) {
			RaiseRowUpdated(new RowObjectEventArgs(e.RowHandle, e.Row));
		}
		void IDataControllerValidationSupport.OnValidatingCurrentRow(DevExpress.Data.ValidateControllerRowEventArgs e) {
			// Only the focused row is validated here; other rows pass through without raising
			// ValidateRow.
			if(e.RowHandle != this.FocusedRowHandle) return;
			var ea = new ValidateRowEventArgs(FocusedRowHandle, e.Row);
			ea.Valid = e.Valid;
			ea.ErrorText = e.ErrorText;
			RaiseValidateRow(ea);
			// An invalid row is reported by throwing WarningException with the handler's
			// ErrorText, which aborts the post.
			if(!ea.Valid) throw new System.ComponentModel.WarningException(ea.ErrorText);
		}
		void IDataControllerValidationSupport.OnPostRowException(DevExpress.Data.ControllerRowExceptionEventArgs e) {
            OnPostRowException(e);
		}
		void IDataControllerValidationSupport.OnPostCellException(DevExpress.Data.ControllerRowCellExceptionEventArgs e) {
			// Cell post errors are rethrown unchanged to the caller.
			throw e.Exception;
		}
		void IDataControllerValidationSupport.OnCurrentControllerRowChanged() {
			this.FocusedRowHandle = DataController.CurrentControllerRow;
			// Focus is always synced to the controller row, but scrolling it into view waits until
			// the view is initialized.
			if(!IsInitialized) return;
			MakeRowVisible(this.FocusedRowHandle, true);
		}
		void IDataControllerValidationSupport.OnControllerItemChanged(System.ComponentModel.ListChangedEventArgs e) {
			// Only ItemAdded with a valid row handle moves focus, and only when AutoFocusNewRow is
			// set; other list changes leave focus alone.
			if(OptionsNavigation.AutoFocusNewRow && e.ListChangedType == ListChangedType.ItemAdded && IsValidRowHandle(e.NewIndex)) 
				this.FocusedRowHandle = e.NewIndex;
		}
		#endregion
		#region Styles
		protected override void UpdateViewSpecificStyles() {
			base.UpdateViewSpecificStyles();
			UpdateBorderAppearance(Appearance.HeaderPanel);
			UpdateBorderAppearance(Appearance.FooterPanel);
			UpdateBorderAppearance(Appearance.GroupFooter);
			UpdateBorderAppearance(Appearance.GroupButton);
			UpdateBorderAppearance(Appearance.FilterCloseButton);
			UpdateBorderAppearance(Appearance.ColumnFilterButton);
			UpdateBorderAppearance(Appearance.ColumnFilterButtonActive);
		}
		#endregion
		#region Accessibility
		int IAccessibleGrid.HeaderCount {
			get {
				return GetAccessibleHeaderCount();
			}
		}
		int IAccessibleGrid.RowCount {
			get {
				// Accessible rows include the auto filter row and a top new item row ahead of the
				// data rows. Example: 10 data rows with both shown gives 12.
				int count = RowCount + (OptionsView.ShowAutoFilterRow ? 1 : 0);
				if(OptionsView.NewItemRowPosition == DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top) count++;
				return count;
			}
		}
		int IAccessibleGrid.SelectedRow {
			get {
				return RowHandle2AccessibleIndex(this.FocusedRowHandle);
			}
		}
		ScrollBarBase IAccessibleGrid.HScroll {
			get {
				if(!ScrollInfo.HScrollVisible) return null;
				return ScrollInfo.HScroll;
			}
		}
		ScrollBarBase IAccessibleGrid.VScroll {
			get {
				if(!ScrollInfo.VScrollVisible) return null;
				return ScrollInfo.VScroll;
			}
		}
		IAccessibleGridRow IAccessibleGrid.GetRow(int index) {
			int row = AccessibleIndex2RowHandle(index);
			if(!IsValidRowHandle(row)) return null;
			if(IsGroupRow(row)) return new GridAccessibleGroupRow(this, row);
			return new GridAccessibleDataRow(this, row);
		}
		int IAccessibleGrid.FindRow(int x, int y) {
			// Coordinates are looked up in the laid-out rows only, so a point outside any row
			// returns -1.
			GridRowInfo ri = this.ViewInfo.RowsInfo.GetInfo((int)x, (int)y);
			if(ri != null) return RowHandle2AccessibleIndex(ri.RowHandle);
			return -1;
		}
		protected virtual int GetAccessibleHeaderCount() {
			return VisibleColumns.Count;
		}
		protected internal override int AccessibleIndex2RowHandle(int index) {
			// Accessible order is filter row first, then a top new item row, then visible rows.
			// Each check consumes one index; with both shown, index 0 is the filter row, 1 the new
			// item row, and 2 maps to visible index 0.
			if(OptionsView.ShowAutoFilterRow) if(index-- == 0) return GridControl.AutoFilterRowHandle;
			if(OptionsView.NewItemRowPosition == DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top) if(index-- == 0) return GridControl.NewItemRowHandle;
			return GetVisibleRowHandle(index);
		}
		protected internal override int RowHandle2AccessibleIndex(int rowHandle) {
			int visibleIndex = GetVisibleIndex(rowHandle);
			if(visibleIndex > -1) return VisibleIndex2AccessibleIndex(visibleIndex);
			// The filter row is always accessible index 0 because it comes first.
			if(IsFilterRow(rowHandle)) return 0;
			// A top new item row follows the filter row when that is shown, so its index is 1,
			// otherwise 0; a bottom new item row gets -1 here.
			if(IsNewItemRow(rowHandle) && OptionsView.NewItemRowPosition == DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top) {
				if(!OptionsView.ShowAutoFilterRow) return 0;
				return 1;
			}
			return -1;
		}
		protected internal override int VisibleIndex2AccessibleIndex(int visibleIndex) {
			if(visibleIndex < 0) return -1;
			// The inverse of AccessibleIndex2RowHandle. Example: visible index 3 with the filter
			// row and a top new item row shown becomes 5.
			visibleIndex += OptionsView.ShowAutoFilterRow ? 1 : 0;
			visibleIndex += OptionsView.NewItemRowPosition == DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top ? 1 : 0;
			return visibleIndex;
		}
		protected override BaseAccessible CreateAccessibleInstance() {
			return new GridViewAccessibleObject(this);
		}
		#endregion
		void IGridLookUp.Setup() {
			// The option changes are batched between BeginUpdate and EndUpdate; the finally block
			// keeps the update count balanced if an assignment throws.
			BeginUpdate();
			try {
				FocusRectStyle = DrawFocusRectStyle.RowFocus;
				OptionsView.ShowGroupPanel = false;
				OptionsSelection.EnableAppearanceFocusedCell = false;
			} finally {
				EndUpdate();
			}
		}
		protected override bool AllowAutoPopulateColumns { get { 
				if(!base.AllowAutoPopulateColumns) return false;
				// In lookup mode, columns are not auto-populated while the owning editor is in
				// design mode.
				if(LookUpOwner != null && LookUpOwner.IsDesignMode) return false;
				return true;
			} 
		}
		void IGridLookUp.Show(object editValue, string filterText) {
			// This is reset before the owner check, so it happens even when no lookup owner is
			// attached.
			firstMouseEnter = true;
			if(LookUpOwner == null) return;
			((IGridLookUp)this).SetDisplayFilter(filterText);
			// The row is searched after the display filter is applied, so a value hidden by the
			// filter may not resolve to a visible row.
			int row = DataController.FindRowByValue(LookUpOwner.ValueMember, editValue);
			BeginUpdate();
			try {
				// Resetting the top row and setting focus inside one update avoids an intermediate
				// repaint; scrolling into view happens after EndUpdate so it works on the final
				// layout.
				TopRowIndex = 0;
				this.FocusedRowHandle = row;
			} finally {
				EndUpdate();
			}
			MakeRowVisible(this.FocusedRowHandle, false);
		}
		void IGridLookUp.SetDisplayFilter(string text) {
			if(LookUpOwner == null) return;
			string col = LookUpOwner.DisplayMember;
			// Both filter fields are cleared first, so every early return below leaves no display
			// filter.
			extraFilterText = extraFilter = string.Empty;
			// Without a lookup display column or a data column named by DisplayMember, there is
			// nothing to filter on.
			if(LookUpDisplayColumn == null && DataController.Columns[col] == null) return;
			if(text == null) text = string.Empty;
			extraFilterText = text;
			// With empty text the filter is reapplied only if the controller's expression differs
			// from RowFilter; when they match there is nothing to remove.
			if(text == "") {
				if(DataController.FilterExpression == RowFilter) return;
			}
			else extraFilter = new DevExpress.Data.Filtering.BinaryOperator(col, text + "%", BinaryOperatorType.Like).ToString();
			ApplyColumnsFilterEx();
		}
		protected internal override string ExtraFilterText { get { return extraFilterText; } }
		protected internal override string ExtraFilter {
			get {
				return extraFilter;
			}
		}
		public override bool Editable {
			get {
				// A view working as a lookup is never editable, whatever the base setting says.
				return base.Editable && !WorkAsLookup;
			}
		}
	}
}
