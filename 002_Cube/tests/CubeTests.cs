/*
 * Drives the Cube main window end to end against the OneKey database on SQL Express. The
 * constructor points the shared Constant settings at that database, rebuilds a small sales table,
 * seeds two report definitions and opens a fresh frmMain; xUnit builds a new instance for each
 * test, so every test starts from reseeded rows and Dispose closes whichever window the test left
 * open. Tests reach private controls and event handlers by reflection through Get and Call, and
 * read computed pivot cells through Cell. They check saved layout with Db queries, and catch boxes
 * raised inside a handler with a WinForms Timer that polls Application.OpenForms. Some tests start
 * Cube.exe under mono or send real keystrokes through libX11/libXtst, so they need an X display.
 */
using System;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using DevExpress.Data.PivotGrid;
using DevExpress.XtraGrid;
using DevExpress.XtraPivotGrid;
using Xunit;
using ZallaVo;

namespace Cube.Tests
{
    /// <summary>
    /// Drives Cube's main window over a cube report seeded in OneKey: report CT0001 on table
    /// CubeTestSales, Region in rows, Amount in data, SaleDate in the filter area, Product available.
    /// </summary>
    public class CubeTests : IDisposable
    {
        /// <summary>
        /// Used for the temp export file name and the default name in the PDF dialog. The seed SQL
        /// and the Db queries write 'CT0001' literally, so changing this value means changing those
        /// strings as well.
        /// </summary>
        const string RptId = "CT0001";
        /// <summary>
        /// The window under test. Tests that reopen replace it, so Dispose always closes the latest
        /// window.
        /// </summary>
        frmMain form;

