/*
 * Loads a saved pivot report when the form opens and lets the user export it. The load path
 * resolves the system table names, points Constant.mCn at the system database, reads the report
 * definition into dsRpt and dsColdata, and binds the first level's data to PivotGridControl1. It
 * then rebuilds the pivot fields, style conditions and picker combo boxes from the saved column
 * rows. The order of calls matters: CreateGrid opens the wait dialog dlg and fills the DataSets
 * that CreateReport reads, and CreateReport adds the fields that InitComboBoxes and
 * FillAvailableColumns read. EnableDisable runs after the lists are filled, and ExportTo serves
 * both the menu items and an export that Constant.goSvr requests at load.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using DevExpress.Data.PivotGrid;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraPivotGrid;

namespace Cube
{
	public partial class frmMain : System.Windows.Forms.Form
	{
		/// <summary>
		/// Names the system tables, opens the system database named by [Path=..], then loads the
		/// report and runs the same sequence as the refresh button.
		/// </summary>
		private void frmMain_Load(object sender, EventArgs e)
		{
			// Every query in CreateGrid and CreateReport builds its SQL from these resolved names,
			// so they must be set before CreateGrid runs.
			tboRptMain = Constant.goSvr.GetTableName(Constant.goSvr.dboSystem, "RptMain");
			tboRptBand = Constant.goSvr.GetTableName(Constant.goSvr.dboSystem, "RptBand");
			tboRptCol = Constant.goSvr.GetTableName(Constant.goSvr.dboSystem, "RptColumn");
			tborptlevel = Constant.goSvr.GetTableName(Constant.goSvr.dboSystem, "RptLevel");
			tboRptStyle = Constant.goSvr.GetTableName(Constant.goSvr.dboSystem, "RptStyles");
			tboDomainMast = Constant.goSvr.GetTableName(Constant.goSvr.dboSystem, "DomainMaster");
			tboRptStyleConditions = Constant.goSvr.GetTableName(Constant.goSvr.dboSystem, "RptStyleConditions");
			tboRptComments = Constant.goSvr.GetTableName(Constant.goSvr.dboSystem, "RptComments");
			tboRptMIS_Summary = Constant.goSvr.GetTableName(Constant.goSvr.dboSystem, "RptMIS_Summary");
			tboDataServer = Constant.goSvr.GetTableName(Constant.goSvr.dboSystem, "DataServer");
			tboRptPara = Constant.goSvr.GetTableName(Constant.goSvr.dboSystem, "RptPara");
			tboQueryStore = Constant.goSvr.GetTableName(Constant.goSvr.dboSystem, "query_info_master");
			// FillTable and CreateReport's schema query both use Constant.mCn, so the connection
			// must be configured before CreateGrid.
			Constant.goCn.SetConnectionProperties(ref Constant.mCn, Constant.goSvr.dboSystem, clsServer.svrServerName.svrSQLExpress, "Admin", "<password>", null, null);
			CreateGrid();
			// With no level rows, CreateGrid returns before loading or binding level data, and
			// CreateReport would fail on Rows[0]. Only the wait dialog opened in CreateGrid is
			// closed, and the form stays open with an empty grid.
			if (dsRpt.Tables[tborptlevel].Rows.Count == 0)
			{
				dlg.Close();
				return;
			}
			CreateReport();
			InitComboBoxes();
			// Assumes the header query returned at least one RptMain row; its trimmed RptId keys
			// both the comments and the summary.
			string rptid = Conversions.ToString(dsRpt.Tables[tboRptMain].Rows[0]["RptId"]).Trim();
			ShowComments(rptid);
			ShowSummary(rptid);
			// The dialog is closed only after comments and summary are loaded, so it covers the
			// whole load.
			dlg.Close();
			EnableDisable();
			// [FormatTyp][ExName] from Export Report: the cube is written to ExName as HTML (1),
			// Excel (2) or text (3) and the form closes; the pivot writes no XML, so 4 writes nothing.
			if (!string.IsNullOrEmpty(Constant.goSvr.FormatTyp) && !string.IsNullOrEmpty(Constant.goSvr.ExName))
			{
				// For example, FormatTyp "2" gives "XLS" and ExportToXls(ExName). Any other value
				// gives null, which matches no branch in ExportTo, yet the form still closes.
				string ext = Constant.goSvr.FormatTyp == "1" ? "HTML" : Constant.goSvr.FormatTyp == "2" ? "XLS" : Constant.goSvr.FormatTyp == "3" ? "TXT" : null;
				// Mode "Export" skips the save dialog, so the file goes straight to ExName.
				ExportTo(null, null, ext, Constant.goSvr.ExName, "Export");
				Close();
			}
		}

		/// <summary>Fills a table of ds from a query whose ? markers take the given values in order.</summary>
		private static void FillTable(DataSet ds, string sql, string table, params object[] values)
		{
			// OleDb parameters are positional and their names are ignored, so values must be
			// passed in the order of the ? markers. Table names cannot be parameters, which is why
			// callers concatenate them into sql.
			OleDbCommand cmd = new OleDbCommand(sql, Constant.mCn);
			foreach (object v in values)
				cmd.Parameters.AddWithValue("?", v);
			// Fill creates the named table in ds on first use and appends rows if the table
			// already exists.
			new OleDbDataAdapter(cmd).Fill(ds, table);
		}

		/// <summary>
		/// Reads the report definition (header, levels, stored queries, servers, domain, style
		/// conditions and columns) and binds the pivot grid to the first level's rows.
		/// </summary>
		private void CreateGrid()
		{
			// dlg is created here and closed by frmMain_Load on both its empty-level and normal
			// paths.
			dlg = new DevExpress.Utils.WaitDialogForm("Loading Report...", "telleDor Reporting");
			// DomainID is converted once and used as the second parameter of the report-scoped
			// queries and the only parameter of the domain-scoped ones.
			int domainId = Conversions.ToInteger(Constant.goSvr.DomainID);
			dsRpt = new DataSet();
			FillTable(dsRpt, "SELECT * FROM " + tboRptMain + " WHERE RptID = ? AND DomainID = ?", tboRptMain, Constant.goSvr.RptId, domainId);
			// Ordering by RptLevelId makes Rows[0], which every later step uses, the level with
			// the lowest id.
			FillTable(dsRpt, "SELECT * FROM " + tborptlevel + " WHERE RptID = ? AND DomainID = ? ORDER BY RptLevelId", tborptlevel, Constant.goSvr.RptId, domainId);
			// Stored queries, data servers and the domain row are read for the whole domain, not
			// just this report, so the level loaders can look them up.
			FillTable(dsRpt, "SELECT * FROM " + tboQueryStore + " WHERE DomainId = ?", tboQueryStore, domainId);
			FillTable(dsRpt, "SELECT * FROM " + tboDataServer + " WHERE DomainID = ?", tboDataServer, domainId);
			FillTable(dsRpt, "SELECT * FROM " + tboDomainMast + " WHERE DomainID = ?", tboDomainMast, domainId);
			FillTable(dsRpt, "SELECT * FROM " + tboRptStyleConditions + " WHERE RptId = ? AND DomainID = ? ORDER BY StyleId", tboRptStyleConditions, Constant.goSvr.RptId, domainId);
			dsColdata = new DataSet();
			// Columns go to a separate DataSet ordered by colorder. CreateReport copies only the
			// first level's rows into dsPivotColumns.
			FillTable(dsColdata, "SELECT * FROM " + tboRptCol + " WHERE RptId = ? AND DomainID = ? ORDER BY colorder", tboRptCol, Constant.goSvr.RptId, domainId);
			// When this returns, dsleveldata is not set and the grid stays unbound; frmMain_Load
			// checks the same condition.
			if (dsRpt.Tables[tborptlevel].Rows.Count == 0)
				return;
			// A level written by the report writer names a stored query (QueryID) on a data server;
			// older levels carry their own path, back end and query.
			dsleveldata = Information.IsDBNull(dsRpt.Tables[tborptlevel].Rows[0]["QueryID"]) ? FillingDataInDataSet(dsRpt) : FillingData(dsRpt);
			// The view wraps Tables[0] itself, so formula columns that CreateReport later adds to
			// that table are visible to the grid.
			PivotGridControl1.DataSource = new DataView(dsleveldata.Tables[0]);
		}

		/// <summary>
		/// Builds the pivot fields from the first level's columns marked IsPivot with an area,
		/// restoring their saved area, order, visibility, summary, totals, interval, variation
		/// and top values, then fills the field pickers.
		/// </summary>
		private void CreateReport()
		{
			// The id is trimmed because it is matched as a string in Select filters, where any
			// quote is doubled so the filter expression stays valid.
			string levelId = Conversions.ToString(dsRpt.Tables[tborptlevel].Rows[0]["RptLevelId"]).Trim();
			DataRow level = dsRpt.Tables[tborptlevel].Rows[0];
			dlg.Caption = "Creating Cube...";
			// Clone copies only the schema, so the table is created once and empty before level
			// rows are imported.
			if (!dsPivotColumns.Tables.Contains(tboRptCol))
				dsPivotColumns.Tables.Add(dsColdata.Tables[tboRptCol].Clone());
			if (!dsPivotColumns.Tables.Contains("TempColumn"))
				new OleDbDataAdapter("select * from rptcolumn where 1 = 0", Constant.mCn).Fill(dsPivotColumns, "TempColumn");
			// For example, levelId L1 gives the filter RptLevelId = 'L1'; ImportRow copies each
			// matching row with its values.
			foreach (DataRow dr in dsColdata.Tables[tboRptCol].Select("RptLevelId = '" + levelId.Replace("'", "''") + "'"))
				dsPivotColumns.Tables[tboRptCol].ImportRow(dr);

			// Field and format changes are batched until EndUpdate, so the grid recalculates once.
			PivotGridControl1.BeginUpdate();
			PivotGridField firstData = null;
			PivotGridField topField = null;
			foreach (DataRow dr in dsPivotColumns.Tables[tboRptCol].Rows)
			{
				// id keeps the largest RptColId seen, including its value before this loop; rows
				// 3, 7 and 5 with id 4 leave id at 7.
				id = Math.Max(id, Conversions.ToInteger(dr["RptColId"]));
				// A formula column that Save stored (IsDefault false, the formula as its name) is
				// computed again, as btnFormula_Click made it.
				if (object.Equals(dr["IsDefault"], false) && !dsleveldata.Tables[0].Columns.Contains(Strings.Trim(Conversions.ToString(dr["ColName"]))))
				{
					string type = Strings.Trim(Convert.ToString(dr["ColumnType"]));
					// The column is an expression column: ColName names it, smyfieldnm is its
					// expression, and type C gives string, D gives DateTime and any other type
					// gives decimal.
					dsleveldata.Tables[0].Columns.Add(Strings.Trim(Conversions.ToString(dr["ColName"])), type == "C" ? typeof(string) : type == "D" ? typeof(DateTime) : typeof(decimal), Strings.Trim(Conversions.ToString(dr["smyfieldnm"])));
				}
				// The stored area is one more than the PivotArea value, so 0 or less, or null,
				// means not in the cube. Such rows are skipped here but can still appear in
				// cboAvailableFields.
				if (Information.IsDBNull(dr["IsPivot"]) || !Conversions.ToBoolean(dr["IsPivot"]) || Information.IsDBNull(dr["PivotArea"]) || Conversions.ToInteger(dr["PivotArea"]) <= 0)
					continue;
				PivotGridField field = NewField(dr);
				// A field whose data column is absent from the level data is dropped rather than
				// added unbound.
				if (!dsleveldata.Tables[0].Columns.Contains(field.FieldName))
					continue;
				// For example, a stored PivotArea of 1 becomes PivotArea value 0.
				field.Area = (PivotArea)(Conversions.ToInteger(dr["PivotArea"]) - 1);
				if (!Information.IsDBNull(dr["colorder"]))
					field.AreaIndex = Conversions.ToInteger(dr["colorder"]);
				if (!Information.IsDBNull(dr["colvisible"]))
					field.Visible = Conversions.ToBoolean(dr["colvisible"]);
				string columnType = Strings.Trim(Conversions.ToString(dr["ColumnType"]));
				if (columnType == "D" && !Information.IsDBNull(dr["GroupInterval"]))
				{
					field.GroupInterval = (PivotGroupInterval)Conversions.ToInteger(dr["GroupInterval"]);
					if (field.GroupInterval != PivotGroupInterval.Default)
						field.Caption = string.Format(field.Caption + " ({0})", field.GroupInterval.ToString().Replace("Date", ""));
				}
				else if (columnType == "C" && !Information.IsDBNull(dr["width"]))
					field.Width = Conversions.ToInteger(dr["width"]);
				else if (columnType == "N")
				{
					// The format string is optional, but a numeric field always gets the Numeric
					// format type.
					if (!Information.IsDBNull(dr["DisplayFmt"]))
						field.CellFormat.FormatString = Strings.Trim(Conversions.ToString(dr["DisplayFmt"]));
					field.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
				}
				// SummaryCatg 1 restores a single summary type, 2 restores five custom totals, and
				// null or any other value keeps the defaults.
				int catg = Information.IsDBNull(dr["SummaryCatg"]) ? 0 : Conversions.ToInteger(dr["SummaryCatg"]);
				if (catg == 1 && !Information.IsDBNull(dr["SummaryType"]))
				{
					field.SummaryType = (PivotSummaryType)Conversions.ToInteger(dr["SummaryType"]);
					SetFieldCaption(field, field.Caption);
				}
				else if (catg == 2)
				{
					field.TotalsVisibility = PivotTotalsVisibility.CustomTotals;
					field.CustomTotals.Add(PivotSummaryType.Average);
					field.CustomTotals.Add(PivotSummaryType.Sum);
					field.CustomTotals.Add(PivotSummaryType.Max);
					field.CustomTotals.Add(PivotSummaryType.Min);
					// These five totals are what AddToPickers counts to decide whether the field
					// is offered for hiding or for adding multiple totals.
					field.CustomTotals.Add(PivotSummaryType.Count);
				}
				// The field is added before its conditions, so each condition refers to a field
				// that is already in the grid.
				PivotGridControl1.Fields.Add(field);
				// Conditions match on the numeric RptColId (the field's Name, unquoted) and on the
				// quoted level id.
				foreach (DataRow style in dsRpt.Tables[tboRptStyleConditions].Select("RptColId = " + field.Name + " AND RptLevelId = '" + levelId.Replace("'", "''") + "'"))
					PivotGridControl1.FormatConditions.Add(NewCondition(style, field));
				// The first data-area field in column order becomes the summary that top values
				// are sorted by.
				if (field.Area == PivotArea.DataArea && firstData == null)
					firstData = field;
				// The field whose RptColId equals the level's TopColumnId is chosen only when the
				// level has IsTopRows set.
				if (!Information.IsDBNull(level["IsTopRows"]) && Conversions.ToBoolean(level["IsTopRows"]) && !Information.IsDBNull(level["TopColumnId"]) && Conversions.ToInteger(level["TopColumnId"]) == Conversions.ToInteger(field.Name))
					topField = field;
				int variation = Information.IsDBNull(dr["SummaryVariationType"]) ? 0 : Conversions.ToInteger(dr["SummaryVariationType"]);
				if (variation != 0)
				{
					// A second field over the same data column shows the variation in the data
					// area. For data column Sales and variation name V, its caption is (Sales)V
					// Variation. It shares the primary field's Name, is not added to the pickers,
					// and is left out of lstFieldGroupList.
					PivotGridField field2 = NewField(dr);
					field2.Area = PivotArea.DataArea;
					field2.SummaryVariation = (PivotSummaryVariation)variation;
					field2.Caption = "(" + field2.FieldName + ")" + string.Format("{0} Variation", field2.SummaryVariation);
					PivotGridControl1.Fields.Add(field2);
				}
				AddToPickers(field, columnType);
			}
			// This runs after the loop because the first data field may come later in column order
			// than the top field. Sorting descending by that summary and keeping TopRows values
			// keeps the largest N.
			if (topField != null)
			{
				topField.SortBySummaryInfo.Field = firstData;
				topField.SortOrder = PivotSortOrder.Descending;
				topField.TopValueCount = Conversions.ToInteger(level["TopRows"]);
			}
			PivotGridControl1.EndUpdate();
			// Style info and the available list are built after EndUpdate, once the grid's fields
			// are final.
			ShowStyleInfo();
			FillAvailableColumns();
		}

		/// <summary>A field for one RptColumn row: Name is RptColId, FieldName the data column, Caption the column caption.</summary>
		private PivotGridField NewField(DataRow dr)
		{
			PivotGridField field = new PivotGridField();
			field.Name = Conversions.ToString(dr["RptColId"]);
			// smyfieldnm, when present, takes precedence over ColName as the data column name.
			field.FieldName = Information.IsDBNull(dr["smyfieldnm"]) ? Strings.Trim(Conversions.ToString(dr["ColName"])) : Strings.Trim(Conversions.ToString(dr["smyfieldnm"]));
			field.Caption = Information.IsDBNull(dr["ColCaption"]) ? field.FieldName : Strings.Trim(Conversions.ToString(dr["ColCaption"]));
			return field;
		}

		/// <summary>A style condition for one RptStyleConditions row as Save writes it: the condition as its number, colours as ARGB.</summary>
		private static PivotGridStyleFormatCondition NewCondition(DataRow dr, PivotGridField field)
		{
			PivotGridStyleFormatCondition condition = new PivotGridStyleFormatCondition();
			condition.Field = field;
			// The condition is stored as the integer value of FormatConditionEnum.
			condition.Condition = (DevExpress.XtraGrid.FormatConditionEnum)Conversions.ToInteger(dr["Condition"]);
			condition.Value1 = dr["Value1"];
			condition.Value2 = dr["Value2"];
			condition.ApplyToCell = Conversions.ToBoolean(dr["IsCell"]);
			condition.ApplyToGrandTotalCell = Conversions.ToBoolean(dr["IsGrandTotalCell"]);
			condition.ApplyToTotalCell = Conversions.ToBoolean(dr["IsTotalCell"]);
			condition.ApplyToCustomTotalCell = Conversions.ToBoolean(dr["IsCustomTotalCell"]);
			// Colours are stored as signed ARGB integers; for example, -1 gives opaque white.
			condition.Appearance.BackColor = System.Drawing.Color.FromArgb(Conversions.ToInteger(dr["BackColor"]));
			condition.Appearance.ForeColor = System.Drawing.Color.FromArgb(Conversions.ToInteger(dr["ForeColor"]));
			return condition;
		}

		/// <summary>Offers a field that is in the cube in the pickers of its area, as btnAddToCube_Click does.</summary>
		private void AddToPickers(PivotGridField field, string columnType)
		{
			// Every cube field goes into the remove-from-cube list. Resetting SelectedIndex to 0
			// after each add keeps the first item selected.
			cboAvailableFields1.Properties.Items.Add(new ImageComboBoxItem(field.ToString(), field, -1));
			cboAvailableFields1.SelectedIndex = 0;
			if (field.Area == PivotArea.DataArea)
			{
				// Style conditions are offered only for numeric fields in the data area.
				if (columnType == "N")
				{
					cboStyleCondition.Properties.Items.Add(new ImageComboBoxItem(field.ToString(), field, -1));
					cboStyleCondition.SelectedIndex = 0;
				}
				cboField.Properties.Items.Add(new ImageComboBoxItem(field.ToString(), field, -1));
				cboField.SelectedIndex = 0;
				cboFieldSortBy.Properties.Items.Add(new ImageComboBoxItem(field.ToString(), field, -1));
				cboFieldSortBy.SelectedIndex = 0;
				cboFieldForSummaryVariation.Properties.Items.Add(new ImageComboBoxItem(field.ToString(), field, -1));
				cboFieldForSummaryVariation.SelectedIndex = 0;
				cboBasedOn.Properties.Items.Add(new ImageComboBoxItem(field.ToString(), field, -1));
				cboBasedOn.SelectedIndex = 0;
			}
			else if (field.Area == PivotArea.RowArea || field.Area == PivotArea.ColumnArea)
			{
				if (field.Area == PivotArea.RowArea)
				{
					cboFieldSortFor.Properties.Items.Add(new ImageComboBoxItem(field.ToString(), field, -1));
					cboFieldSortFor.SelectedIndex = 0;
				}
				// A count of 5 means SummaryCatg 2 set the five custom totals, so the field is
				// offered for hiding them; otherwise it is offered for adding them.
				if (field.CustomTotals.Count == 5)
				{
					cboFieldHideMultipal.Properties.Items.Add(new ImageComboBoxItem(field.ToString(), field, -1));
					cboFieldHideMultipal.SelectedIndex = 0;
				}
				else
				{
					cboFieldMultipalTotal.Properties.Items.Add(new ImageComboBoxItem(field.ToString(), field, -1));
					cboFieldMultipalTotal.SelectedIndex = 0;
				}
				cboValueforthefield.Properties.Items.Add(new ImageComboBoxItem(field.ToString(), field, -1));
				cboValueforthefield.SelectedIndex = 0;
			}
			// Date and numeric pickers depend on column type only, whatever area the field is in.
			if (columnType == "D")
			{
				cboDateField.Properties.Items.Add(new ImageComboBoxItem(field.ToString(), field, -1));
				cboDateField.SelectedIndex = 0;
			}
			else if (columnType == "N")
			{
				cboFieldUnitConversion.Properties.Items.Add(new ImageComboBoxItem(field.ToString(), field, -1));
				cboFieldUnitConversion.SelectedIndex = 0;
			}
		}

		/// <summary>
		/// Lists in cboAvailableFields a new field for every column of the first level that is not
		/// in the cube and whose data column exists.
		/// </summary>
		private void FillAvailableColumns()
		{
			// Both lists are cleared first so the method can run again without duplicating items.
			cboAvailableFields.Properties.Items.Clear();
			dsNotPivotColumns.Clear();
			foreach (DataRow dr in dsPivotColumns.Tables[tboRptCol].Rows)
			{
				PivotGridField field = NewField(dr);
				bool inCube = false;
				// Matching is on Name (RptColId), so a variation copy also counts as being in the
				// cube.
				foreach (PivotGridField f in PivotGridControl1.Fields)
					if (f.Name == field.Name)
						inCube = true;
				// For example, a non-pivot column whose data column exists is listed, while a
				// column whose data column is missing is not.
				if (inCube || !dsleveldata.Tables[0].Columns.Contains(field.FieldName))
					continue;
				cboAvailableFields.Properties.Items.Add(new ImageComboBoxItem(field.ToString(), field, -1));
			}
			if (cboAvailableFields.Properties.Items.Count > 0)
				cboAvailableFields.SelectedIndex = 0;
		}

		/// <summary>Fills the fixed-value lists and the field-group list.</summary>
		private void InitComboBoxes()
		{
			cboArea.Properties.Items.Clear();
			// Item values are PivotArea integers, so readers cast them back to PivotArea.
			cboArea.Properties.Items.Add(new ImageComboBoxItem("Row Area", (int)PivotArea.RowArea, -1));
			cboArea.Properties.Items.Add(new ImageComboBoxItem("Column Area", (int)PivotArea.ColumnArea, -1));
			cboArea.Properties.Items.Add(new ImageComboBoxItem("Filter Area", (int)PivotArea.FilterArea, -1));
			cboArea.Properties.Items.Add(new ImageComboBoxItem("Data Area", (int)PivotArea.DataArea, -1));
			cboArea.SelectedIndex = 0;

			cboType.Properties.Items.Clear();
			foreach (string t in new string[] { "System.Decimal", "System.Int32", "System.Double", "System.String", "System.DateTime", "System.Boolean" })
				cboType.Properties.Items.Add(new ImageComboBoxItem(t.Substring(7), t, -1));
			cboType.SelectedIndex = 0;

			cboUnitConversion.Properties.Items.Clear();
			foreach (string u in new string[] { "decimal", "hundred", "thousand", "lakhs" })
				cboUnitConversion.Properties.Items.Add(new ImageComboBoxItem(u, u, -1));
			cboUnitConversion.SelectedIndex = 0;

			cboSummaryType.Properties.Items.Clear();
			// The Default item's value is a string, but the other items hold integer
			// PivotSummaryType values, so readers must handle both.
			cboSummaryType.Properties.Items.Add(new ImageComboBoxItem("Default", "Default", -1));
			foreach (PivotSummaryType t in new PivotSummaryType[] { PivotSummaryType.Sum, PivotSummaryType.Count, PivotSummaryType.Average, PivotSummaryType.Max, PivotSummaryType.Min, PivotSummaryType.StdDevp, PivotSummaryType.Var })
				cboSummaryType.Properties.Items.Add(new ImageComboBoxItem(t.ToString(), (int)t, -1));
			cboSummaryType.SelectedIndex = 0;

			cboSummaryVariationType.Properties.Items.Clear();
			// Enum.GetValues returns every value in ascending numeric order, so index 0 is the
			// lowest value.
			foreach (PivotSummaryVariation v in Enum.GetValues(typeof(PivotSummaryVariation)))
				cboSummaryVariationType.Properties.Items.Add(new ImageComboBoxItem(v.ToString(), (int)v, -1));
			cboSummaryVariationType.SelectedIndex = 0;

			cboGroupinterval.Properties.Items.Clear();
			foreach (PivotGroupInterval g in Enum.GetValues(typeof(PivotGroupInterval)))
				cboGroupinterval.Properties.Items.Add(new ImageComboBoxItem(g.ToString(), (int)g, -1));
			cboGroupinterval.SelectedIndex = 0;

			lstFieldGroupList.Items.Clear();
			// Variation fields and filter-area fields are left out; this must run after
			// CreateReport has added the fields.
			foreach (PivotGridField f in PivotGridControl1.Fields)
				if (f.SummaryVariation == PivotSummaryVariation.None && f.Area != PivotArea.FilterArea)
					lstFieldGroupList.Items.Add(new ImageListBoxItem(f));
		}

		/// <summary>Each button is enabled only while the lists it works on have items.</summary>
		private void EnableDisable()
		{
			btnAddToCube.Enabled = cboAvailableFields.Properties.Items.Count > 0;
			btnRemovefromCube.Enabled = cboAvailableFields1.Properties.Items.Count > 0;
			btnStyleConditions.Enabled = cboStyleCondition.Properties.Items.Count > 0;
			btnIntervalGrouping.Enabled = cboDateField.Properties.Items.Count > 0;
			btnRemoveGroup.Enabled = cboRemoveGroup.Properties.Items.Count > 0;
			btnSortbySummary.Enabled = cboFieldSortFor.Properties.Items.Count > 0 && cboFieldSortBy.Properties.Items.Count > 0;
			btnSummaryVariationType.Enabled = cboFieldForSummaryVariation.Properties.Items.Count > 0;
			btnSubmit.Enabled = cboField.Properties.Items.Count > 0;
			btnMultipalTotal.Enabled = cboFieldMultipalTotal.Properties.Items.Count > 0;
			btnHideMultipalTotal.Enabled = cboFieldHideMultipal.Properties.Items.Count > 0;
			btnShowTop.Enabled = cboValueforthefield.Properties.Items.Count > 0 && cboBasedOn.Properties.Items.Count > 0;
			btnUnitConversion.Enabled = cboFieldUnitConversion.Properties.Items.Count > 0;
			// A group needs at least two listed items.
			btnCreateGroup.Enabled = lstGroupList.Items.Count > 1;
			btnFormula.Enabled = Strings.Trim(txtbtnFormula.Text).Length > 0;
		}

		/// <summary>
		/// Writes the pivot grid in the format ext names (XLS, TXT, HTML, MHT, PDF or RTF): in "File"
		/// mode to the file chosen in a save dialog (nothing when it is cancelled), otherwise to fileName.
		/// </summary>
		private void ExportTo(string title, string filter, string ext, string fileName, string mode)
		{
			// In File mode, a cancelled dialog returns before anything is written; the suggested
			// file name is the trimmed RptId.
			if (mode == "File")
			{
				using (SaveFileDialog sfd = new SaveFileDialog())
				{
					sfd.Title = "Export To " + title;
					sfd.Filter = filter;
					sfd.FileName = Constant.goSvr.RptId.Trim();
					if (sfd.ShowDialog() != DialogResult.OK)
						return;
					fileName = sfd.FileName;
				}
			}
			// An ext that matches no branch, including null, writes nothing.
			if (ext == "MHT")
				PivotGridControl1.ExportToMht(fileName);
			else if (ext == "PDF")
				PivotGridControl1.ExportToPdf(fileName);
			else if (ext == "RTF")
				PivotGridControl1.ExportToRtf(fileName);
			else if (ext == "XLS")
				PivotGridControl1.ExportToXls(fileName);
			else if (ext == "TXT")
				PivotGridControl1.ExportToText(fileName);
			else if (ext == "HTML")
				PivotGridControl1.ExportToHtml(fileName);
		}

		/// <summary>
		/// Each menu handler passes a dialog title, a filter and an ext; the null file name is
		/// replaced by the file chosen in the dialog.
		/// </summary>
		private void iExportHTML_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			ExportTo("HTML Document", "HTML Documents|*.html", "HTML", null, "File");
		}

		private void iExportMHT_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			ExportTo("MHT Document", "MHT Documents|*.mht", "MHT", null, "File");
		}

		private void iExportPDF_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			ExportTo("PDF Document", "PDF Documents|*.pdf", "PDF", null, "File");
		}

		private void iExportExcel_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			ExportTo("Microsoft Excel Document", "Microsoft Excel|*.xls", "XLS", null, "File");
		}

		private void iExportRTF_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			ExportTo("RTF Document", "RTF Documents|*.rtf", "RTF", null, "File");
		}

		private void iExportText_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
		{
			ExportTo("Text Document", "Text Files|*.txt", "TXT", null, "File");
		}

		/// <summary>The paint-style menu shows the style chosen last.</summary>
		private void InitPaintStyle(DevExpress.XtraBars.BarItem item)
		{
			iPaintStyle.Caption = "Paint Style: " + item.Caption;
		}

		/// <summary>Turns tabbed MDI on and off.</summary>
		private void InitTabbedMDI()
		{
			// If MdiParent is null it is set to this form, which turns tabbed MDI on; otherwise it
			// is cleared, which turns it off.
			XtraTabbedMdiManager1.MdiParent = XtraTabbedMdiManager1.MdiParent == null ? this : null;
		}
	}
}
