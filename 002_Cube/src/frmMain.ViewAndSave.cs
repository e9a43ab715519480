/*
 * Handles the report form's pivot-grid view toggles, its expand and collapse buttons, refresh,
 * save, print, launching an external viewer and e-mailing an Excel export. Checkbox items copy
 * their Checked state into PivotGridControl1.OptionsView. The expand buttons keep their own state
 * in their caption text. Refresh clears fields, combo lists and datasets before rebuilding grid,
 * report and combos in a fixed order. Save walks every pivot field, writing its layout to the
 * stored column row or adding a new column row, then rewrites the report level's top-value
 * settings and replaces all stored style conditions for the report.
 */
using System;
using System.Data;
using System.Globalization;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Windows.Forms;
using DevExpress.Data.PivotGrid;
using DevExpress.XtraEditors;
using DevExpress.XtraPivotGrid;
using DevExpress.XtraPivotGrid.ViewInfo;
using DevExpress.XtraBars;
using DevExpress.XtraEditors.Repository;
namespace Cube
{
	public partial class frmMain : System.Windows.Forms.Form
	{
		/// <summary>
		/// This handler and the eight below share one pattern: the bar item's Checked state is
		/// copied into a single OptionsView flag of the pivot grid.
		/// </summary>
		private void iShowColumnTotals_ItemClick(System.Object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			if (iShowColumnTotals.Checked) {
				PivotGridControl1.OptionsView.ShowColumnTotals = true;
			}
			else {
				PivotGridControl1.OptionsView.ShowColumnTotals = false;
			}
		}
		
		private void iShowColumnHeader_ItemClick(System.Object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			if (iShowColumnHeader.Checked) {
				PivotGridControl1.OptionsView.ShowColumnHeaders = true;
			}
			else {
				PivotGridControl1.OptionsView.ShowColumnHeaders = false;
			}
		}
		
		private void iShowDataHeaders_ItemClick(System.Object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			if (iShowDataHeaders.Checked) {
				PivotGridControl1.OptionsView.ShowDataHeaders = true;
			}
			else {
				PivotGridControl1.OptionsView.ShowDataHeaders = false;
			}
		}
		
		private void iShowFilterHeaders_ItemClick(System.Object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			if (iShowFilterHeaders.Checked) {
				PivotGridControl1.OptionsView.ShowFilterHeaders = true;
			}
			else {
				PivotGridControl1.OptionsView.ShowFilterHeaders = false;
			}
		}
		
		private void iShowRowGrandTotal_ItemClick(System.Object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			if (iShowRowGrandTotal.Checked) {
				PivotGridControl1.OptionsView.ShowRowGrandTotals = true;
			}
			else {
				PivotGridControl1.OptionsView.ShowRowGrandTotals = false;
			}
		}
		
		private void iShowRowTotals_ItemClick(System.Object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			if (iShowRowTotals.Checked) {
				PivotGridControl1.OptionsView.ShowRowTotals = true;
			}
			else {
				PivotGridControl1.OptionsView.ShowRowTotals = false;
			}
		}
		
		private void iShowTotalSingleValue_ItemClick(System.Object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			if (iShowTotalSingleValue.Checked) {
				PivotGridControl1.OptionsView.ShowTotalsForSingleValues = true;
			}
			else {
				PivotGridControl1.OptionsView.ShowTotalsForSingleValues = false;
			}
		}
		
		private void iShowGrdTotalSingleValue_ItemClick(System.Object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			if (iShowGrdTotalSingleValue.Checked) {
				PivotGridControl1.OptionsView.ShowGrandTotalsForSingleValues = true;
			}
			else {
				PivotGridControl1.OptionsView.ShowGrandTotalsForSingleValues = false;
			}
		}
		
		private void iShowRowHeaders_ItemClick(System.Object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			if (iShowRowHeaders.Checked) {
				PivotGridControl1.OptionsView.ShowRowHeaders = true;
			}
			else {
				PivotGridControl1.OptionsView.ShowRowHeaders = false;
			}
		}
		