        public CubeTests()
        {
            // This is the same back-end code 9 that the seed rows store in LBackEnd and
            // ServerBackEnd and that the batch tests pass as [BackEnd=9].
            Constant.gSvr = 9;
            Constant.goCn = new clsCn();
            Constant.goSvr = new clsServer();
            Constant.goSvr.RptId = RptId;
            Constant.goSvr.DomainID = "1";
            Constant.goSvr.dboSystem = "OneKey";
            Constant.goSvr.ExSvrName = "localhost";
            Constant.goSvr.UserName = "Admin";
            // Constant.mCn is passed by ref so this call can fill in the shared connection used by
            // every later dbCmd and dbVal. It must run before the seed loop.
            Constant.goCn.SetConnectionProperties(ref Constant.mCn, "OneKey", clsServer.svrServerName.svrSQLExpress, "Admin", "<password>", null, null);
            // The statements run in order. The five CubeTestSales rows give North 10+20=30, South
            // 30+40=70 and West 5, 105 in all, which are the figures the tests assert. Each DELETE
            // precedes its INSERT, so a saved PivotArea, TopRows or style condition from an
            // earlier test is wiped. In the seed and the asserts, RptColumn.PivotArea is 1 row, 2
            // column, 3 filter, 4 data and 0 out of the cube. The doubled quotes around {Skip} are
            // SQL escapes for a quoted literal.
            foreach (var sql in new[]
            {
                "DROP TABLE IF EXISTS CubeTestSales",
                "CREATE TABLE CubeTestSales (Region VARCHAR(20), Product VARCHAR(20), SaleDate DATETIME, Amount DECIMAL(10,2))",
                "INSERT INTO CubeTestSales VALUES ('North','Apple','2023-01-10',10), ('North','Pear','2023-06-05',20), ('South','Apple','2024-02-01',30), ('South','Pear','2024-03-15',40), ('West','Apple','2024-07-20',5)",
                "DELETE FROM RptMain WHERE RptID = 'CT0001'",
                "DELETE FROM RptLevel WHERE RptID = 'CT0001'",
                "DELETE FROM RptColumn WHERE RptId = 'CT0001'",
                "DELETE FROM RptStyleConditions WHERE RptId = 'CT0001'",
                "INSERT INTO RptMain (RptID, DomainID, RptHead, RptType, IsPublic) VALUES ('CT0001', 1, 'Cube test', 1, 1)",
                "INSERT INTO RptLevel (RptID, RptLevelId, DomainID, RptLevelNm, LevelHead, LDataPath, LBackEnd, LQuery, IsTopRows, TopRows) VALUES ('CT0001', '000001', 1, 'Sales', 'Sales', 'OneKey', 9, 'SELECT Region, Product, SaleDate, Amount FROM CubeTestSales', 0, 0)",
                "INSERT INTO RptColumn (RptId, RptLevelId, RptColId, DomainID, ColName, ColCaption, FieldName, smyfieldnm, ColumnType, colvisible, colorder, width, IsPivot, PivotArea, SummaryCatg, SummaryType, SummaryVariationType, GroupInterval) VALUES " +
                "('CT0001','000001',1,1,'Region','Region','Region','Region','C',1,0,100,1,1,0,0,0,0), " +
                "('CT0001','000001',2,1,'Product','Product','Product','Product','C',1,1,100,0,0,0,0,0,0), " +
                "('CT0001','000001',3,1,'SaleDate','SaleDate','SaleDate','SaleDate','D',1,0,100,1,3,0,0,0,0), " +
                "('CT0001','000001',4,1,'Amount','Amount','Amount','Amount','N',1,0,100,1,4,0,0,0,0)",
                // CT0002, as the report writer makes it: its level names only a stored query on a
                // SQL Express (9) data server whose path is the database, with a {Skip} parameter.
                "DELETE FROM RptMain WHERE RptID = 'CT0002'",
                "DELETE FROM RptLevel WHERE RptID = 'CT0002'",
                "DELETE FROM RptColumn WHERE RptId = 'CT0002'",
                "DELETE FROM query_info_master WHERE qi_id = 9201",
                "DELETE FROM DataServer WHERE ServerID = 9201",
                "INSERT INTO DataServer (ServerID, ServerName, DomainID, ServerBackEnd, ServerPath) VALUES (9201, 'Cube test', 1, 9, 'OneKey')",
                "INSERT INTO query_info_master (qi_id, qi_name, qi_query, ServerId, DomainId) VALUES (9201, 'Sales', 'SELECT Region, Amount FROM CubeTestSales WHERE Region <> ''{Skip}''', 9201, 1)",
                "INSERT INTO RptMain (RptID, DomainID, RptHead, RptType, IsPublic) VALUES ('CT0002', 1, 'Cube query test', 1, 1)",
                "INSERT INTO RptLevel (RptID, RptLevelId, DomainID, RptLevelNm, QueryID) VALUES ('CT0002', '000001', 1, 'Sales', 9201)",
                "INSERT INTO RptColumn (RptId, RptLevelId, RptColId, DomainID, ColName, ColCaption, FieldName, smyfieldnm, ColumnType, colvisible, colorder, width, IsPivot, PivotArea) VALUES " +
                "('CT0002','000001',1,1,'Region','Region','Region','Region','C',1,0,100,1,1), ('CT0002','000001',2,1,'Amount','Amount','Amount','Amount','N',1,0,100,1,4)",
            })
                Constant.goCn.dbCmd(sql, Constant.mCn);
            // The window opens only after seeding, so its load reads the fresh report rows.
            form = Open();
        }

        public void Dispose()
        {
            // Close raises the form's closing events, and Dispose then releases its controls,
            // including the pivot that later tests replace.
            form.Close();
            form.Dispose();
        }

        /// <summary>
        /// Show plus one DoEvents lets the load handlers and the pivot's first layout run before a
        /// test reads Pivot.ViewInfo.
        /// </summary>
        static frmMain Open()
        {
            var f = new frmMain();
            f.Show();
            Application.DoEvents();
            return f;
        }

        /// <summary>
        /// Reads a private instance field by name. A misspelt name makes GetField return null and
        /// the call throw, and a wrong T fails the cast.
        /// </summary>
        static T Get<T>(object o, string name) =>
            (T)o.GetType().GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(o);

