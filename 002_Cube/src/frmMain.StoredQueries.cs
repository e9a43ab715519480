/*
 * Builds the data set behind a report from its stored level definitions. FillingData walks the
 * level table of dsrpt, finds each level's stored query and data server, sets up an OleDb
 * connection for the level and loads the query result into one DataSet under the level's id. Each
 * query text first goes through FormatQuery, which fills in date, parameter, item, Run_Cur and
 * row-limit values from Constant, shaped by the server's backend number. FindParentId scans the
 * same level table for the level that is its own parent. FillingData leaves the per-level
 * connections, final query texts and ids in the form fields contmp, LevelQry and strid for later
 * use.
 */
using System;
using System.Data;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;
using System.IO;
using System.Xml;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Cube
{
    public partial class frmMain : System.Windows.Forms.Form
    {
        /// <summary>
        /// Returns Query with its placeholder tokens replaced in a fixed order: sdate and edate,
        /// date parameters, string parameters, numeric parameters, NItem, Run_Cur and then the row
        /// limit. BackEnd picks how date values are written. Every replacement is plain text
        /// through Strings.Replace, which is case-sensitive by default and replaces every
        /// occurrence, so a token also matches inside a longer word. BackEnd defaults to 0 when a
        /// caller passes none.
        /// </summary>
        string FormatQuery(string Query, byte BackEnd = 0)
        {
            int t;
            object X;
            string a = "";
            string btmp = "";
            string ctmp = "";
            string c = "";
            string xtmp;
            int counter, loops, tempno, lquote;
            // A blank sdate leaves the token in place. For a set date d, BackEnd 0 writes #d#, 4
            // writes CtoD('d') and 1 writes 'd'. Any other backend number leaves sdate untouched.
            if (Strings.Trim(Constant.goSvr.sdate).Equals("") == false)
            {
                if (BackEnd == 0)
                    Query = Strings.Replace(Query, "sdate", "#" + Constant.goSvr.sdate + "#");
                else if (BackEnd == 4)
                    Query = Strings.Replace(Query, "sdate", "CtoD('" + Constant.goSvr.sdate + "')");
                else if (BackEnd == 1)
                    Query = Strings.Replace(Query, "sdate", "'" + Constant.goSvr.sdate + "'");
            }
            // edate gets the same three date forms as sdate. Because sdate is replaced first,
            // edate's value is not scanned for the sdate token.
            if (Strings.Trim(Constant.goSvr.EDate).Equals("") == false)
            {
                if (BackEnd == 0)
                    Query = Strings.Replace(Query, "edate", "#" + Constant.goSvr.EDate + "#");
                else if (BackEnd == 4)
                    Query = Strings.Replace(Query, "edate", "CtoD('" + Constant.goSvr.EDate + "')");
                else if (BackEnd == 1)
                    Query = Strings.Replace(Query, "edate", "'" + Constant.goSvr.EDate + "'");
            }
            if (Constant.goSvr.NC_CountD != 0 || Constant.goSvr.NC_CountD == 0)
            {
                // AppParaD holds the parameter names and AppParaValD holds their values at the
                // same index. The loop runs from 0 to AppNPCountD - 1, so a count of 0 runs no
                // pass.
                loops = Constant.AppNPCountD - 1;
                counter = 0;
                lquote = loops;
                for (tempno = counter; tempno <= lquote; tempno++)
                {
                    // Each trimmed name is replaced everywhere by its trimmed value in the
                    // backend's date form. For example, with BackEnd 4, a name pStart and a value
                    // v give CtoD('v').
                    if (BackEnd == 0)
                        Query = Strings.Replace(Query, Strings.Trim(Constant.AppParaD[tempno]), "#" + Strings.Trim(Constant.AppParaValD[tempno]) + "#");
                    else if (BackEnd == 4)
                        Query = Strings.Replace(Query, Strings.Trim(Constant.AppParaD[tempno]), "CtoD('" + Strings.Trim(Constant.AppParaValD[tempno]) + "')");
                    else if (BackEnd == 1)
                        Query = Strings.Replace(Query, Strings.Trim(Constant.AppParaD[tempno]), "'" + Strings.Trim(Constant.AppParaValD[tempno]) + "'");
                }
            }
            if (Constant.goSvr.NC_CountS != 0 || Constant.goSvr.NC_CountS == 0)
            {
                loops = Constant.AppNPCountS - 1;
                counter = 0;
                lquote = loops;
                for (tempno = counter; tempno <= lquote; tempno++)
                {
                    // A string placeholder is written as '{name}' with its quotes, and the quoted
                    // form is replaced as a whole. Single quotes in the value are doubled, so the
                    // value it's becomes 'it''s' in the query.
                    Query = Strings.Replace(Query, "'{" + Strings.Trim(Constant.AppParaS[tempno]) + "}'", "'" + Strings.Replace(Strings.Trim(Constant.AppParaValS[tempno]), "'", "''") + "'");
                }
            }
            if (Constant.goSvr.NC_CountN != 0 || Constant.goSvr.NC_CountN == 0)
            {
                loops = Constant.AppNPCountN - 1;
                counter = 0;
                lquote = loops;
                for (tempno = counter; tempno <= lquote; tempno++)
                {
                    // Numeric values go in without quotes. Names are replaced in array order, so a
                    // name that is part of a later name changes that later name's text first.
                    Query = Strings.Replace(Query, Strings.Trim(Constant.AppParaN[tempno]), Strings.Trim(Constant.AppParaValN[tempno]));
                }
            }
            // NItem is replaced by the raw goSvr.NItem text, with no quoting or trimming.
            if (Strings.Trim(Constant.goSvr.NItem).Equals("") == false)
                Query = Strings.Replace(Query, "NItem", Constant.goSvr.NItem);
            if (Strings.Trim(Constant.goSvr.Run_Cur).Equals("") == false)
            {
                // InStr with CompareMethod.Text ignores case when it tests whether the token is
                // present, and the replace then runs on the exact spelling given in that branch.
                if (Strings.InStr(Query, "Run_Cur", CompareMethod.Text) > 0)
                    Query = Strings.Replace(Query, "Run_Cur", Constant.goSvr.Run_Cur);
                else if (Strings.InStr(Query, "RUN_CUR", CompareMethod.Text) > 0)
                    Query = Strings.Replace(Query, "RUN_CUR", Constant.goSvr.Run_Cur);
                else if (Strings.InStr(Query, "run_cur", CompareMethod.Text) > 0)
                    Query = Strings.Replace(Query, "run_cur", Constant.goSvr.Run_Cur);
            }
            // The query is trimmed so the row-limit step below can treat the first word as
            // starting at position 1.
            Query = Strings.Trim(Query);
            if (Strings.Trim(Constant.goSvr.top).Equals("") == false)
            {
                string tofind;
                tofind = Strings.UCase("Top ");
                xtmp = Query;
                // InStr is 1-based and returns 0 when TOP followed by a space is not found in the
                // upper-cased query.
                t = Strings.InStr(Strings.UCase(xtmp), tofind, CompareMethod.Binary);
                if (t > 0)
                {
                    // This branch drops the keyword TOP and the count after it and puts goSvr.top
                    // in their place. For example, with SELECT TOP 10 a FROM x, t is 8 and a is
                    // SELECT. t then becomes 13, which lands on the 0 of 10. The next space ends
                    // the old count, so the result is SELECT, then goSvr.top, then a space and the
                    // rest, which begins with a space of its own.
                    a = xtmp.Substring(0, t - 1);
                    t = (t + Strings.Len(tofind) + 1);
                    btmp = Strings.Mid(xtmp, t);
                    X = Strings.InStr(Strings.UCase(btmp), " ", CompareMethod.Binary);
                    ctmp = Strings.Mid(btmp, Conversions.ToInteger(X));
                    c = a + Constant.goSvr.top + " " + ctmp;
                    Query = c;
                }
                else
                {
                    // Without a TOP keyword, goSvr.top is inserted after the first word. SELECT a
                    // FROM x gives X = 7, btmp = SELECT with its trailing space, and ctmp = " a
                    // FROM x". A query with no space gives X = 0, and Mid then gets a start of 0,
                    // which Strings.Mid rejects with an exception.
                    X = Strings.InStr(Strings.UCase(xtmp), " ", CompareMethod.Binary);
                    btmp = xtmp.Substring(0, Conversions.ToInteger(X));
                    ctmp = Strings.Mid(xtmp, Conversions.ToInteger(X));
                    c = btmp + Constant.goSvr.top + ctmp;
                    Query = c;
                }
            }
            return Query;
        }

        /// <summary>
        /// Returns the trimmed RptlevelId of the first level row whose RptlevelId equals its
        /// ParentLevelId after both are trimmed. Rows with a DBNull in either column are skipped.
        /// When no row matches, the result is an empty string.
        /// </summary>
        string FindParentId(DataSet ds)
        {
            string functionReturnValue = "";
            short i;
            for (i = 0; i <= ds.Tables[tborptlevel].Rows.Count - 1; i++)
            {
                // The single & evaluates both IsDBNull checks and does not short-circuit. With two
                // booleans the result is the same as with &&.
                if ((Information.IsDBNull(ds.Tables[tborptlevel].Rows[i]["RptlevelId"]) == false) & (Information.IsDBNull(ds.Tables[tborptlevel].Rows[i]["ParentLevelId"]) == false))
                {
                    if (Strings.Trim(Conversions.ToString(ds.Tables[tborptlevel].Rows[i]["RptlevelId"])).Equals(Strings.Trim(Conversions.ToString(ds.Tables[tborptlevel].Rows[i]["ParentlevelId"]))) == true)
                    {
                        functionReturnValue = Strings.Trim(Conversions.ToString(ds.Tables[tborptlevel].Rows[i]["RptlevelId"]));
                        break;
                    }
                }
            }

            return functionReturnValue;
        }

        /// <summary>
        /// Loads every report level into one new DataSet. For each level row it records the level
        /// id, finds the stored query by QueryID, finds the data server by DomainID and ServerID,
        /// and prepares contmp[i] according to ServerBackend. It then formats the query and passes
        /// it to OpenRecordsetEditable with strid[i] as the target name. A level with a null
        /// QueryID, or with no match in the query store, is skipped apart from its id.
        /// </summary>
        DataSet FillingData(DataSet dsrpt)
        {
            DataSet xds = new DataSet();
            short i = 0;
            DataRow[] rows;
            DataRow[] rrows;
            // Count - 1 + 1 equals the row count, so each level gets one slot in contmp, LevelQry
            // and strid. ConCnt keeps the last index. For example, three levels give arrays of
            // length 3 and a ConCnt of 2.
            contmp = new System.Data.OleDb.OleDbConnection[dsrpt.Tables[tborptlevel].Rows.Count - 1 + 1];
            LevelQry = new string[dsrpt.Tables[tborptlevel].Rows.Count - 1 + 1];
            strid = new string[dsrpt.Tables[tborptlevel].Rows.Count - 1 + 1];
            ConCnt = Conversions.ToShort((dsrpt.Tables[tborptlevel].Rows.Count - 1));
            dlg.Caption = "Loading Data...";
            string SQLtmp = "", ppwd;
            for (i = 0; i <= dsrpt.Tables[tborptlevel].Rows.Count - 1; i++)
            {
                // A level with a null RptLevelId leaves strid[i] null, and that null is the name
                // passed to OpenRecordsetEditable for the level.
                if (Information.IsDBNull(dsrpt.Tables[tborptlevel].Rows[i]["RptLevelId"]) == false)
                    strid[i] = Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[i]["RptLevelId"]));
                if (Information.IsDBNull(dsrpt.Tables[tborptlevel].Rows[i]["QueryID"]) == false)
                {
                    rrows = dsrpt.Tables[tboQueryStore].Select(Conversions.ToString("qi_id=" + dsrpt.Tables[tborptlevel].Rows[i]["QueryID"]));
                    if ((rrows.Length == 0) == false)
                    {
                        // The filter is built by joining the raw column values into the text, so
                        // DomainID and ServerID must be values the DataTable.Select expression can
                        // read as written.
                        rows = dsrpt.Tables[tboDataServer].Select(Conversions.ToString("DomainID=" + rrows[0]["DomainID"] + " AND ServerID = " + rrows[0]["ServerID"]));
                        if ((rows.Length == 0) == false)
                        {
                            // When ServerBackend is 1, the connection is configured only if
                            // ServerUser is present. A null ServerPassword is passed as an empty
                            // string, and dataServerName and DatabaseName are passed as well.
                            if (Conversions.ToByte(rows[0]["ServerBackend"]) == 1)
                            {
                                contmp[i] = new System.Data.OleDb.OleDbConnection();
                                if (Information.IsDBNull(rows[0]["ServerUser"]) == false)
                                {
                                    if (Information.IsDBNull(rows[0]["ServerPassword"]) == false)
                                        Constant.goCn.SetConnectionProperties(ref contmp[i], Strings.Trim(Conversions.ToString(rows[0]["ServerPath"])), (clsServer.svrServerName)Conversions.ToByte(Strings.Trim(Conversions.ToString(rows[0]["ServerBackEnd"]))), Strings.Trim(Conversions.ToString(rows[0]["ServerUser"])), Strings.Trim(Conversions.ToString(rows[0]["ServerPassword"])), Strings.Trim(Conversions.ToString(rows[0]["dataServerName"])), Strings.Trim(Conversions.ToString(rows[0]["DatabaseName"])));
                                    else
                                        Constant.goCn.SetConnectionProperties(ref contmp[i], Strings.Trim(Conversions.ToString(rows[0]["ServerPath"])), (clsServer.svrServerName)Conversions.ToByte(Strings.Trim(Conversions.ToString(rows[0]["ServerBackEnd"]))), Strings.Trim(Conversions.ToString(rows[0]["ServerUser"])), "", Strings.Trim(Conversions.ToString(rows[0]["dataServerName"])), Strings.Trim(Conversions.ToString(rows[0]["DatabaseName"])));
                                }
                            }
                            else if (Conversions.ToByte(rows[0]["ServerBackend"]) == 3)
                            {
                                // Backend 3 follows the same user and password rules as backend 1
                                // but passes null for the server name and the database name.
                                contmp[i] = new System.Data.OleDb.OleDbConnection();

                                if (Information.IsDBNull(rows[0]["ServerUser"]) == false)
                                {
                                    if (Information.IsDBNull(rows[0]["ServerPassword"]) == false)
                                        Constant.goCn.SetConnectionProperties(ref contmp[i], Strings.Trim(Conversions.ToString(rows[0]["ServerPath"])), (clsServer.svrServerName)Conversions.ToByte(Strings.Trim(Conversions.ToString(rows[0]["ServerBackEnd"]))), Strings.Trim(Conversions.ToString(rows[0]["ServerUser"])), Strings.Trim(Conversions.ToString(rows[0]["ServerPassword"])), null, null);
                                    else
                                        Constant.goCn.SetConnectionProperties(ref contmp[i], Strings.Trim(Conversions.ToString(rows[0]["ServerPath"])), (clsServer.svrServerName)Conversions.ToByte(Strings.Trim(Conversions.ToString(rows[0]["ServerBackEnd"]))), Strings.Trim(Conversions.ToString(rows[0]["ServerUser"])), "", null, null);
                                }
                            }
                            else if (Conversions.ToByte(rows[0]["ServerBackend"]) == 6)
                            {
                                // For backend 6 the whole DataSet comes from the XML file at
                                // ServerPath, and it is read only on the first level. When that
                                // file is missing, control falls through to the query step below.
                                if (i == 0)
                                {
                                    if (File.Exists(Conversions.ToString(rows[0]["ServerPath"]).Trim()) == true)
                                    {
                                        XmlReaderSettings settings = new XmlReaderSettings();
                                        // With DtdProcessing.Prohibit the reader throws on any
                                        // DTD, and a null XmlResolver means no external resources
                                        // are resolved while the file is read.
                                        settings.DtdProcessing = DtdProcessing.Prohibit;
                                        settings.XmlResolver = null;
                                        using (XmlReader reader = XmlReader.Create(Conversions.ToString(rows[0]["ServerPath"]).Trim(), settings))
                                        {
                                            xds.ReadXml(reader);
                                        }
                                        // continue skips the query step, so no recordset is opened
                                        // for a level whose data came from the XML file.
                                        continue;
                                    }
                                }
                                else
                                {
                                    // Later backend-6 levels add nothing of their own. On the last
                                    // level, CreateRelation is applied to the loaded DataSet and
                                    // the result is returned straight away, which skips the final
                                    // return.
                                    if (i == dsrpt.Tables[tborptlevel].Rows.Count - 1)
                                    {
                                        xds = CreateRelation(xds);
                                        return xds;
                                    }
                                    continue;
                                }
                            }
                            else if (Conversions.ToByte(rows[0]["ServerBackend"]) == 4)
                            {
                                contmp[i] = new System.Data.OleDb.OleDbConnection();
                                Constant.goCn.SetConnectionProperties(ref contmp[i], Strings.Trim(Conversions.ToString(rows[0]["ServerPath"])), (clsServer.svrServerName)Conversions.ToByte(Strings.Trim(Conversions.ToString(rows[0]["ServerBackEnd"]))), "Admin", "DB_PASSWORD_PLACEHOLDER", null, null);
                            }
                            else if (Conversions.ToByte(rows[0]["ServerBackend"]) == 8 || Conversions.ToByte(rows[0]["ServerBackend"]) == 9)
                            {
                                contmp[i] = new System.Data.OleDb.OleDbConnection();
                                Constant.goCn.SetConnectionProperties(ref contmp[i], Strings.Trim(Conversions.ToString(rows[0]["ServerPath"])), (clsServer.svrServerName)Conversions.ToByte(Strings.Trim(Conversions.ToString(rows[0]["ServerBackEnd"]))), "Admin", "DB_PASSWORD_PLACEHOLDER", null, null);
                            }
                            else if (Conversions.ToByte(rows[0]["ServerBackend"]) == 10)
                            {
                                // When ServerPassword exists as a column and is not null in this
                                // row, contmp[i] is created here and the trimmed password is used.
                                // Otherwise ppwd is empty and contmp[i] reaches
                                // SetConnectionProperties as null. The empty-password path uses
                                // the literal user and password in the call.
                                if (Constant.goCn.FieldFound(dsrpt.Tables[tboDataServer], "ServerPassword") == true)
                                {
                                    if (Information.IsDBNull(rows[0]["ServerPassword"]) == false)
                                    {
                                        contmp[i] = new System.Data.OleDb.OleDbConnection();
                                        ppwd = Strings.Trim(Conversions.ToString(rows[0]["ServerPassWord"]));
                                    }
                                    else
                                    {
                                        ppwd = "";
                                    }
                                }
                                else
                                {
                                    ppwd = "";
                                }

                                if (!Strings.Trim(ppwd).Equals(""))
                                    Constant.goCn.SetConnectionProperties(ref contmp[i], Strings.Trim(Conversions.ToString(rows[0]["ServerPath"])), (clsServer.svrServerName)Conversions.ToByte(Strings.Trim(Conversions.ToString(rows[0]["ServerBackEnd"]))), Strings.Trim(Conversions.ToString(rows[0]["ServerUser"])), ppwd, Strings.Trim(Conversions.ToString(rows[0]["DataServerName"])), null);
                                else
                                    Constant.goCn.SetConnectionProperties(ref contmp[i], Strings.Trim(Conversions.ToString(rows[0]["ServerPath"])), (clsServer.svrServerName)Conversions.ToByte(Strings.Trim(Conversions.ToString(rows[0]["ServerBackEnd"]))), "Admin", "DB_PASSWORD_PLACEHOLDER", Strings.Trim(Conversions.ToString(rows[0]["DataServerName"])), null);
                            }
                            else if (Conversions.ToByte(rows[0]["ServerBackend"]) == 0)
                            {
                                // Backend 0 uses the same password lookup as backend 10 but always
                                // passes the user Admin, and passes no server or database name.
                                if (Constant.goCn.FieldFound(dsrpt.Tables[tboDataServer], "ServerPassword") == true)
                                {
                                    if (Information.IsDBNull(rows[0]["ServerPassword"]) == false)
                                    {
                                        contmp[i] = new System.Data.OleDb.OleDbConnection();
                                        ppwd = Strings.Trim(Conversions.ToString(rows[0]["ServerPassWord"]));
                                    }
                                    else
                                    {
                                        ppwd = "";
                                    }
                                }
                                else
                                {
                                    ppwd = "";
                                }

                                if (!Strings.Trim(ppwd).Equals(""))
                                    Constant.goCn.SetConnectionProperties(ref contmp[i], Strings.Trim(Conversions.ToString(rows[0]["ServerPath"])), (clsServer.svrServerName)Conversions.ToByte(Strings.Trim(Conversions.ToString(rows[0]["ServerBackEnd"]))), "Admin", ppwd, null, null);
                                else
                                    Constant.goCn.SetConnectionProperties(ref contmp[i], Strings.Trim(Conversions.ToString(rows[0]["ServerPath"])), (clsServer.svrServerName)Conversions.ToByte(Strings.Trim(Conversions.ToString(rows[0]["ServerBackEnd"]))), "Admin", "DB_PASSWORD_PLACEHOLDER", null, null);
                            }
                        }

                        if (Information.IsDBNull(rrows[0]["qi_query"]) == false)
                        {
                            SQLtmp = Strings.Trim(Conversions.ToString(rrows[0]["qi_query"]));
                            // The server's backend number decides how FormatQuery writes dates.
                            // When no server row matched, 0 is used, so dates are written between
                            // # signs.
                            SQLtmp = FormatQuery(SQLtmp, rows.Length > 0 ? Conversions.ToByte(rows[0]["ServerBackend"]) : (byte)0);
                            LevelQry[i] = SQLtmp;
                        }
                        // The recordset is loaded under the level id into the shared DataSet. It
                        // uses contmp[i] as prepared above, which can still be null on paths where
                        // no connection object was created.
                        Constant.goCn.OpenRecordsetEditable(xds, SQLtmp, contmp[i], strid[i]);

                        // hasdatapath becomes true once any level has found its stored query, even
                        // if that level's load ran on no connection.
                        hasdatapath = true;
                    }
                }
            }
            return xds;
        }
    }
}