		/// <summary>
		/// The caption doubles as the toggle state. Only the exact, case-sensitive text "Expand
		/// All" leads to expanding; any other caption collapses and resets the caption to "Expand
		/// All". The Columns and Rows handlers below work the same way with their own captions.
		/// </summary>
		private void iExpandAll_ItemClick(System.Object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			if (Operators.CompareString(iExpandAll.Caption, "Expand All", false) == 0) {
				iExpandAll.Caption = "Collapse All";
				PivotGridControl1.ExpandAll();
			}
			else {
				iExpandAll.Caption = "Expand All";
				PivotGridControl1.CollapseAll();
			}
		}
		
		private void iExpandAllColumns_ItemClick(System.Object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			if (Operators.CompareString(iExpandAllColumns.Caption, "Expand All Columns", false) == 0) {
				iExpandAllColumns.Caption = "Collapse All Columns";
				PivotGridControl1.ExpandAllColumns();
			}
			else {
				iExpandAllColumns.Caption = "Expand All Columns";
				PivotGridControl1.CollapseAllColumns();
			}
		}
		
		private void iExpandAllRows_ItemClick(System.Object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			if (Operators.CompareString(iExpandAllRows.Caption, "Expand All Rows", false) == 0) {
				iExpandAllRows.Caption = "Collapse All Rows";
				PivotGridControl1.ExpandAllRows();
			}
			else {
				iExpandAllRows.Caption = "Expand All Rows";
				PivotGridControl1.CollapseAllRows();
			}
		}
		/// <summary>
		/// Order matters here. RefreshFields empties the grid fields and lists, and clearDataset
		/// empties the datasets, before CreateGrid, CreateReport and InitComboBoxes fill them
		/// again. The dialog dlg is closed and EnableDisable runs last, on the rebuilt state.
		/// </summary>
		private void btnRefresh_ItemClick(System.Object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			RefreshFields(false);
			clearDataset();
			CreateGrid();
			CreateReport();
			InitComboBoxes();
			dlg.Close();
			EnableDisable();
		}
		/// <summary>
		/// DataSet.Clear removes the rows of all four datasets but keeps their tables and schema,
		/// so later fills can reuse them.
		/// </summary>
		private void clearDataset()
		{
			dsPivotColumns.Clear();
			dsNotPivotColumns.Clear();
			dsColdata.Clear();
			dsRpt.Clear();
		}

		/// <summary>
		/// With isformula false, everything tied to the current field set is reset: grid fields,
		/// format conditions, filter lists and every field-based combo. With true those are kept
		/// and only the area, type, unit-conversion and group lists are cleared. In both cases the
		/// option dock panels are collapsed.
		/// </summary>
		private void RefreshFields(bool isformula)
		{
			if (isformula == false) {
				iStatus1.Caption = "DRATANIX Intelligence";
				PivotGridControl1.Fields.Clear();
				PivotGridControl1.Refresh();
				PivotGridControl1.FormatConditions.Clear();
				lstFilter.Items.Clear();
				lstFilter.Refresh();
				lstfilterinfo.Items.Clear();
				lstfilterinfo.Refresh();
				cboAvailableFields.Properties.Items.Clear();
				cboAvailableFields.Refresh();
				cboAvailableFields1.Properties.Items.Clear();
				cboAvailableFields1.Refresh();
				cboDateField.Properties.Items.Clear();
				cboDateField.Refresh();
				cboField.Properties.Items.Clear();
				cboField.Refresh();
				cboFieldForSummaryVariation.Properties.Items.Clear();
				cboFieldForSummaryVariation.Refresh();
				cboFieldSortBy.Properties.Items.Clear();
				cboFieldSortBy.Refresh();
				cboFieldSortFor.Properties.Items.Clear();
				cboFieldSortFor.Refresh();
				cboGroupinterval.Properties.Items.Clear();
				cboGroupinterval.Refresh();
				cboSummaryType.Properties.Items.Clear();
				cboSummaryType.Refresh();
				cboSummaryVariationType.Properties.Items.Clear();
				cboSummaryVariationType.Refresh();
				cboValueforthefield.Properties.Items.Clear();
				cboValueforthefield.Refresh();
				cboFieldMultipalTotal.Properties.Items.Clear();
				cboFieldMultipalTotal.Refresh();
				cboFieldHideMultipal.Properties.Items.Clear();
				cboFieldHideMultipal.Refresh();
				cboRemoveGroup.Properties.Items.Clear();
				cboRemoveGroup.Refresh();
				// Setting SelectedIndex to -1 leaves nothing selected in the emptied list.
				cboRemoveGroup.SelectedIndex = -1;
				cboStyleCondition.Properties.Items.Clear();
				cboStyleCondition.Refresh();
			}
			cboArea.Properties.Items.Clear();
			cboArea.Refresh();
			cboType.Properties.Items.Clear();
			cboType.Refresh();
			cboUnitConversion.Properties.Items.Clear();
			cboUnitConversion.Refresh();

			lstFieldGroupList.Items.Clear();
			lstFieldGroupList.Refresh();

			CollapseDockPanel();
		}
		
