/*
 * Loads the data for every level of a report definition into one DataSet and then links the loaded
 * tables with DataRelations. FillingDataInDataSet walks the rows of the level table in dsrpt. For
 * each level it opens an OleDb connection or reads an XML file, and fills a table named after that
 * level's RptLevelId. It also keeps each level's id and query in the form-level arrays strid and
 * LevelQry. CreateRelation then reads the form field dsRpt, matches each non-root level to its
 * parent through strid, and adds a relation built from key lists that KeyMaker splits. Because
 * KeyMaker reports its count through the shared field Keycnt, every key array must be sized right
 * after the call that produced it.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data;
using System.Data.OleDb;
using System.IO;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using DevExpress.XtraEditors;
using DevExpress.XtraBars;
using DevExpress.XtraNavBar;
using DevExpress.XtraPivotGrid;
using DevExpress.XtraPivotGrid.Data;
using DevExpress.Data;
using DevExpress.Utils;

namespace Cube
{
	public partial class frmMain : System.Windows.Forms.Form
	{

		#region Cube Code
		/// <summary>
		/// Takes one of two paths. With a global DataPath set, every level is read from that
		/// folder. Otherwise each level row picks its own source from LBackend. Either way the
		/// filled tables collect in dsdata, keyed by level id, and pass through CreateRelation
		/// before returning.
		/// </summary>
		private DataSet FillingDataInDataSet(DataSet dsrpt)
		{
            DataSet dsdata = new DataSet();
            bool bRetVal = false;
            short i = 0, j = 0;
            string strpwd = "", str = "";
            string[] strschema = new string[11];
            // The form-level arrays get one slot per level row, so index j always matches the row
            // index in the level table. ConCnt holds the last valid index; for example, 4 rows
            // give 3.
            contmp = new OleDbConnection[dsrpt.Tables[tborptlevel].Rows.Count];
            LevelQry = new string[(int)dsrpt.Tables[tborptlevel].Rows.Count ];
            strid = new string[(int)dsrpt.Tables[tborptlevel].Rows.Count ];
            ConCnt = Convert.ToInt16((int)dsrpt.Tables[tborptlevel].Rows.Count - 1);
			dlg.Caption = "Loading Data...";
            if (!string.IsNullOrEmpty(Constant.goSvr.DataPath))
            {
                // In this branch every row is read from the shared DataPath through the Vfp
                // backend, and LBackend and LQuery are not consulted.
                for (j = 0; j <= (short)(dsrpt.Tables[tborptlevel].Rows.Count - 1); j++)
                {
                    contmp[j] = new OleDbConnection();
                    if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dsrpt.Tables[tborptlevel].Rows[j]["RptLevelId"])))
                        strid[j] = Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["RptLevelId"]));
                    if (j == 0)
                    {
                        str = "Select * From ";
                    }
                    else
                    {
                        str = "";
                        // For a later level the table name is built from the index; for example, j
                        // = 3 gives "Select * From 003".
                        str = str + "00" + Conversions.ToString(j);
                        if (j > 9)
                            str = str + "0" + Conversions.ToString(j);
                        str = "Select * From " + str;
                    }
                    LevelQry[j] = str;
                    Constant.goCn.SetConnectionProperties(ref contmp[j], Constant.goSvr.DataPath, clsServer.svrServerName.svrVfp, "Admin", "<password>", null, null);
                    // The DataSet returned by OpenRecordsetConClose replaces dsdata on each pass,
                    // and the loaded table is named by strid[j].
                    dsdata = Constant.goCn.OpenRecordsetConClose(dsdata, str, contmp[j], (string)strid[j]);
                    bRetVal = true;
                    hasdatapath = true;
                }
            }
            else
            {
                // A row whose LBackend is DBNull falls through every branch below, so no
                // connection, query or table is made for it.
                for (j = 0; j <= (short)(dsrpt.Tables[tborptlevel].Rows.Count - 1); j++)
                {
                    if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dsrpt.Tables[tborptlevel].Rows[j]["RptLevelId"])))
                        strid[j] = Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["RptLevelId"]));
                    if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dsrpt.Tables[tborptlevel].Rows[j]["LBackend"])))
                    {
						// Backends 1 and 3 use the row's own server, user name and password. The
						// connection is configured only when all three are present; otherwise it
						// stays a new, unset connection.
						if ((Conversions.ToByte(dsrpt.Tables[tborptlevel].Rows[j]["LBackend"]) == 1) | (Conversions.ToByte(dsrpt.Tables[tborptlevel].Rows[j]["LBackend"]) == 3))
                        {
                            contmp[j] = new OleDbConnection();
                            if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dsrpt.Tables[tborptlevel].Rows[j]["LDataServerName"])) & !Information.IsDBNull(RuntimeHelpers.GetObjectValue(dsrpt.Tables[tborptlevel].Rows[j]["LUserName"])) & !Information.IsDBNull(RuntimeHelpers.GetObjectValue(dsrpt.Tables[tborptlevel].Rows[j]["LPassword"])))
                                Constant.goCn.SetConnectionProperties(ref contmp[j], Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LDataPath"])), (clsServer.svrServerName)Conversions.ToByte(Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LBackEnd"]))), Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LUserName"])), Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LPassword"])), Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LDataServerName"])), null);
                        }
						else if ((Conversions.ToByte(dsrpt.Tables[tborptlevel].Rows[j]["LBackend"]) == 6))
                        {
                            // Backend 6 reads a whole XML file from the first row's LDataPath into
                            // dsdata. Middle rows are skipped. On the last row, relations are
                            // built and the method returns at once, so that row's LQuery is never
                            // run.
                            if (j == 0)
                            {
                                if (System.IO.File.Exists(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LDataPath"]).Trim()))
                                {
                                    dsdata.ReadXml(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LDataPath"]).Trim());
                                    continue;
                                }
                            }
							else if (j == (short)(dsrpt.Tables[tborptlevel].Rows.Count - 1))
                            {
                                dsdata = CreateRelation(dsdata);
                                return dsdata;
                            }
                            else
                            {
                                continue;
                            }
                        }
                        else if ((Conversions.ToByte(dsrpt.Tables[tborptlevel].Rows[j]["LBackend"]) == 0))
                        {
                            // For backend 0 the password comes from LPassword only when that
                            // column exists and is not DBNull. In every other case strpwd is
                            // empty, which selects the default Admin credentials below.
                            if (Constant.goCn.FieldFound(dsrpt.Tables[tborptlevel], "LPassword"))
                            {
                                if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dsrpt.Tables[tborptlevel].Rows[j]["LPassword"])))
                                {
                                    contmp[j] = new OleDbConnection();
                                    strpwd = Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LPassWord"]));
                                }
                                else
                                {
                                    strpwd = "";
                                }
                            }
                            else
                            {
                                strpwd = "";
                            }
                            // When the UseCo_Path column exists and is true, the folder comes from
                            // dir_nm in the first row of the domain table rather than from the
                            // level's own LDataPath.
                            if (Constant.goCn.FieldFound(dsrpt.Tables[tborptlevel], "UseCo_Path"))
                            {
                                if (Conversions.ToBoolean(dsrpt.Tables[tborptlevel].Rows[j]["UseCo_Path"]))
                                {
                                    contmp[j] = new OleDbConnection();
                                    if (Strings.Trim(strpwd) != "")
                                        Constant.goCn.SetConnectionProperties(ref contmp[j], Strings.Trim(Conversions.ToString(dsrpt.Tables[tboDomainMast].Rows[0]["dir_nm"])), (clsServer.svrServerName)Conversions.ToByte(Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LBackEnd"]))), "Admin", strpwd, null, null);
                                    else
                                    {
                                        Constant.goCn.SetConnectionProperties(ref contmp[j], Strings.Trim(Conversions.ToString(dsrpt.Tables[tboDomainMast].Rows[0]["dir_nm"])), (clsServer.svrServerName)Conversions.ToByte(Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LBackEnd"]))), "Admin", "<password>", null, null);
                                    }
                                }
                                else
                                {
                                    contmp[j] = new OleDbConnection();
                                    if (Strings.Trim(strpwd) != "")
                                        Constant.goCn.SetConnectionProperties(ref contmp[j], Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LDataPath"])), (clsServer.svrServerName)Conversions.ToByte(Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LBackEnd"]))), "Admin", strpwd, null, null);
                                    else
                                    {
                                        Constant.goCn.SetConnectionProperties(ref contmp[j], Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LDataPath"])), (clsServer.svrServerName)Conversions.ToByte(Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LBackEnd"]))), "Admin", "<password>", null, null);
                                    }
                                }
                            }
                            else
                            {
                                contmp[j] = new OleDbConnection();
                                if (Strings.Trim(strpwd) != "")
                                    Constant.goCn.SetConnectionProperties(ref contmp[j], Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LDataPath"])), (clsServer.svrServerName)Conversions.ToByte(Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LBackEnd"]))), "Admin", strpwd, null, null);
                                else
                                {
                                    Constant.goCn.SetConnectionProperties(ref contmp[j], Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LDataPath"])), (clsServer.svrServerName)Conversions.ToByte(Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LBackEnd"]))), "Admin", "<password>", null, null);
                                }
                            }
                        }
                        else
                        {
                            // DataPath is null or empty here, so the IsNothing test passes only
                            // when it is an empty string. If DataPath is null and the UseCo_Path
                            // column exists, control reaches the last else and uses LDataPath.
                            if (!Information.IsNothing((object)Constant.goSvr.DataPath) && Constant.goCn.FieldFound(dsrpt.Tables[tborptlevel], "UseCo_Path"))
                            {
                                if (Conversions.ToBoolean(dsrpt.Tables[tborptlevel].Rows[j]["UseCo_Path"]))
                                {
                                    contmp[j] = new OleDbConnection();
                                    Constant.goCn.SetConnectionProperties(ref contmp[j], Strings.Trim(Conversions.ToString(dsrpt.Tables[tboDomainMast].Rows[0]["dir_nm"])), (clsServer.svrServerName)Conversions.ToByte(Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LBackEnd"]))), "Admin", "<password>", null, null);
                                }
                                else
                                {
                                    contmp[j] = new OleDbConnection();
                                    Constant.goCn.SetConnectionProperties(ref contmp[j], Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LDataPath"])), (clsServer.svrServerName)Conversions.ToByte(Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LBackEnd"]))), "Admin", "<password>", null, null);
                                }
                            }
                            else if (!Constant.goCn.FieldFound(dsrpt.Tables[tborptlevel], "UseCo_Path"))
                            {
                                contmp[j] = new OleDbConnection();
                                // This branch takes the folder from the first domain row, like the
                                // other branches.
                                Constant.goCn.SetConnectionProperties(ref contmp[j], Strings.Trim(Conversions.ToString(dsrpt.Tables[tboDomainMast].Rows[0]["dir_nm"])), (clsServer.svrServerName)Conversions.ToByte(Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LBackEnd"]))), "Admin", "<password>", null, null);
                            }
                            else
                            {
                                contmp[j] = new OleDbConnection();
                                Constant.goCn.SetConnectionProperties(ref contmp[j], Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LDataPath"])), (clsServer.svrServerName)Conversions.ToByte(Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["LBackEnd"]))), "Admin", "<password>", null, null);
                            }

                        }
                        // When LQuery is present, FormatQuery adapts it to the row's backend, and
                        // the result replaces str and is kept in LevelQry. With no LQuery, str is
                        // left as it was.
                        if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dsrpt.Tables[tborptlevel].Rows[j]["LQuery"])))
                        {
                            str = Strings.Trim(Conversions.ToString(dsrpt.Tables[tborptlevel].Rows[j]["Lquery"]));
                            str = this.FormatQuery(str, Conversions.ToByte(dsrpt.Tables[tborptlevel].Rows[j]["LBackend"]));
                            LevelQry[j] = str;
                        }

                        // The return value of OpenRecordsetEditable is not kept, so the level
                        // table reaches dsdata only through the DataSet that is passed in.
                        Constant.goCn.OpenRecordsetEditable(dsdata, str, contmp[j], (string)strid[j]);
                        hasdatapath = true;
                    }
                }
            }
            // Both branches share this exit, except for the early return on the last backend-6
            // row.
            dsdata = CreateRelation(dsdata);
            return dsdata;
		}
		/// <summary>
		/// Reads level definitions from the form field dsRpt rather than from a parameter. It
		/// expects dsdata to hold one table per level, named by strid, in the same row order as
		/// dsRpt. It returns dsdata with relations added. If anything throws, it shows the message
		/// in a box and returns a new, empty DataSet instead.
		/// </summary>
		private DataSet CreateRelation(DataSet dsdata)
		{

            bool bRetVal = default(bool);
            short k = default(short);
            DataSet dsnew = new DataSet();
            short i, I, j, l;
            // strPrnId is the id of the root level. That row gets no relation because it has no
            // parent table.
            string strPrnId = FindParentId(dsRpt);
            DataRelation dmm;
            string[] strschema = new string[11];
            // j counts relations from 1 and advances only when a relation is added. So rows 0 to
            // RelationCnt-1 of RelationNames are filled in order, with no gaps.
            j = 1;
			dlg.Caption= "Creating Relationship...";
			try
			{
				// RelationNames is sized n by n, but only columns 0 and 1 are written: the
				// relation name taken from LevelHead and the child level id.
				RelationNames = new string[dsRpt.Tables[tborptlevel].Rows.Count, dsRpt.Tables[tborptlevel].Rows.Count];
				for (I = 0; I <= (short)(dsRpt.Tables[tborptlevel].Rows.Count - 1); I++)
				{
					if (!(Strings.Trim(Conversions.ToString(dsRpt.Tables[tborptlevel].Rows[I]["RptLevelId"])) == strPrnId))
					{
						if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dsRpt.Tables[tborptlevel].Rows[I]["ParentLevelid"])))
						{
							// Finds the position k of the parent level in strid. bRetVal ends true
							// only if the loop breaks on a match, because each non-matching pass
							// resets it to false. For example, with ParentLevelid L1 and strid
							// {L2, L1, L3}, k becomes 1.
							for (i = 0; i <= (short)(dsRpt.Tables[tborptlevel].Rows.Count - 1); i++)
							{
								if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dsRpt.Tables[tborptlevel].Rows[I]["ParentLevelid"])))
								{
									if ((string)strid[i] == Strings.Trim(Conversions.ToString(dsRpt.Tables[tborptlevel].Rows[I]["ParentLevelid"])))
									{
										bRetVal = true;
										k = i;
										break;
									}
								}
								bRetVal = false;
							}
							if (bRetVal)
							{
								// Levels whose key columns are null or blank are skipped.
								if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dsRpt.Tables[tborptlevel].Rows[I]["ParentKeys"])) && !Information.IsDBNull(RuntimeHelpers.GetObjectValue(dsRpt.Tables[tborptlevel].Rows[I]["ChildKeys"])) && Strings.Trim(Conversions.ToString(dsRpt.Tables[tborptlevel].Rows[I]["ParentKeys"])) != "" && Strings.Trim(Conversions.ToString(dsRpt.Tables[tborptlevel].Rows[I]["ChildKeys"])) != "")
								{
									RelationNames[j - 1, 0] = Strings.Trim(Conversions.ToString(dsRpt.Tables[tborptlevel].Rows[I]["LevelHead"]));
									// KeyMaker sets Keycnt as a side effect, so arr must be sized
									// immediately after this call; the child-key call below resets
									// Keycnt for arr2.
									strschema = (string[])KeyMaker(Strings.Trim(Conversions.ToString(dsRpt.Tables[tborptlevel].Rows[I]["ParentKeys"])));
									var arr = new DataColumn[Keycnt - 1 + 1];
									for (l = 0; l <= (short)(Keycnt - 1); l++)
									{
										// Parent columns are looked up by name in the parent
										// level's table, and child columns in this level's table.
										// A name not in the table gives a null entry.
										arr[l] = dsdata.Tables[(string)strid[k]].Columns[strschema[l]];
									}
									strschema = (string[])KeyMaker(Strings.Trim(Conversions.ToString(dsRpt.Tables[tborptlevel].Rows[I]["ChildKeys"])));
									var arr2 = new DataColumn[Keycnt - 1 + 1];
									for (l = 0; l <= (short)(Keycnt - 1); l++)
									{
										arr2[l] = dsdata.Tables[strid[I]].Columns[strschema[l]];
									}
									RelationNames[j - 1, 1] = strid[I];
									// Passing false creates no unique or foreign-key constraints.
									// Parent key values need not be unique, and child rows need
									// not have a matching parent row.
									dmm = new DataRelation(RelationNames[j - 1, 0], arr, arr2, false);
									dsdata.Relations.Add(dmm);
									RelationCnt = j;
									j = (short)(j + 1);
								}
							}
						}
					}
				}
				// dsnew is set only after every relation is added. A failure part way through
				// therefore returns an empty DataSet, while any relations already added stay on
				// dsdata.
				dsnew = dsdata;
			}
			catch (System.Exception excep)
			{
                // The error is shown to the user and not rethrown, so the caller sees only the
                // empty result.
                Interaction.MsgBox(excep.Message + "Source=" + excep.Source, MsgBoxStyle.Critical, null);
			}
			return dsnew;
		}
		/// <summary>
		/// Splits a comma-separated key list into trimmed names held in an eleven-slot array. It
		/// stores the number of names found in the field Keycnt, which callers read after each
		/// call.
		/// </summary>
		private object KeyMaker(string ParentKey)
		{
			short startindex, cutlength;
			short ctr;
			// At most eleven keys fit, which means at most ten commas in the input.
			string[] schema = new string[11];
			startindex = 0;
			ctr = 0;
			Keycnt = 0;
			while (true)
			{
				// InStr is 1-based and returns 0 when no further comma exists, which ends the
				// loop. For x,y,z it returns 2 and then 4, giving x and y here and leaving z for
				// the tail step.
				cutlength = (short)Strings.InStr(startindex + 1, ParentKey, ",", CompareMethod.Text);
				if (!(cutlength > 0))
				{
					break;
				}
				// The length runs from just after the previous comma to just before this one. For
				// the comma at 4 with startindex 2, Mid takes 1 character starting at position 3.
				schema[ctr] = Strings.Mid(ParentKey, startindex + 1, cutlength - startindex - 1);
				schema[ctr] = Strings.Trim(schema[ctr]);
				Keycnt = (short)(Keycnt + 1);
				ctr = (short)(ctr + 1);
				startindex = cutlength;
			}
			// The last key is taken with no trailing comma, so a single-key string yields one key;
			// e.g. "a, b" gives "a" and "b" with Keycnt 2.
			schema[ctr] = Strings.Trim(Strings.Mid(ParentKey, startindex + 1));
			// An empty or comma-free string still counts as one key, so Keycnt is at least 1 on
			// return.
			Keycnt = (short)(Keycnt + 1);
			ctr = (short)(ctr + 1);
			return schema;
		}
		#endregion
	}
}