        /// <summary>
        /// Invokes a private handler with sender and e both null. It therefore suits only
        /// two-parameter handlers that do not read their arguments.
        /// </summary>
        static void Call(object o, string name) =>
            o.GetType().GetMethod(name, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(o, new object[] { null, null });

        /// <summary>
        /// Fetched fresh on each use, so after a test reopens the form it refers to the new
        /// window's control.
        /// </summary>
        PivotGridControl Pivot => Get<PivotGridControl>(form, "PivotGridControl1");

        /// <summary>The value shown at a row label (first column) under a column header.</summary>
        object Cell(string rowLabel, string header)
        {
            // The header index is found first and then used for the cell of the matching row. For
            // example, Cell("North", "Amount") reads 30 from the seeded data.
            var view = Pivot.ViewInfo;
            int col = view.Headers.IndexOf(header);
            // First throws when no row carries that label, so a missing region fails the test
            // rather than returning a default.
            var row = view.Rows.First(r => r.Texts[0] == rowLabel);
            return row.Cells[col].Value;
        }

        /// <summary>Save Layout; a "dbCmd Error" box it shows is closed and its title returned.</summary>
        string SaveLayout()
        {
            // Stays null unless an error box is seen, and the tests assert null to prove the save
            // raised no box.
            string error = null;
            // A Forms timer ticks on the UI thread only while messages are pumped, which here
            // means while a modal box shown inside the handler runs its own loop. It polls every
            // 200 ms.
            var timer = new Timer { Interval = 200 };
            timer.Tick += (s, e) =>
            {
                // Only a box with exactly this title counts. Closing it lets the blocked handler
                // return to the call below.
                var box = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.Text == "dbCmd Error");
                if (box != null) { error = box.Text; box.Close(); }
            };
            timer.Start();
            Call(form, "btnSaveLayout_ItemClick");
            // Stopping after the call keeps the timer from acting on a later test's windows.
            timer.Stop();
            return error;
        }

        /// <summary>
        /// Reads one value straight from the database to check what a handler saved, independent of
        /// what the window shows.
        /// </summary>
        static object Db(string sql) => Constant.goCn.dbVal(sql, Constant.mCn);

        [Fact]
        public void Load_ShowsEachRegionTotalAndTheGrandTotal()
        {
            // North is 10+20=30, South 30+40=70, West 5, and the grand total of all five rows is
            // 105.
            Assert.Equal(30m, Convert.ToDecimal(Cell("North", "Amount")));
            Assert.Equal(70m, Convert.ToDecimal(Cell("South", "Amount")));
            Assert.Equal(5m, Convert.ToDecimal(Cell("West", "Amount")));
            Assert.Equal(105m, Convert.ToDecimal(Cell("Grand Total", "Amount")));
        }

        [Fact]
        public void AddToCube_ProductInColumns_SplitsTheTotalsAndIsSaved()
        {
            // Product is the only seeded column with PivotArea 0, and the test first confirms it
            // is the field offered for adding.
            Assert.Equal("Product", Get<DevExpress.XtraEditors.ComboBoxEdit>(form, "cboAvailableFields").EditValue.ToString());
            // The combo holds the DevExpress enum value as an int. Below, the saved row shows
            // ColumnArea stored as 2.
            Get<DevExpress.XtraEditors.ComboBoxEdit>(form, "cboArea").EditValue = (int)PivotArea.ColumnArea;
            Call(form, "btnAddToCube_Click");
            // Once Product is in columns, North splits into Apple 10 and Pear 20, and its row
            // total stays 30.
            Assert.Equal(10m, Convert.ToDecimal(Cell("North", "Apple")));
            Assert.Equal(20m, Convert.ToDecimal(Cell("North", "Pear")));
            Assert.Equal(30m, Convert.ToDecimal(Cell("North", "Grand Total")));
            Assert.Equal(2, Convert.ToInt32(Db("SELECT PivotArea FROM RptColumn WHERE RptId = 'CT0001' AND RptColId = 2")));
        }

        [Fact]
        public void ShowTop_KeepsTheTwoLargestRegions()
        {
            // Top 2 by Amount keeps South 70 and North 30 and drops West 5. The expected order
            // South, North shows the kept rows sorted largest first.
            var region = Pivot.Fields.FieldByName("Region");
            Get<DevExpress.XtraEditors.ComboBoxEdit>(form, "cboValueforthefield").EditValue = region;
            Get<DevExpress.XtraEditors.ComboBoxEdit>(form, "cboBasedOn").EditValue = Pivot.Fields.FieldByName("Amount");
            Get<DevExpress.XtraEditors.SpinEdit>(form, "spinShowTop").EditValue = 2m;
            Call(form, "btnShowTop_Click");
            var labels = Pivot.ViewInfo.Rows.Select(r => r.Texts[0]).ToArray();
            Assert.Equal(new[] { "South", "North", "Grand Total" }, labels);
        }