		/// <summary>
		/// Collapses all ten option panels so that each refresh starts with them closed.
		/// </summary>
		private void CollapseDockPanel()
		{
			SingleTotal.Expanded = false;
			SummaryVariation.Expanded = false;
			TopValues.Expanded = false;
			SortBySummary.Expanded = false;
			IntervalGrouping.Expanded = false;
			StyleCondition.Expanded = false;
			FieldsCustomization.Expanded = false;
			AddToCube.Expanded = false;
			CreateGroup.Expanded = false;
			RemoveGroup.Expanded = false;
		}

		/// <summary>
		/// Adds or removes the five custom totals Average, Sum, Max, Min and Count on the field
		/// chosen in cboFieldMultipalTotal, and does nothing when no field is chosen. Save treats a
		/// field with exactly five custom totals as summary category 2.
		/// </summary>
		private void chkMultipalTotal_CheckedChanged(System.Object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			DevExpress.XtraPivotGrid.PivotGridField g = (DevExpress.XtraPivotGrid.PivotGridField)cboFieldMultipalTotal.EditValue;
			if (g == null)
				return;
			if (chkMultipalTotal.Checked) {
				// Totals are added only while the field holds fewer than five, so a field already
				// at five or more is left as it is.
				if ((g.CustomTotals.Count < 5)) {
					g.TotalsVisibility = DevExpress.XtraPivotGrid.PivotTotalsVisibility.CustomTotals | DevExpress.XtraPivotGrid.PivotTotalsVisibility.CustomTotals;
					g.CustomTotals.Add(DevExpress.Data.PivotGrid.PivotSummaryType.Average);
					g.CustomTotals.Add(DevExpress.Data.PivotGrid.PivotSummaryType.Sum);
					g.CustomTotals.Add(DevExpress.Data.PivotGrid.PivotSummaryType.Max);
					g.CustomTotals.Add(DevExpress.Data.PivotGrid.PivotSummaryType.Min);
					g.CustomTotals.Add(DevExpress.Data.PivotGrid.PivotSummaryType.Count);
				}
			}
			else {
				// Removing from the last index down keeps the indices still to be visited from
				// shifting.
				for (int i = g.CustomTotals.Count - 1; i >= 0; i += -1) {
					g.CustomTotals.RemoveAt(i);
				}
			}
		}
		private void btnSaveLayout_ItemClick(System.Object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			Save();
		}
		/// <summary>
		/// Persists the layout field by field, then the top-value settings and style conditions.
		/// Each write goes straight to the database, so an exception part way, such as a
		/// non-numeric field Name in ToInteger, leaves the earlier fields already saved.
		/// </summary>
		private void Save()
		{
			int i;
			System.Data.DataSet ds;
			DevExpress.XtraPivotGrid.PivotGridField fld = new DevExpress.XtraPivotGrid.PivotGridField();
			// Set when any field saves top values. After the loop, the level row's top-value
			// columns are reset only if it is still false.
			bool isComplete = false;
			fld = new DevExpress.XtraPivotGrid.PivotGridField();
			DevExpress.XtraPivotGrid.PivotGridStyleFormatCondition FormatCondition1 = default(DevExpress.XtraPivotGrid.PivotGridStyleFormatCondition);
			int j;
			string sSQLOb;
			// Row 0 of the main report table must exist, because the id is read before the
			// empty-grid check.
			string rptid = Conversions.ToString(dsRpt.Tables[tboRptMain].Rows[0]["RptId"]).Trim();
			if (PivotGridControl1.Fields.Count==0) {
				return;
			}
			else {
				for (j = 0; j <= PivotGridControl1.Fields.Count - 1; j++) {
					ds = new System.Data.DataSet();
					fld = PivotGridControl1.Fields[j];
					// Saved fields with no summary variation are written in full here. Fields with a
					// variation only update SummaryVariationType, and a field with no saved row gets
					// a new TempColumn row.
						// RptColId is the field's Name converted to an integer, so every pivot
						// field's Name must parse as a whole number. Quotes in the id and field
						// name are doubled so they stay inside the SQL string literal.
						sStr = "SELECT * FROM " + tboRptCol + " WHERE RptID = '" + rptid.Replace("'", "''") + "' AND DomainID = " + Constant.goSvr.DomainID + " and RptColId = " + Conversions.ToString(Conversions.ToInteger(fld.Name)) + " and smyfieldnm='" + fld.FieldName.Replace("'", "''") + "'";
						Constant.goCn.OpenRecordsetEditable(ds, sStr, Constant.mCn, tboRptCol);
						if (!(ds.Tables[0].Rows.Count == 0) && fld.SummaryVariation == DevExpress.Data.PivotGrid.PivotSummaryVariation.None) {
							ds.Tables[0].Rows[0]["IsPivot"] = true;
							// Areas are stored as 1 for row, 2 for column, 3 for filter and 4 for
							// data. Any other area leaves pivotArea as stored.
							if (fld.Area == DevExpress.XtraPivotGrid.PivotArea.RowArea) 
								ds.Tables[0].Rows[0]["pivotArea"] = 1;
							else if (fld.Area == DevExpress.XtraPivotGrid.PivotArea.ColumnArea) 
								ds.Tables[0].Rows[0]["pivotArea"] = 2;
							else if (fld.Area == DevExpress.XtraPivotGrid.PivotArea.FilterArea) 
								ds.Tables[0].Rows[0]["pivotArea"] = 3;
							else if (fld.Area == DevExpress.XtraPivotGrid.PivotArea.DataArea) 
								ds.Tables[0].Rows[0]["pivotArea"] = 4;
							
							// A caption of the form FieldName(SummaryType) marks a summarised
							// field and saves category 1 with its summary type. For example, field
							// Qty with Sum gives "Qty(Sum)".
							if (Operators.CompareString(fld.Caption, string.Format("{0}({1})", fld.FieldName, fld.SummaryType), false) == 0) {
								ds.Tables[0].Rows[0]["SummaryCatg"] = 1;
								ds.Tables[0].Rows[0]["SummaryType"] = fld.SummaryType;
							}
							// Five custom totals, as added by the multiple-total check, override
							// this with category 2. Otherwise a caption of any other form gives
							// category 0, and SummaryType keeps its stored value.
							if (fld.CustomTotals.Count == 5) 
								ds.Tables[0].Rows[0]["SummaryCatg"] = 2;
							else if (Operators.CompareString(fld.Caption, string.Format("{0}({1})", fld.FieldName, fld.SummaryType), false) != 0) 
								ds.Tables[0].Rows[0]["SummaryCatg"] = 0;
							ds.Tables[0].Rows[0]["GroupInterval"] = fld.GroupInterval;
							// Top values are written to row 0 of the report level table, so when
							// several fields have them, the last one processed is what stays.
							if (fld.TopValueCount > 0) {
								System.Data.DataSet dsTopVal = new System.Data.DataSet();
								string ssqlTopValue = "SELECT * FROM " + tborptlevel + " WHERE RptID = '" + rptid.Replace("'", "''") + "'";
								Constant.goCn.OpenRecordsetEditable(dsTopVal, ssqlTopValue, Constant.mCn, tborptlevel);
								dsTopVal.Tables["RptLevel"].Rows[0]["IsTopRows"] = true;
								dsTopVal.Tables["RptLevel"].Rows[0]["TopColumnId"] = Conversions.ToInteger(fld.Name);
								dsTopVal.Tables["RptLevel"].Rows[0]["TopRows"] = fld.TopValueCount;
								Constant.goCn.DSUpdate(dsTopVal, Constant.mCn, ssqlTopValue, tborptlevel);
								dsTopVal.Clear();
								isComplete = true;
							}
							// Saves visibility, the position within the area and a zero variation.
							// The field is then dropped from the available-fields combo, since it
							// is now stored as a pivot column.
							ds.Tables[0].Rows[0]["colvisible"] = fld.Visible;
							ds.Tables[0].Rows[0]["colorder"] = fld.AreaIndex;
							ds.Tables[0].Rows[0]["SummaryVariationType"] = 0;
							Constant.goCn.DSUpdate(ds, Constant.mCn, sStr, tboRptCol);
							ds.Clear();
							if (cboAvailableFields.Properties.Items.Contains(fld))
								cboAvailableFields.Properties.Items.Remove(fld);
						} else {
							// Reaching here means either the row exists and the field has a
							// variation, so only the variation is updated, or no row exists at
							// all.
							if (!(ds.Tables[0].Rows.Count == 0)) {
								ds.Tables[0].Rows[0]["SummaryVariationType"] = fld.SummaryVariation;
								Constant.goCn.DSUpdate(ds, Constant.mCn, sStr, tboRptCol);
								ds.Clear();
							}
							else {
								// sStr is repointed at rptcolumn so that DSUpdate writes the new
								// TempColumn row there.
								sStr = "select * from rptcolumn";
								DataRow newDr;
								newDr = dsPivotColumns.Tables["TempColumn"].NewRow();
								newDr["rptid"] = Constant.goSvr.RptId;
								newDr["rptLevelId"] = dsRpt.Tables[tborptlevel].Rows[0]["rptlevelid"];
								newDr["rptbandid"] = 1;
								newDr["rptcolid"] = Conversions.ToInteger(fld.Name);
								newDr["domainid"] = Constant.goSvr.DomainID;
								newDr["colname"] = fld.FieldName;
								newDr["colcaption"] = fld.Caption;
								newDr["Autofilldn"] = true;
								newDr["bestfit"] = false;
								newDr["fieldname"] = fld.FieldName;
								DataColumn foundColumn;
								// The column type comes from the .NET type of the same-named
								// column in dsleveldata, so the field name must exist there. Types
								// other than Decimal, String and DateTime leave the three type
								// columns unset.
								foundColumn = dsleveldata.Tables[0].Columns[fld.FieldName];
								if (Operators.CompareString(foundColumn.DataType.ToString(), "System.Decimal", false) == 0) {
									newDr["columntype"] = "N";
									newDr["smytype"] = "N";
									newDr["grpsmytype"] = "N";
								} else if (Operators.CompareString(foundColumn.DataType.ToString(), "System.String", false) == 0) {
									newDr["columntype"] = "C";
									newDr["smytype"] = "C";
									newDr["grpsmytype"] = "C";
								} else if (Operators.CompareString(foundColumn.DataType.ToString(), "System.DateTime", false) == 0) {
									newDr["columntype"] = "D";
									newDr["smytype"] = "D";
									newDr["grpsmytype"] = "D";
									newDr["smydisplayfmt"] = "dd/MM/yyyy";
									newDr["grpdisplayfmt"] = "dd/MM/yyyy";
								}
								newDr["HeaderStyle"] = 1;
								newDr["minwidth"] = 75;
								newDr["rcount"] = 0;
								newDr["ShowbtnMod"] = 0;
								newDr["sortorder"] = "N";
								newDr["style"] = 1;
								newDr["smyfieldnm"] = fld.FieldName;
								newDr["colvisible"] = true;
								newDr["width"] = 75;
								// For a new row, colorder takes the numeric Name rather than
								// AreaIndex, and PivotArea is the area's enum value plus one.
								newDr["colorder"] = fld.Name;
								newDr["grpfieldNm"] = fld.FieldName;
								newDr["ispivot"] = true;
								newDr["PivotArea"] = (int)fld.Area + 1;
								// New rows start with summary category 0, summary type -1, and no
								// variation or group interval.
								newDr["summarycatg"] = 0;
								newDr["summarytype"] = -1;
								newDr["SummaryVariationType"] = 0;
								newDr["GroupInterval"] = 0;
								newDr["IsDefault"] = "false";
								dsPivotColumns.Tables["TempColumn"].Rows.Add(newDr);
								Constant.goCn.DSUpdate(dsPivotColumns, Constant.mCn, sStr, "TempColumn");
								ds.Clear();
							}
						}
				}
				// The level row is reloaded after the loop. Its RptLevelID is also written into
				// every style condition below.
				System.Data.DataSet dsTopRows = new System.Data.DataSet();
				string sSQLLevel = "SELECT * FROM " + tborptlevel + " WHERE RptID = '" + rptid.Replace("'", "''") + "'";
				Constant.goCn.OpenRecordsetEditable(dsTopRows, sSQLLevel, Constant.mCn, tborptlevel);
				// When no field had top values, the level's top-row settings are cleared.
				if (!isComplete) {
					dsTopRows.Tables["RptLevel"].Rows[0]["IsTopRows"] = false;
					dsTopRows.Tables["RptLevel"].Rows[0]["TopColumnId"] = false;
					dsTopRows.Tables["RptLevel"].Rows[0]["TopRows"] = 0;
					Constant.goCn.DSUpdate(dsTopRows, Constant.mCn, sSQLLevel, tborptlevel);
				}
				// All stored style conditions for the report are deleted and then written again
				// from the grid, so the saved set mirrors the current one. fld is the last field
				// from the loop and only supplies the grid.
				sSQLOb = "delete from RptStyleConditions where rptID= '" + rptid.Replace("'", "''") + "'";
				Constant.goCn.dbCmd(sSQLOb, Constant.mCn);
				for (i = 0; i <= fld.PivotGrid.FormatConditions.Count - 1; i++) {
					FormatCondition1 = fld.PivotGrid.FormatConditions[i];
					string rptLevelID = Conversions.ToString(dsTopRows.Tables["RptLevel"].Rows[0]["RptLevelID"]);
					// RptColId is the condition's FieldName as an integer, and Value1 and Value2
					// go through ToSqlLiteral. The four ApplyTo flags are written as the text True
					// or False, and the colors as signed ARGB integers.
					sSQLOb = "insert into RptStyleConditions(RptId,RptColId, DomainID, RptLevelID,Condition,Value1,Value2,IsCell,IsGrandTotalCell,IsTotalCell,IsCustomTotalCell,BackColor,ForeColor) values('" + rptid.Replace("'", "''") + "'," + Conversions.ToString(Conversions.ToInteger(fld.PivotGrid.FormatConditions[i].FieldName)) + "," + Constant.goSvr.DomainID + ",'" + rptLevelID.Replace("'", "''") + "'," + Conversions.ToString((int)FormatCondition1.Condition) + "," + ToSqlLiteral(FormatCondition1.Value1) + "," + ToSqlLiteral(FormatCondition1.Value2) + ",'" + FormatCondition1.ApplyToCell + "','" + FormatCondition1.ApplyToGrandTotalCell + "','" + FormatCondition1.ApplyToTotalCell + "','" + FormatCondition1.ApplyToCustomTotalCell + "','" + FormatCondition1.Appearance.BackColor.ToArgb() + "','" + FormatCondition1.Appearance.ForeColor.ToArgb() + "')";
					Constant.goCn.dbCmd(sSQLOb, Constant.mCn);
				}
				dsTopRows.Clear();
				// The available-columns list is refilled once everything is saved.
				FillAvailableColumns();
			}
		}

