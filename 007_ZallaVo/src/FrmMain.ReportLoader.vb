Option Strict Off
Option Explicit On
Imports System.Data.OleDb

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ' The report's highest RptColId, set by CreateColumn.
    Private RptColId As Long

#Region " Report Loader "

    ''' <summary>
    ''' Names the system tables, opens the system connection and loads the styles the levels use.
    ''' </summary>
    Private Sub InitForm()
        ' Resolves each system table's name through goSvr before any query is built. Later SQL
        ' text, Select filters and DataSet table keys all use these variables, so this must run
        ' before CreatingGrid or FillingDataInDataSet.
        tboRptMain = goSvr.GetTableName(goSvr.dboSystem, "RptMain")
        tborptlevel = goSvr.GetTableName(goSvr.dboSystem, "RptLevel")
        tboRptBand = goSvr.GetTableName(goSvr.dboSystem, "RptBand")
        tboRptCol = goSvr.GetTableName(goSvr.dboSystem, "RptColumn")
        tboRptStyle = goSvr.GetTableName(goSvr.dboSystem, "RptStyle")
        tboRptComments = goSvr.GetTableName(goSvr.dboSystem, "RptComments")
        tboRptMIS_Summary = goSvr.GetTableName(goSvr.dboSystem, "RptMIS_Summary")
        tboDataServer = goSvr.GetTableName(goSvr.dboSystem, "DataServer")
        tboQueryStore = goSvr.GetTableName(goSvr.dboSystem, "query_info_master")
        tboUserRights = goSvr.GetTableName(goSvr.dboSystem, "RptURights")
        tboDomainMaster = goSvr.GetTableName(goSvr.dboSystem, "DomainMaster")

        ' Points mCn at the system database. GetTables and every later system query in this form
        ' use this connection, so it has to be set first.
        goCn.SetConnectionProperties(mCn, goSvr.dboSystem, gSvr)
        ConnTbl = GetTables(mCn)
        ' Styles are loaded here, before any level is built, so CreateLevel can apply them to the
        ' levels.
        StyleEditor()
        InitSkins()
        InitFormat()
    End Sub

    ''' <summary>
    ''' Loads the report header of goSvr.RptId and builds its levels in the grid.
    ''' </summary>
    Private Sub CreatingGrid()
        ' ChkSingleUser sets singleUser. When it is set, nothing is read and the grid stays as it
        ' was.
        ChkSingleUser()
        If singleUser Then Exit Sub

        ' OleDb binds "?" by position, so the two AddWithValue calls must stay in the same order
        ' as RptId and DomainID in the text.
        Dim cmd As New OleDbCommand("Select * From " & tboRptMain & " Where RptId = ? And DomainID = ?", mCn)
        cmd.Parameters.AddWithValue("@RptId", goSvr.RptId)
        cmd.Parameters.AddWithValue("@DomainID", goSvr.DomainID)
        Dim da As New OleDbDataAdapter(cmd)
        ' Fill appends to any table already named tboRptMain in dsRpt. RefreshGrid replaces dsRpt
        ' first so that rows are not doubled.
        da.Fill(dsRpt, tboRptMain)
        ' The printed page header shows the company and the report's title.
        RptCoName = goSvr.CompanyName
        ' Appending "" turns a DBNull RptHead into an empty string. With no matching row,
        ' reporthead keeps its earlier value.
        If dsRpt.Tables(tboRptMain).Rows.Count > 0 Then reporthead = dsRpt.Tables(tboRptMain).Rows(0)("RptHead") & ""

        CreateLevel(goSvr.RptId)
    End Sub

    ''' <summary>
    ''' Reloads the report of goSvr.RptId from the database into a fresh grid.
    ''' </summary>
    Private Sub RefreshGrid()
        ' Clears the old level definitions so the rebuilt levels are not added beside them.
        MyGrid.LevelDefaults.Clear()
        ' Both data sets are replaced rather than cleared, so the next Fill calls start from empty
        ' tables.
        dsRpt = New DataSet
        dsleveldata = New DataSet
        StyleEditor()
        CreatingGrid()
        ' Formula columns are added only after CreatingGrid has rebuilt the columns they sit
        ' beside.
        AddFormulaColumn()
    End Sub

    ''' <summary>
    ''' The id of the top level: the level row whose RptLevelId equals its own ParentLevelId.
    ''' </summary>
    Private Function FindParentId(ByVal ds As DataSet) As String
        Dim i As Short
        ' Returns "" when no row refers to itself, or when the level table is empty.
        FindParentId = ""
        For i = 0 To ds.Tables(tborptlevel).Rows.Count - 1
            If Not IsDBNull(ds.Tables(tborptlevel).Rows(i)("RptlevelId")) And Not IsDBNull(ds.Tables(tborptlevel).Rows(i)("ParentLevelId")) Then
                ' Both ids are trimmed, so padded values such as "L1 " still match "L1". The first
                ' matching row wins.
                If Trim(ds.Tables(tborptlevel).Rows(i)("RptlevelId")) = Trim(ds.Tables(tborptlevel).Rows(i)("ParentlevelId")) Then
                    FindParentId = Trim(ds.Tables(tborptlevel).Rows(i)("RptlevelId"))
                    Exit For
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Splits a comma list of key columns into up to 11 names and sets Keycnt to their number.
    ''' </summary>
    Private Function KeyMaker(ByVal ParentKey As String) As String()
        Dim startindex, cutlength As Short
        Dim ctr As Short
        ' The array has 11 slots, indexes 0 to 10. Unused slots stay Nothing.
        Dim schema(10) As String
        startindex = 0
        ctr = 0
        Keycnt = 0
        ' Each pass cuts the text between the previous comma and the next one. For "A, B,C" the
        ' commas are at 2 and 5, which gives "A" and then "B" after Trim.
        Do
            cutlength = InStr(startindex + 1, ParentKey, ",", CompareMethod.Text)
            If Not cutlength > 0 Then Exit Do
            schema(ctr) = Trim(Mid(ParentKey, startindex + 1, cutlength - startindex - 1))
            Keycnt = Keycnt + 1
            ctr = ctr + 1
            startindex = cutlength
        Loop
        ' The text after the last comma becomes the final name, "C" in the example, so Keycnt is
        ' 3. An input with no comma gives a single name and Keycnt 1.
        schema(ctr) = Trim(Mid(ParentKey, startindex + 1))
        Keycnt = Keycnt + 1
        Return schema
    End Function

    ''' <summary>
    ''' Runs each level's stored query on its data server into a table named by its RptLevelId,
    ''' then relates the tables.
    ''' </summary>
    Private Function FillingDataInDataSet(ByVal dsrpt As DataSet) As DataSet
        Dim xds As New DataSet
        Dim i As Short
        Dim rows() As DataRow
        Dim rrows() As DataRow
        Dim SQLtmp As String = ""
        Dim ppwd As String
        ' contmp, LevelQry and strid have one slot per level row, indexed the same way as the
        ' rows.
        ReDim contmp(dsrpt.Tables(tborptlevel).Rows.Count - 1)
        ReDim LevelQry(dsrpt.Tables(tborptlevel).Rows.Count - 1)
        ReDim strid(dsrpt.Tables(tborptlevel).Rows.Count - 1)
        ' ConCnt holds the highest index, not the count.
        ConCnt = dsrpt.Tables(tborptlevel).Rows.Count - 1
        dlg.Caption = "Loading Data..."
        For i = 0 To dsrpt.Tables(tborptlevel).Rows.Count - 1
            If Not IsDBNull(dsrpt.Tables(tborptlevel).Rows(i)("RptLevelId")) Then
                strid(i) = Trim(dsrpt.Tables(tborptlevel).Rows(i)("RptLevelId"))
            End If
            ' A level with no QueryID gets no table and no connection. Its strid entry is still
            ' set above.
            If IsDBNull(dsrpt.Tables(tborptlevel).Rows(i)("QueryID")) Then Continue For
            ' The query row is found in the stored-query table by qi_id. That row's DomainID and
            ' ServerID then pick the data server.
            rrows = dsrpt.Tables(tboQueryStore).Select("qi_id=" & dsrpt.Tables(tborptlevel).Rows(i)("QueryID"))
            If rrows.Length = 0 Then Continue For
            rows = dsrpt.Tables(tboDataServer).Select("DomainID=" & rrows(0)("DomainID") & " AND ServerID = " & rrows(0)("ServerID"))
            If rows.Length <> 0 Then
                ' ServerBackend chooses how the connection is built. Case 1 also passes the server
                ' and database names, while case 3 passes neither.
                Select Case CByte(rows(0)("ServerBackend"))
                    Case 1
                        contmp(i) = New OleDbConnection
                        If Not IsDBNull(rows(0)("ServerUser")) Then
                            If Not IsDBNull(rows(0)("ServerPassword")) Then
                                goCn.SetConnectionProperties(contmp(i), Trim(rows(0)("ServerPath")), CByte(Trim(rows(0)("ServerBackEnd"))), Trim(rows(0)("ServerUser")), Trim(rows(0)("ServerPassword")), Trim(rows(0)("dataServerName")), Trim(rows(0)("DatabaseName")))
                            Else
                                goCn.SetConnectionProperties(contmp(i), Trim(rows(0)("ServerPath")), CByte(Trim(rows(0)("ServerBackEnd"))), Trim(rows(0)("ServerUser")), "", Trim(rows(0)("dataServerName")), Trim(rows(0)("DatabaseName")))
                            End If
                        End If
                    Case 3
                        contmp(i) = New OleDbConnection
                        If Not IsDBNull(rows(0)("ServerUser")) Then
                            If Not IsDBNull(rows(0)("ServerPassword")) Then
                                goCn.SetConnectionProperties(contmp(i), Trim(rows(0)("ServerPath")), CByte(Trim(rows(0)("ServerBackEnd"))), Trim(rows(0)("ServerUser")), Trim(rows(0)("ServerPassword")), Nothing, Nothing)
                            Else
                                goCn.SetConnectionProperties(contmp(i), Trim(rows(0)("ServerPath")), CByte(Trim(rows(0)("ServerBackEnd"))), Trim(rows(0)("ServerUser")), "", Nothing, Nothing)
                            End If
                        End If
                    Case 6
                        ' An XML file at the first level holds every level's table; later levels read nothing.
                        If i = 0 Then
                            ' When the XML file exists at the first level, ReadXml loads its
                            ' tables into xds and the level runs no query. When the file is
                            ' missing, control falls through to the query below.
                            If IO.File.Exists(Trim(rows(0)("ServerPath"))) Then
                                xds.ReadXml(Trim(rows(0)("ServerPath")))
                                Continue For
                            End If
                        Else
                            ' At a later XML-backed level, nothing is read. The last level returns
                            ' the related XML tables at once.
                            If i = dsrpt.Tables(tborptlevel).Rows.Count - 1 Then
                                Return CreateRelation(xds)
                            End If
                            Continue For
                        End If
                    Case 4, 8, 9
                        contmp(i) = New OleDbConnection
                        goCn.SetConnectionProperties(contmp(i), Trim(rows(0)("ServerPath")), CByte(Trim(rows(0)("ServerBackEnd"))), "Admin", "DB_PASSWORD_PLACEHOLDER", Nothing, Nothing)
                    Case 0, 10
                        ' A password is used only when the ServerPassword column exists and holds
                        ' a value. Otherwise ppwd stays blank and the fixed Admin login is used.
                        ppwd = ""
                        If goCn.FieldFound(dsrpt.Tables(tboDataServer), "ServerPassword") Then
                            If Not IsDBNull(rows(0)("ServerPassword")) Then
                                contmp(i) = New OleDbConnection
                                ppwd = Trim(rows(0)("ServerPassWord"))
                            End If
                        End If
                        ' Backend 10 alone passes DataServerName, and only backend 10 uses
                        ' ServerUser together with a stored password.
                        If CByte(rows(0)("ServerBackend")) = 10 Then
                            If Trim(ppwd) <> "" Then
                                goCn.SetConnectionProperties(contmp(i), Trim(rows(0)("ServerPath")), CByte(Trim(rows(0)("ServerBackEnd"))), Trim(rows(0)("ServerUser")), ppwd, Trim(rows(0)("DataServerName")), Nothing)
                            Else
                                goCn.SetConnectionProperties(contmp(i), Trim(rows(0)("ServerPath")), CByte(Trim(rows(0)("ServerBackEnd"))), "Admin", "DB_PASSWORD_PLACEHOLDER", Trim(rows(0)("DataServerName")), Nothing)
                            End If
                        ElseIf Trim(ppwd) <> "" Then
                            goCn.SetConnectionProperties(contmp(i), Trim(rows(0)("ServerPath")), CByte(Trim(rows(0)("ServerBackEnd"))), "Admin", ppwd, Nothing, Nothing)
                        Else
                            goCn.SetConnectionProperties(contmp(i), Trim(rows(0)("ServerPath")), CByte(Trim(rows(0)("ServerBackEnd"))), "Admin", "DB_PASSWORD_PLACEHOLDER", Nothing, Nothing)
                        End If
                End Select
            End If

            If Not IsDBNull(rrows(0)("qi_query")) Then
                SQLtmp = Trim(rrows(0)("qi_query"))
                ' With no matching data-server row, backend 0 is assumed, so date placeholders get
                ' # delimiters.
                SQLtmp = FormatQuery(SQLtmp, If(rows.Length > 0, CByte(rows(0)("ServerBackend")), 0))
                LevelQry(i) = SQLtmp
            End If
            ' The result table is named by the level's RptLevelId, which is how CreateRelation and
            ' the grid find each level's data.
            goCn.OpenRecordsetEditable(xds, SQLtmp, contmp(i), strid(i))
            hasdatapath = True
        Next
        Return CreateRelation(xds)
    End Function

    ''' <summary>
    ''' Puts the start-up values into a level query: dates, the NC_* parameters, NItem, Run_Cur and
    ''' a Top count.
    ''' </summary>
    Private Function FormatQuery(ByVal Query As String, Optional ByVal BackEnd As Byte = 0) As String
        Dim t As Integer
        Dim X As Object
        Dim a As String = ""
        Dim btmp As String
        Dim ctmp As String
        Dim c As String
        Dim xtmp As String
        Dim tempno As Integer
        ' Replace is case-sensitive and changes every occurrence. Backend 0 gets #date#, 4 gets
        ' CtoD('date') and 1 gets 'date'. Any other backend leaves the placeholder untouched.
        If Trim(goSvr.sdate) <> "" Then
            If BackEnd = 0 Then
                Query = Replace(Query, "sdate", "#" & goSvr.sdate & "#")
            ElseIf BackEnd = 4 Then
                Query = Replace(Query, "sdate", "CtoD('" & goSvr.sdate & "')")
            ElseIf BackEnd = 1 Then
                Query = Replace(Query, "sdate", "'" & goSvr.sdate & "'")
            End If
        End If
        If Trim(goSvr.EDate) <> "" Then
            If BackEnd = 0 Then
                Query = Replace(Query, "edate", "#" & goSvr.EDate & "#")
            ElseIf BackEnd = 4 Then
                Query = Replace(Query, "edate", "CtoD('" & goSvr.EDate & "')")
            ElseIf BackEnd = 1 Then
                Query = Replace(Query, "edate", "'" & goSvr.EDate & "'")
            End If
        End If
        ' Date parameters are quoted by backend in the same way as sdate and edate.
        For tempno = 0 To AppNPCountD - 1
            If BackEnd = 0 Then
                Query = Replace(Query, Trim(AppParaD(tempno)), "#" & Trim(AppParaValD(tempno)) & "#")
            ElseIf BackEnd = 4 Then
                Query = Replace(Query, Trim(AppParaD(tempno)), "CtoD('" & Trim(AppParaValD(tempno)) & "')")
            ElseIf BackEnd = 1 Then
                Query = Replace(Query, Trim(AppParaD(tempno)), "'" & Trim(AppParaValD(tempno)) & "'")
            End If
        Next
        ' Only the quoted form '{name}' is replaced, and single quotes in the value are doubled.
        ' For example, a value of it's becomes 'it''s'.
        For tempno = 0 To AppNPCountS - 1
            Query = Replace(Query, "'{" & Trim(AppParaS(tempno)) & "}'", "'" & Replace(Trim(AppParaValS(tempno)), "'", "''") & "'")
        Next
        ' Numeric values are inserted as they are, with no quoting.
        For tempno = 0 To AppNPCountN - 1
            Query = Replace(Query, Trim(AppParaN(tempno)), Trim(AppParaValN(tempno)))
        Next
        If Trim(goSvr.NItem) <> "" Then Query = Replace(Query, "NItem", goSvr.NItem)
        If Trim(goSvr.Run_Cur) <> "" Then
            If InStr(Query, "Run_Cur", CompareMethod.Text) > 0 Then
                Query = Replace(Query, "Run_Cur", goSvr.Run_Cur)
            ElseIf InStr(Query, "RUN_CUR", CompareMethod.Text) > 0 Then
                Query = Replace(Query, "RUN_CUR", goSvr.Run_Cur)
            ElseIf InStr(Query, "run_cur", CompareMethod.Text) > 0 Then
                Query = Replace(Query, "run_cur", goSvr.Run_Cur)
            End If
        End If
        ' The text is trimmed first, so the first space found below follows the first word rather
        ' than leading blanks.
        Query = Trim(Query)
        ' goSvr.top replaces TOP and its count, so it must carry the keyword itself. With top "TOP
        ' 5", "SELECT TOP 10 a FROM t" becomes "SELECT TOP 5  a FROM t".
        If Trim(goSvr.top) <> "" Then
            xtmp = Query
            t = InStr(UCase(xtmp), "TOP ", CompareMethod.Binary)
            If t > 0 Then
                a = xtmp.Substring(0, t - 1)
                t = t + Len("TOP ") + 1
                btmp = Mid(xtmp, t)
                X = InStr(UCase(btmp), " ", CompareMethod.Binary)
                ctmp = Mid(btmp, CInt(X))
                c = a & goSvr.top & " " & ctmp
                Query = c
            Else
                ' With no TOP present, top goes right after the first word. For example, "SELECT a
                ' FROM t" becomes "SELECT TOP 5 a FROM t".
                X = InStr(UCase(xtmp), " ", CompareMethod.Binary)
                btmp = xtmp.Substring(0, CInt(X))
                ctmp = Mid(xtmp, CInt(X))
                c = btmp & goSvr.top & ctmp
                Query = c
            End If
        End If
        Return Query
    End Function

#End Region

End Class