        [Fact]
        public void ShowTop_CountTypedIntoTheSpin_KeepsTheTwoLargestRegions()
        {
            // The group is expanded so the spin is visible and can take keyboard focus.
            Get<DevExpress.XtraNavBar.NavBarGroup>(form, "TopValues").Expanded = true;
            var spin = Get<DevExpress.XtraEditors.SpinEdit>(form, "spinShowTop");
            // The window is activated and the spin focused so that the X key events land in the
            // spin.
            form.Activate();
            spin.Focus();
            Application.DoEvents();
            // Ctrl+A and 2 on the X display, as a user types them into the focused spin.
            XKeys("Control_L", "a");
            XKeys("2");
            // About one second of pumping, in 20 steps of 50 ms, lets the X events arrive and the
            // spin commit the typed 2 before the button reads it.
            for (int i = 0; i < 20; i++) { System.Threading.Thread.Sleep(50); Application.DoEvents(); }
            Get<DevExpress.XtraEditors.SimpleButton>(form, "btnShowTop").PerformClick();
            Assert.Equal(new[] { "South", "North", "Grand Total" }, Pivot.ViewInfo.Rows.Select(r => r.Texts[0]).ToArray());
        }

        [Fact]
        public void MovingRegionToColumns_ChangesTheTotalsAndThePickers()
        {
            // Region moves to the column area, which leaves no field in the row area. The
            // assertions below check that the sort picker empties and the sort button disables.
            Pivot.Fields.FieldByName("Region").Area = PivotArea.ColumnArea;
            // With Region in columns, North's total of 30 now sits in the Grand Total row under
            // the North header.
            Assert.Equal(30m, Convert.ToDecimal(Cell("Grand Total", "North")));
            Assert.Equal(105m, Convert.ToDecimal(Cell("Grand Total", "Grand Total")));
            Assert.Equal(0, Get<DevExpress.XtraEditors.ComboBoxEdit>(form, "cboFieldSortFor").Properties.Items.Count);
            Assert.False(Get<DevExpress.XtraEditors.SimpleButton>(form, "btnSortbySummary").Enabled);
        }

        [Fact]
        public void IntervalGrouping_GroupsSaleDateByYear()
        {
            // SaleDate is moved out of the filter area first so its year groups appear as column
            // headers.
            var date = Pivot.Fields.FieldByName("SaleDate");
            date.Area = PivotArea.ColumnArea;
            Get<DevExpress.XtraEditors.ComboBoxEdit>(form, "cboDateField").EditValue = date;
            Get<DevExpress.XtraEditors.ComboBoxEdit>(form, "cboGroupinterval").EditValue = (int)PivotGroupInterval.DateYear;
            Call(form, "btnIntervalGrouping_Click");
            Assert.Equal("SaleDate (Year)", date.Caption);
            // Grouped by year, 2023 holds only North's two rows (10+20=30), and 2024 holds South
            // 30+40 plus West 5, giving 75.
            Assert.Equal(30m, Convert.ToDecimal(Cell("North", "2023")));
            Assert.Equal(75m, Convert.ToDecimal(Cell("Grand Total", "2024")));
        }

        [Fact]
        public void SummaryType_SavedWithTheLayout_IsReadBack()
        {
            // Average is set, applied and saved, then the window is reopened so the result must
            // come from the stored layout. North averages (10+20)/2=15.
            Get<DevExpress.XtraEditors.ComboBoxEdit>(form, "cboField").EditValue = Pivot.Fields.FieldByName("Amount");
            Get<DevExpress.XtraEditors.ComboBoxEdit>(form, "cboSummaryType").EditValue = (int)PivotSummaryType.Average;
            Call(form, "btnSubmit_Click");
            Call(form, "btnSaveLayout_ItemClick");
            form.Close();
            form.Dispose();
            form = Open();
            var amount = Pivot.Fields.FieldByName("Amount");
            Assert.Equal(PivotSummaryType.Average, amount.SummaryType);
            Assert.Equal("Amount(Average)", amount.Caption);
            Assert.Equal(15m, Convert.ToDecimal(Cell("North", "Amount(Average)")));
        }