		/// <summary>
		/// Turns a condition value into SQL text. Null or DBNull becomes NULL, anything that parses
		/// as a decimal under the invariant culture is written bare, and everything else is quoted
		/// with inner quotes doubled. For example, 12.5 gives 12.5, "1e3" gives 1000, "007" gives
		/// 7, and it's gives 'it''s'.
		/// </summary>
		private static string ToSqlLiteral(object value)
		{
			if (value == null || value == DBNull.Value)
				return "NULL";
			// Converting with the invariant culture keeps a dot as the decimal separator, so 2.5
			// still parses back as 2.5 on a machine that uses commas.
			string s = Convert.ToString(value, CultureInfo.InvariantCulture);
			decimal d;
			if (decimal.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, out d))
				return d.ToString(CultureInfo.InvariantCulture);
			return "'" + s.Replace("'", "''") + "'";
		}

		/// <summary>
		/// This item and the next two only show their dock panels; they do not hide them again.
		/// </summary>
		private void iToolbox_ItemClick(System.Object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			DockPanel6.Show();
		}
		
		private void iTaskList_ItemClick(System.Object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			DockPanel3.Show();
		}
		
		private void iFindResults_ItemClick(System.Object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			DockPanel4.Show();
		}
		
		/// <summary>
		/// Runs the same save as the layout button.
		/// </summary>
		private void iSaveAll_ItemClick(System.Object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			Save();
		}
		
