/*
 * Handles toolbar clicks on the main form and fills its summary and comment panels for a report.
 * The two email handlers export the current view to a temporary text or HTML file named from the
 * report id, pass its path to the mail dialog through Constant.goSvr.SendMailFile, and delete the
 * file once the modal dialog closes. ShowSummary reads the active summary rows for a report and
 * looks up each row's stored query and data server in dsRpt. It runs that query, or loads an XML
 * file, and adds a "caption = first value" line through SummaryList. ShowComments lists active
 * comments in CommentOrder through CommentList, and both methods put their item counts in their
 * dock panel titles.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Data;
using System.IO;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using VB = Microsoft.VisualBasic;

namespace Cube
{
    public partial class frmMain : System.Windows.Forms.Form
    {

        #region Event Handlers

        private void btnEmailTEXT_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            string mailtext;
            // The id is appended straight after "tmp" in the temp folder, so id R01 gives the file
            // tmpR01.txt there, not a file inside a tmp folder.
            mailtext = string.Concat(Tmppath + "tmp" + Constant.goSvr.RptId.Trim(), ".txt");
            // An existing file of the same name is removed first, so the export writes a fresh
            // file instead of meeting one left by an earlier run.
            if (global::System.IO.File.Exists(mailtext))
            {
                global::System.IO.File.Delete(mailtext);
            }
            this.ExportTo("Text Document", "Text Files|*.txt", "TXT", mailtext, "Email");
            Constant.goSvr.SendMailFile = mailtext;
            // ShowDialog blocks until the mail form closes, so the delete on the next line runs
            // only after the mail form has finished with the file.
            new Cube.FrmEMail().ShowDialog();
            global::System.IO.File.Delete(mailtext);
        }

        private void btnEmailHTML_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            string mailhtml;
            // Same naming as the text export but ending in .htm, so id R01 gives tmpR01.htm in the
            // temp folder.
            mailhtml = string.Concat(Tmppath + "tmp" + Constant.goSvr.RptId.Trim(), ".htm");
            if (global::System.IO.File.Exists(mailhtml))
            {
                global::System.IO.File.Delete(mailhtml);
            }
            this.ExportTo("HTML Document", "HTML Documents|*.html", "HTML", mailhtml, "Email");
            Constant.goSvr.SendMailFile = mailhtml;
            new Cube.FrmEMail().ShowDialog();
            global::System.IO.File.Delete(mailhtml);
        }

        private void BarButtonItem2_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            // The skin is chosen by its position in the skin manager's list, so what this button
            // applies depends on that list's order. The next two handlers use positions 1 and 2 in
            // the same way.
            string name = DevExpress.Skins.SkinManager.Default.Skins[0].SkinName;
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(name);
            // PaintStyleName "Skin" makes the bars draw with the skin that was just set.
            barManager1.GetController().PaintStyleName = "Skin";
        }

        private void BarButtonItem3_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            string name = DevExpress.Skins.SkinManager.Default.Skins[1].SkinName;
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(name);
            barManager1.GetController().PaintStyleName = "Skin";
        }

        private void BarButtonItem4_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            string name = DevExpress.Skins.SkinManager.Default.Skins[2].SkinName;
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(name);
            barManager1.GetController().PaintStyleName = "Skin";
        }

        #endregion

        #region Main Method

        private void ShowSummary(string rptid)
        {
            int qcnt;
            DataSet dsQuery;
            DataSet mydb = new DataSet();
            dsQuery = new DataSet();
            string qry;
            string myqry;
            DataRow[] SvrRow;
            string l = "";
            DataRow[] QryRow;
            long row;
            // The report id has each single quote doubled so it stays inside the SQL string
            // literal, so O'Neil becomes O''Neil. A null id becomes an empty string.
            string[] strArray = new string[5];
            strArray[0] = "Select * from ";
            strArray[1] = this.tboRptMIS_Summary;
            strArray[2] = " where RptID = '";
            strArray[3] = (rptid ?? "").Replace("'", "''");
            strArray[4] = "' and IsActive = 1";
            myqry = string.Concat(strArray);
            // Results come from the main connection Constant.mCn into mydb, and only its first
            // table is read afterwards.
            Constant.goCn.OpenRecordsetEditable(mydb, myqry, Constant.mCn, this.tboRptMIS_Summary);
            if ((mydb.Tables[0].Rows.Count > 0))
            {
                // row holds the last index, so the loop runs once per row: a count of 3 gives qcnt
                // 0, 1 and 2.
                row = mydb.Tables[0].Rows.Count - 1;
                for (qcnt = 0; (qcnt <= row); qcnt += 1)
                {
                    // fromXml is reset for each summary row, so an XML load for one row does not
                    // skip the query for the next.
                    bool fromXml = false;
                    // qry starts as the trimmed caption plus " = ", and the query's first value is
                    // appended later, so caption Total with result 42 gives "Total = 42".
                    qry = (VB.Strings.Trim(Conversions.ToString(mydb.Tables[0].Rows[qcnt]["caption"])) + " = ");
                    // QryRow is the stored query matching this row's QueryID, and SvrRow is the
                    // data server that query names. Element 0 of each is used, so each lookup
                    // needs at least one match.
                    QryRow = this.dsRpt.Tables[this.tboQueryStore].Select("qi_id=" + Conversions.ToString(mydb.Tables[0].Rows[qcnt]["QueryID"]));
                    SvrRow = this.dsRpt.Tables[this.tboDataServer].Select("ServerID=" + Conversions.ToString(QryRow[0]["ServerID"]));
                    // The gate reads the first row of the report level table, not the current
                    // summary row. When its QueryID is null, nothing is loaded and the line is
                    // added with only the caption and " = ".
                    if (!Information.IsDBNull(this.dsRpt.Tables[this.tborptlevel].Rows[0]["QueryID"]))
                    {
                        // Backends 1 and 3 get a new OleDb connection set up with path, backend,
                        // user, password and server name. It is configured only when server name,
                        // user and password are all non-null.
                        if (((Conversions.ToByte(SvrRow[0]["ServerBackend"]) == 1) 
                                    | (Conversions.ToByte(SvrRow[0]["ServerBackend"]) == 3)))
                        {
                            this.contmp[0] = new System.Data.OleDb.OleDbConnection();
                            if ((!Information.IsDBNull(SvrRow[0]["DataServerName"]) 
                                        & (!Information.IsDBNull(SvrRow[0]["ServerUser"]) 
                                        & !Information.IsDBNull(SvrRow[0]["ServerPassword"]))))
                            {
                                Constant.goCn.SetConnectionProperties(ref this.contmp[0], VB.Strings.Trim(Conversions.ToString(SvrRow[0]["ServerPath"])), ((clsServer.svrServerName)(Conversions.ToByte(VB.Strings.Trim(Conversions.ToString(SvrRow[0]["ServerBackEnd"]))))), VB.Strings.Trim(Conversions.ToString(SvrRow[0]["ServerUser"])), VB.Strings.Trim(Conversions.ToString(SvrRow[0]["ServerPassword"])), VB.Strings.Trim(Conversions.ToString(SvrRow[0]["DataServerName"])), null);
                                
                            }
                        }
                        else
                        {
                            // Backend 6 reads the file at ServerPath as XML into dsQuery instead
                            // of running a query. If the file is missing, fromXml stays false and
                            // the query path below runs.
                            if ((Conversions.ToByte(SvrRow[0]["ServerBackend"]) == 6))
                            {
                                if (File.Exists(Conversions.ToString(SvrRow[0]["ServerPath"]).Trim()))
                                {
                                    dsQuery.ReadXml(Conversions.ToString(SvrRow[0]["ServerPath"]).Trim());
                                    fromXml = true;
                                }
                            }
                            else
                            {
                                string pwd;
                                // Backend 0 connects as user Admin. It uses the trimmed stored
                                // password only when the ServerPath column exists and a password
                                // is stored; otherwise pwd is empty and the second call is used.
                                if ((Conversions.ToByte(SvrRow[0]["ServerBackend"]) == 0))
                                {
                                    if (Constant.goCn.FieldFound(this.dsRpt.Tables[this.tboDataServer], "ServerPath"))
                                    {
                                        if (!Information.IsDBNull(SvrRow[0]["ServerPassword"]))
                                        {
                                            this.contmp[0] = new System.Data.OleDb.OleDbConnection();
                                            pwd = VB.Strings.Trim(Conversions.ToString(SvrRow[0]["ServerPassword"]));
                                        }
                                        else
                                        {
                                            pwd = "";
                                        }
                                    }
                                    else
                                    {
                                        pwd = "";
                                    }
                                    // The password is trimmed before the comparison, so a
                                    // whitespace-only password counts as empty.
                                    if ((Operators.CompareString(VB.Strings.Trim(pwd), "", false) != 0))
                                    {
                                        Constant.goCn.SetConnectionProperties(ref this.contmp[0], VB.Strings.Trim(Conversions.ToString(SvrRow[0]["ServerPath"])), ((clsServer.svrServerName)(Conversions.ToByte(VB.Strings.Trim(Conversions.ToString(SvrRow[0]["ServerBackEnd"])))))
                                                        , ("Admin"), (VB.Strings.Trim(pwd)), null, null);
                                        
                                    }
                                    else
                                    {
                                        Constant.goCn.SetConnectionProperties(ref this.contmp[0], VB.Strings.Trim(Conversions.ToString(SvrRow[0]["ServerPath"])), ((clsServer.svrServerName)(Conversions.ToByte(VB.Strings.Trim(Conversions.ToString(SvrRow[0]["ServerBackEnd"])))))
                                                        , ("Admin"), ("DB_PASSWORD_PLACEHOLDER"), null, null);
                                    }
                                }
                            }
                        }
                        // l is declared outside the loop, so a null qi_query reuses the previous
                        // row's query text, or an empty string on the first row.
                        if (!fromXml)
                        {
                            if (!Information.IsDBNull(QryRow[0]["qi_query"]))
                            {
                                l = VB.Strings.Trim(Conversions.ToString(QryRow[0]["qi_query"]));
                                this.LevelQry[0] = l;
                            }
                            Constant.goCn.OpenRecordsetEditable(dsQuery, l, this.contmp[0], "");
                            // hasdatapath is set once any query has been run, and nothing here
                            // sets it back.
                            this.hasdatapath = true;
                        }
                    }
                    // Only the first column of the first result row is appended. An empty or
                    // missing result leaves the line as "Caption = ".
                    if ((dsQuery.Tables.Count > 0) && (dsQuery.Tables[0].Rows.Count > 0))
                    {
                        qry = Conversions.ToString(Operators.ConcatenateObject(qry, dsQuery.Tables[0].Rows[0][0]));
                    }
                    // Clear empties the rows and Tables.Clear then drops the tables. The next
                    // row's ReadXml or query therefore starts from an empty DataSet, and the
                    // Tables.Count check sees only that row's load.
                    dsQuery.Clear();
                    this.SummaryList(qry);
                    dsQuery.Tables.Clear();
                }
            }
            mydb.Dispose();
            // The count covers every item in lstSummary, including any added before this call,
            // because the list is not cleared here.
            this.DockPanel4.Text = ("Summary - " + Conversions.ToString(this.lstSummary.Items.Count));
        }

        private void ShowComments(string rptid)
        {
            int ccnt;
            DataSet mydb = new DataSet();
            string myqry;
            long row;
            string[] strArray = new string[5];
            strArray[0] = "Select * from ";
            strArray[1] = this.tboRptComments;
            strArray[2] = " where RptID = '";
            strArray[3] = (rptid ?? "").Replace("'", "''");
            // Ordering by CommentOrder makes the running numbers assigned in CommentList follow
            // that order.
            strArray[4] = "' and IsActive = 1 Order By CommentOrder";
            myqry = string.Concat(strArray);
            Constant.goCn.OpenRecordsetEditable(mydb, myqry, Constant.mCn, this.tboRptComments);
            if ((mydb.Tables[0].Rows.Count > 0))
            {
                row = mydb.Tables[0].Rows.Count - 1;
                for (ccnt = 0; (ccnt <= row); ccnt += 1)
                {
                    this.CommentList(Conversions.ToString(mydb.Tables[0].Rows[ccnt]["Comments"]));
                }
            }
            mydb.Dispose();
            this.DockPanel3.Text = ("Comments - " + Conversions.ToString(this.listView1.Items.Count));
        }
        #endregion

        #region Sub Routines

        private void CommentList(string action)
        {
            string[] strArray = new string[2];
            // The number is taken as the count plus one before the add, so a list already holding
            // 2 items labels the new one "3".
            strArray[0] = Conversions.ToString((this.listView1.Items.Count + 1));
            strArray[1] = action;
            System.Windows.Forms.ListViewItem vi = new System.Windows.Forms.ListViewItem(strArray);
            this.listView1.Items.Add(vi);
        }

        private void SummaryList(string action)
        {
            // actioncounter rises once per summary line, separately from the list's own count.
            this.actioncounter += 1;
            string[] strArray = new string[2];
            strArray[0] = Conversions.ToString((this.lstSummary.Items.Count + 1));
            strArray[1] = action;
            System.Windows.Forms.ListViewItem vi = new System.Windows.Forms.ListViewItem(strArray);
            this.lstSummary.Items.Add(vi);
        }

        private void SetFieldCaption(DevExpress.XtraPivotGrid.PivotGridField field, string cap)
        {
            // The caption joins the given text with the summary type, so cap "Sales" with a Sum
            // field gives "Sales(Sum)".
            field.Caption = string.Format("{0}({1})", cap, field.SummaryType);
            // Count results get no format string so they show as plain numbers. Other summary
            // types reuse the field's value format.
            if (field.SummaryType == DevExpress.Data.PivotGrid.PivotSummaryType.Count)
            {
                field.CellFormat.FormatString = "";
            }
            else
            {
                field.CellFormat.FormatString = field.ValueFormat.FormatString;
            }
            // Columns are resized to fit only when data fields are laid out in the column area.
            if ((this.PivotGridControl1.OptionsDataField.Area == DevExpress.XtraPivotGrid.PivotDataArea.ColumnArea))
            {
                field.BestFit();
            }
        }

        private void SetFieldFont(DevExpress.XtraPivotGrid.PivotGridField field)
        {
            // The chosen field's header becomes bold and any other bold header goes back to
            // regular. Each font is rebuilt from the existing one, so family and size are kept.
            foreach (DevExpress.XtraPivotGrid.PivotGridField subject in this.PivotGridControl1.Fields)
            {
                if ((subject != field))
                {
                    if (subject.Appearance.Header.Font.Bold)
                    {
                        subject.Appearance.Header.Font = new System.Drawing.Font(subject.Appearance.Header.Font, System.Drawing.FontStyle.Regular);
                    }
                }
                else
                {
                    subject.Appearance.Header.Font = new System.Drawing.Font(subject.Appearance.Header.Font, System.Drawing.FontStyle.Bold);
                }
            }
        }

        private void barManager1_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            // Clicks on the two status items themselves are ignored. Any other item writes, for
            // example, "'Open' has been clicked" into iStatus2.
            if ((Operators.CompareString(e.Item.Name, "iStatus2", false) != 0))
            {
                if ((Operators.CompareString(e.Item.Name, "iStatus1", false) != 0))
                {
                    this.iStatus2.Caption = ("'" + (e.Item.Caption + "' has been clicked"));
                }
            }
        }

        private void ips_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            // The new paint style name comes from the clicked item's Description. Bar style
            // defaults and the default look and feel are reset after InitPaintStyle runs.
            this.barManager1.GetController().PaintStyleName = e.Item.Description;
            this.InitPaintStyle(e.Item);
            this.barManager1.GetController().ResetStyleDefaults();
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SetDefaultStyle();
        }

        #endregion

        private void biTabbedMDI_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            // Switching to tabbed MDI is handed to InitTabbedMDI, with nothing else done here.
            this.InitTabbedMDI();
            
        }

    }
}