        [Fact]
        public void Refresh_RebuildsTheCubeWithoutDuplicates()
        {
            // A refresh must not stack duplicate fields. There are three, one for each seeded
            // column with IsPivot 1 (Region, SaleDate and Amount), and the grand total stays 105.
            Call(form, "btnRefresh_ItemClick");
            Assert.Equal(3, Pivot.Fields.Count);
            Assert.Equal(3, Get<DevExpress.XtraEditors.ComboBoxEdit>(form, "cboAvailableFields1").Properties.Items.Count);
            Assert.Equal(105m, Convert.ToDecimal(Cell("Grand Total", "Amount")));
        }

        [Fact]
        public void EmailText_ExportsThePivotAndMailsItAsAttachment()
        {
            // Captured inside the tick, because the export file is gone once sending finishes, as
            // the last assert checks.
            string exported = null;
            var mailDir = "/tmp/cube-mail-tests";
            // The test expects exactly one .eml in this directory after sending, so any left from
            // an earlier run is removed first.
            if (Directory.Exists(mailDir)) Directory.Delete(mailDir, true);
            var timer = new Timer { Interval = 200 };
            timer.Tick += (s, e) =>
            {
                // The timer waits for the mail form that the handler shows, then stops so the send
                // happens only once.
                var mail = Application.OpenForms.OfType<FrmEMail>().FirstOrDefault();
                if (mail == null) return;
                timer.Stop();
                // The export is read before Send is clicked. The tab in the later assert shows the
                // text export separates region and value with a tab.
                exported = File.ReadAllText(Path.GetTempPath() + "tmp" + RptId + ".txt");
                mail.Controls.Find("txtTo", false)[0].Text = "boss@localhost";
                ((Button)mail.Controls.Find("btnSend", false)[0]).PerformClick();
            };
            timer.Start();
            Call(form, "btnEmailTEXT_ItemClick");
            // North's row appears as its label, a tab and its total of 30.
            Assert.Contains("North\t30", exported);
            var eml = File.ReadAllText(Directory.GetFiles(mailDir, "*.eml").Single());
            Assert.Contains("boss@localhost", eml);
            Assert.Contains("tmp" + RptId + ".txt", eml);
            Assert.False(File.Exists(Path.GetTempPath() + "tmp" + RptId + ".txt"));
        }

        [Fact]
        public void RemoveFromCube_MarksTheColumnRemovedAndOffersItAgain()
        {
            // Removing Region leaves only the data field, so the grand total stays 105 while the
            // stored PivotArea for RptColId 1 becomes 0.
            var cbo = Get<DevExpress.XtraEditors.ComboBoxEdit>(form, "cboAvailableFields1");
            cbo.EditValue = Pivot.Fields.FieldByName("Region");
            Call(form, "btnRemovefromCube_Click");
            Assert.Null(Pivot.Fields.FieldByName("Region"));
            Assert.Equal(0, Convert.ToInt32(Db("SELECT PivotArea FROM RptColumn WHERE RptId = 'CT0001' AND RptColId = 1")));
            Assert.Equal(105m, Convert.ToDecimal(Cell("Grand Total", "Amount")));
        }

        [Fact]
        public void ExportPdf_WritesThePivotToTheChosenFile()
        {
            // File.Delete does nothing when the file is absent, so a missing file after the export
            // means the export did not write it.
            var file = Path.Combine(Path.GetTempPath(), "cube-export-test.pdf");
            File.Delete(file);
            var timer = new Timer { Interval = 200 };
            timer.Tick += (s, e) =>
            {
                // The save dialog is found by its title. Its controls are flattened because the
                // file-name combo and the buttons sit inside nested containers.
                var dialog = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.Text == "Export To PDF Document");
                if (dialog == null) return;
                timer.Stop();
                var all = dialog.Controls.Cast<Control>().SelectMany(Flatten).ToList();
                // The file-name combo is recognised by holding the report id as its default text,
                // which the test replaces with the full path.
                all.OfType<ComboBox>().First(c => c.Text == RptId).Text = file;
                // Button captions can carry an & mnemonic, so it is stripped before comparing.
                all.OfType<Button>().First(b => b.Text.Replace("&", "") == "Save").PerformClick();
            };
            timer.Start();
            Call(form, "iExportPDF_ItemClick");
            var pdf = File.ReadAllText(file);
            // The file must start with a PDF 1.4 header and hold North's total as a PDF text
            // string.
            Assert.StartsWith("%PDF-1.4", pdf);
            Assert.Contains("(North  30", pdf);
        }