		private void iPrint_ItemClick(System.Object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			if (PivotGridControl1 == null) {
				return;
			}
			PivotGridControl1.ShowPrintPreview();
		}
		
		private void iBarButtontoggleView_ItemClick(System.Object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			Cursor.Current = Cursors.WaitCursor;
			string sPath = null;
			// Which executable is launched depends on whether 1keyx.exe sits beside this program.
			// Both candidates are run from that same folder.
			if (System.IO.File.Exists(System.IO.Path.GetDirectoryName(Application.ExecutablePath) + "\\1keyx.exe"))
				sPath = "telledor.exe";
			else
				sPath = "ZallaVo.exe";
			// Arguments are passed as bracketed [Key=Value] pairs in one command line. A value
			// containing a bracket or space would change how it is read.
			// The viewer is started from this program's folder (a bare name is not looked up there under Mono).
			Interaction.Shell(System.IO.Path.Combine(System.IO.Path.GetDirectoryName(Application.ExecutablePath), sPath) + " " + "[BackEnd=9]" + "[Path=" + Constant.goSvr.dboSystem + "]" + "[ExSvrName=" + Constant.goSvr.ExSvrName + "]" + "[RptId=" + Constant.goSvr.RptId + "]" + "[UserName=" + Constant.goSvr.UserName + "]" + "[DomainId=" + Constant.goSvr.DomainID + "]" + "[instance=true]", AppWinStyle.MinimizedFocus);
		}

		/// <summary>
		/// The report is exported to a temporary .xls file named after the trimmed report id, and
		/// its path is handed to the e-mail form through SendMailFile. Any file left from an
		/// earlier run is deleted first.
		/// </summary>
		private void btnEmailExcel_ItemClick(System.Object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			string f = Tmppath + "tmp" + Constant.goSvr.RptId.Trim() + ".xls";
			if (System.IO.File.Exists(f))
				System.IO.File.Delete(f);
			ExportTo("Microsoft Excel Document", "Microsoft Excel|*.xls", "XLS", f, "Email");
			Constant.goSvr.SendMailFile = f;
			FrmEMail frm = new FrmEMail();
			frm.ShowDialog();
			// Deletion waits until ShowDialog returns, so the file stays in place while the e-mail
			// form is open.
			System.IO.File.Delete(f);
		}
	}
}