        [Fact]
        public void Load_LevelWithOnlyAStoredQuery_ReadsItFromItsDataServer()
        {
            // CT0002 has only QueryID 9201, so the data must come from query_info_master through
            // DataServer 9201, whose path is OneKey.
            form.Close();
            form.Dispose();
            Constant.goSvr.RptId = "CT0002";
            form = Open();
            // With no Skip value given, South is 70 and the total is 105, so no seeded region is
            // excluded.
            Assert.Equal(70m, Convert.ToDecimal(Cell("South", "Amount")));
            Assert.Equal(105m, Convert.ToDecimal(Cell("Grand Total", "Amount")));
        }

        [Fact]
        public void ExportReport_StartedWithFormatTypAndExName_WritesTheFileWithTheParameterAndEnds()
        {
            var file = Path.Combine(Path.GetTempPath(), "cube-batch.html");
            File.Delete(file);
            var exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Cube.exe");
            // The whole bracketed list is one quoted argument. Skip=West fills the {Skip}
            // placeholder, and FormatTyp=1 with ExName makes Cube write the file and end without a
            // window.
            var args = "\"" + exe + "\" \"[BackEnd=9][Path=OneKey][ExSvrName=localhost][RptID=CT0002][UserName=Admin][DomainID=1][NC_CountS=1][NC_ParaS=Skip][Skip=West][FormatTyp=1][ExName=" + file + "]\"";
            using (var p = System.Diagnostics.Process.Start(new System.Diagnostics.ProcessStartInfo("mono", args) { UseShellExecute = false }))
            {
                // If Cube does not end within 60 s, the test fails and the finally block kills the
                // process so it does not outlive the run.
                try { Assert.True(p.WaitForExit(60000), "Cube did not end"); }
                finally { if (!p.HasExited) p.Kill(); }
            }
            var html = File.ReadAllText(file);
            // Totals are written with two decimals, and West must be absent because the query
            // excluded it.
            Assert.Contains("<td>North</td><td>30.00</td>", html);
            Assert.Contains("<td>South</td><td>70.00</td>", html);
            Assert.DoesNotContain("West", html);
        }

        [Fact]
        public void SaveLayout_TwoStyleConditionsOnOneField_AreSavedAsTwoRows()
        {
            // Two conditions on Amount (greater than 50 and greater than 10) must be saved as two
            // separate StyleId rows for RptColId 4, the Amount column.
            foreach (var value in new[] { 50m, 10m })
                Pivot.FormatConditions.Add(new PivotGridStyleFormatCondition { Field = Pivot.Fields.FieldByName("Amount"), Condition = FormatConditionEnum.Greater, Value1 = value });
            Assert.Null(SaveLayout());
            Assert.Equal(2, Convert.ToInt32(Db("SELECT COUNT(DISTINCT StyleId) FROM RptStyleConditions WHERE RptId = 'CT0001' AND RptColId = 4 AND IsCell = 1")));
        }

        [Fact]
        public void SaveLayout_TopValuesBesideAStyleCondition_SavesBoth()
        {
            // A top-values count on Region is stored in RptLevel.TopRows, and it must not crowd
            // out the one style condition saved beside it.
            Pivot.Fields.FieldByName("Region").TopValueCount = 2;
            Pivot.FormatConditions.Add(new PivotGridStyleFormatCondition { Field = Pivot.Fields.FieldByName("Amount"), Condition = FormatConditionEnum.Greater, Value1 = 50m });
            Assert.Null(SaveLayout());
            Assert.Equal(2, Convert.ToInt32(Db("SELECT TopRows FROM RptLevel WHERE RptID = 'CT0001'")));
            Assert.Equal(1, Convert.ToInt32(Db("SELECT COUNT(*) FROM RptStyleConditions WHERE RptId = 'CT0001'")));
        }

        [Fact]
        public void Reopen_ShowsTheSavedSummaryVariation()
        {
            // The variation is applied, saved and reopened, and the caption shows it was rebuilt
            // from the stored layout.
            Get<DevExpress.XtraEditors.ComboBoxEdit>(form, "cboFieldForSummaryVariation").EditValue = Pivot.Fields.FieldByName("Amount");
            Get<DevExpress.XtraEditors.ComboBoxEdit>(form, "cboSummaryVariationType").EditValue = (int)PivotSummaryVariation.Percent;
            Call(form, "btnSummaryVariationType_Click");
            Assert.Null(SaveLayout());
            form.Close();
            form.Dispose();
            form = Open();
            Assert.Contains(Pivot.Fields.Cast<PivotGridField>(), f => f.Caption == "(Amount)Percent Variation");
        }

        [Fact]
        public void MultipleTotals_TickedForTheChosenField_AddsItsFiveTotals()
        {
            // The check state is set first because the handler is invoked directly, without the
            // click that would normally change it.
            var region = Pivot.Fields.FieldByName("Region");
            Get<DevExpress.XtraEditors.ComboBoxEdit>(form, "cboFieldMultipalTotal").EditValue = region;
            Get<DevExpress.XtraBars.BarCheckItem>(form, "chkMultipalTotal").Checked = true;
            Call(form, "chkMultipalTotal_CheckedChanged");
            Assert.Equal(5, region.CustomTotals.Count);
        }

        [Fact]
        public void UnitConversion_PutsTheUnitInTheNumericFieldsCaption()
        {
            // The chosen unit appears upper-cased in the numeric field's caption.
            Get<DevExpress.XtraEditors.ComboBoxEdit>(form, "cboUnitConversion").EditValue = "lakhs";
            Call(form, "btnUnitConversion_Click");
            Assert.Equal("Amount In LAKHS", Pivot.Fields.FieldByName("Amount").Caption);
        }

        [Fact]
        public void UnitConversion_KeepsTheFractionsOfTheAmounts()
        {
            // An extra West row of 2.5 makes West 7.5. The window is reopened so the query loads
            // it, and in hundreds the cell reads 7.5/100=0.075, compared to six decimal places.
            Constant.goCn.dbCmd("INSERT INTO CubeTestSales VALUES ('West','Pear','2024-08-01',2.5)", Constant.mCn);
            form.Close();
            form.Dispose();
            form = Open();
            Get<DevExpress.XtraEditors.ComboBoxEdit>(form, "cboUnitConversion").EditValue = "hundred";
            Call(form, "btnUnitConversion_Click");
            Assert.Equal(0.075, Convert.ToDouble(Cell("West", "Amount In HUNDRED")), 6);
        }

        [Fact]
        public void Reopen_ShowsTheSavedStyleConditionAndFormulaColumn()
        {
            // The formula column Double is [Amount] * 2, so South's reopened value is 70*2=140.
            Get<DevExpress.XtraEditors.TextEdit>(form, "txtName").Text = "Double";
            Get<DevExpress.XtraEditors.ComboBoxEdit>(form, "cboType").EditValue = "System.Decimal";
            Get<DevExpress.XtraEditors.ButtonEdit>(form, "txtbtnFormula").Text = "[Amount] * 2";
            Call(form, "btnFormula_Click");
            // Amount greater than 50 matches only South (70), whose cell must come back yellow
            // after reopening.
            var condition = new PivotGridStyleFormatCondition { Field = Pivot.Fields.FieldByName("Amount"), Condition = FormatConditionEnum.Greater, Value1 = 50m };
            condition.Appearance.BackColor = Color.Yellow;
            Pivot.FormatConditions.Add(condition);
            Assert.Null(SaveLayout());
            form.Close();
            form.Dispose();
            form = Open();
            Assert.Equal(140m, Convert.ToDecimal(Cell("South", "Double")));
            var south = Pivot.ViewInfo.Rows.First(r => r.Texts[0] == "South").Cells[Pivot.ViewInfo.Headers.IndexOf("Amount")];
            // ARGB values are compared because Color equality also compares whether a colour is
            // named, and a colour read back as plain ARGB would not equal Color.Yellow.
            Assert.Equal(Color.Yellow.ToArgb(), south.Style.BackColor.ToArgb());
        }

        [Fact]
        public void ToggleToGridView_StartsZallaVoBesideCube()
        {
            // The in-process window is closed so the keystrokes below reach the separately started
            // Cube instead.
            form.Close();
            var exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Cube.exe");
            var viewerExe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ZallaVo.exe");
            // Started without FormatTyp or ExName, so Cube opens its window rather than exporting
            // and ending.
            using (var cube = Process.Start(new ProcessStartInfo("mono", "\"" + exe + "\" \"[BackEnd=9][Path=OneKey][ExSvrName=localhost][RptID=CT0002][UserName=Admin][DomainID=1]\"") { UseShellExecute = false }))
            {
                Process viewer = null;
                try
                {
                    // Alt+T (the item's "&Toggle To Grid View") once the window is up.
                    for (int i = 0; i < 60 && viewer == null; i++)
                    {
                        // Alt+T is sent once a second, up to 60 times, until a ZallaVo.exe process
                        // appears. Early presses made before the window is up are simply lost.
                        XKeys("Alt_L", "t");
                        System.Threading.Thread.Sleep(1000);
                        viewer = Process.GetProcesses().FirstOrDefault(p => Runs(p, viewerExe));
                    }
                    Assert.NotNull(viewer);
                    // The viewer must still be running 3 s later, which shows it started properly
                    // and did not end at once.
                    Assert.False(viewer.WaitForExit(3000), "the viewer ended");
                }
                finally
                {
                    // Both processes are killed whatever the outcome, so no window survives into
                    // the following tests.
                    if (viewer != null && !viewer.HasExited) viewer.Kill();
                    if (!cube.HasExited) cube.Kill();
                }
            }
        }

        /// <summary>
        /// An IntPtr.Zero name opens the display given by the DISPLAY environment variable.
        /// </summary>
        [DllImport("libX11.so.6")] static extern IntPtr XOpenDisplay(IntPtr name);
        [DllImport("libX11.so.6")] static extern int XCloseDisplay(IntPtr display);
        [DllImport("libX11.so.6")] static extern IntPtr XStringToKeysym(string name);
        [DllImport("libX11.so.6")] static extern int XKeysymToKeycode(IntPtr display, IntPtr keysym);
        /// <summary>
        /// A press or release is faked on the keyboard, with a delay of 0 so it is sent at once.
        /// </summary>
        [DllImport("libXtst.so.6")] static extern int XTestFakeKeyEvent(IntPtr display, int keycode, bool press, IntPtr delay);

        /// <summary>Whether a process runs the given program (its command line names it as one argument).</summary>
        static bool Runs(Process p, string exe)
        {
            // /proc/<pid>/cmdline separates arguments with NUL bytes, so the path followed by a
            // NUL matches a whole argument, as when mono runs the program. A process that has
            // ended before the read throws and counts as not running it.
            try { return File.ReadAllText("/proc/" + p.Id + "/cmdline").Contains(exe + "\0"); }
            catch (IOException) { return false; }
        }

        /// <summary>Presses keys together on the X display (e.g. Alt_L with t) and lets them go in reverse order.</summary>
        static void XKeys(params string[] keys)
        {
            // Each call opens its own display connection. Closing it at the end flushes the queued
            // fake key events to the server.
            var display = XOpenDisplay(IntPtr.Zero);
            var codes = keys.Select(k => XKeysymToKeycode(display, XStringToKeysym(k))).ToArray();
            foreach (var code in codes) XTestFakeKeyEvent(display, code, true, IntPtr.Zero);
            // Keys are released in reverse order, so ("Control_L", "a") gives Ctrl+A with the
            // modifier still held when "a" is released.
            foreach (var code in codes.Reverse()) XTestFakeKeyEvent(display, code, false, IntPtr.Zero);
            XCloseDisplay(display);
        }

        /// <summary>
        /// Depth-first with each parent listed before its children, so controls nested in panels
        /// are found by the PDF dialog search.
        /// </summary>
        static System.Collections.Generic.IEnumerable<Control> Flatten(Control c) =>
            new[] { c }.Concat(c.Controls.Cast<Control>().SelectMany(Flatten));
    }
}
