' Builds OLE DB connection strings for the selected server kind, opens connections, and runs
' queries and updates for the rest of the program. It relies on the global server object goSvr and
' the global server kind gSvr. SetConnectionProperties creates and opens a new connection whose
' string depends on the server kind passed in. OpenConnection instead opens a connection the
' caller supplies, using the ConnectionString field plus a data source name. The DataSet helpers
' fill or write back DataSets through data adapters, while dbFind, dbCmd and dbVal run raw SQL on
' any IDbConnection and open it first when it is closed. Errors are reported through goSvr or
' message boxes, and several methods raise them again to the caller.
Imports System.Data.OleDb

''' <summary>
''' Connection settings are plain public fields; the methods here read only ConnectionString,
''' Provider, DataServerName, LoginName and LoginPassword.
''' </summary>
Public Class clsCn
    Public ADOVersion As String
    Public ConnectionTimeout As Long
    Public CommandTimeout As Long
    Public DataServerName As String
    Public LoginName As String
    Public LoginPassword As String
    Public DatabaseName As String
    Public Provider As String
    Public Backend As String
    Public ApplicationName As String
    Public DSN As String
    Public Driver As String
    Public UID As String
    Public PWD As String
    Public RDBMSName As String
    Public ConnectionString As String
    ''' <summary>
    ''' Receives the trimmed connection string just before SetConnectionProperties opens the
    ''' connection.
    ''' </summary>
    Private tmpConStr As String
    ''' <summary>
    ''' Wraps a query in an OPENROWSET call so it runs on the server named by Provider and
    ''' DataServerName with the stored login. The query sits inside a single-quoted literal, so each
    ''' single quote in sSql becomes a double quote; for example WHERE a='x' becomes WHERE a="x".
    ''' </summary>
    Public Function RowsetSQL(ByVal sSql As String) As String
        RowsetSQL = "OPENROWSET('" & Provider & "','" & DataServerName & "';'" & LoginName & "';'" _
        & LoginPassword & "','" & Replace(sSql, "'", """") & "')"
    End Function

    ''' <summary>
    ''' Builds a DROP statement with DropTableSql for each table name passed after dboName and
    ''' returns True once the loop ends. An empty name list gives UBound -1, so the loop is skipped
    ''' and the result is True.
    ''' </summary>
    Public Function DropTable(ByVal mCn As OleDbConnection, ByVal dboName As String, ByVal ParamArray tboName() As String) As Boolean
        Dim idx As Integer
        Dim sSql As String
        On Error GoTo L1
        For idx = 0 To UBound(tboName)
            sSql = DropTableSql(dboName, tboName(idx))
        Next

        DropTable = True
L0:
        Exit Function
' A failure jumps here and reports the table at the current idx. In debug mode, when
' ShowErrorContinue returns True, Resume retries the failing line. Otherwise control leaves
' through L0 with the result still False.
L1:
        If goSvr.ShowErrorContinue(mCn, "Class:clsCn_DropTable_" & tboName(idx)) Then
            If gDebug Then Resume
        End If
        Resume L0
    End Function
    ''' <summary>
    ''' dboName is accepted but does not appear in the statement. For example, dbo and Staff give
    ''' DROP TABLE Staff followed by CR LF.
    ''' </summary>
    Public Function DropTableSql(ByVal dboName As String, ByVal tboName As String) As String
        DropTableSql = "DROP TABLE " & tboName _
           & vbCrLf
    End Function
    ''' <summary>
    ''' The data source is appended to the stored ConnectionString, so that field must end with the
    ''' key that comes before the source name. An empty argument falls back to goSvr.dboSystem.
    ''' </summary>
    Public Function OpenConnection(ByVal MyCn As OleDbConnection, Optional ByVal sDatasource As String = "") As Boolean
        Const m_Verbose As Boolean = False
        On Error GoTo L0
        If sDatasource = "" Then sDatasource = goSvr.dboSystem
        With MyCn
            .ConnectionString = Me.ConnectionString & sDatasource
            If gSvr = clsServer.svrServerName.svrAccess Then .ConnectionString = "Provider=Jet OLEDB:Database; Password=YOUR_PASSWORD"
            .Open()
        End With
        ' Success clears the shared error flag, so later checks of goSvr.HadError see the result
        ' of this call.
        goSvr.HadError = False
        OpenConnection = True
        Exit Function
L0:
        ' The connection string goes into the report only when gDebug and m_Verbose are both true.
        ' m_Verbose is a constant False, so only the label is reported.
        If goSvr.ShowErrorContinue(MyCn, "Class:clsCn_OpenConnection " & IIf(gDebug And m_Verbose, "_" & goCn.ConnectionString & sDatasource, "")) Then
            ' In debug mode Resume retries Open for as long as ShowErrorContinue returns True.
            ' Otherwise the function returns False.
            If gDebug Then Resume
        End If
        OpenConnection = False
    End Function
    ''' <summary>
    ''' mcn is ByRef because a new OleDbConnection replaces whatever the caller passed, and the
    ''' caller's variable then holds this connection.
    ''' </summary>
    Public Sub SetConnectionProperties(ByRef mcn As OleDbConnection, ByVal sDatabaseSource As String, ByVal gsvr As clsServer.svrServerName, Optional ByVal uname As String = "Admin", Optional ByVal pass As String = "YOUR_PASSWORD", Optional ByVal myServername As String = Nothing, Optional ByVal myDatabasename As String = Nothing)
        'creating new Connection Object and Setting Properties
        '-----------------------------------------------------------------------------
        mcn = New OleDbConnection
        Try
            ' sDatabaseSource usually fills Data Source. uname, pass, myServername and
            ' myDatabasename matter only in the cases that include them.
            Select Case gsvr
                Case clsServer.svrServerName.svrAccess
                    mcn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                           "Data Source= " & Trim(sDatabaseSource) & _
                                           ";Jet OLEDB:Database Password=" & pass

                Case clsServer.svrServerName.svrSQLServer
                    mcn.ConnectionString = "Provider=sqloledb;" & _
                           "Data Source=" & Trim(sDatabaseSource) & _
                           ";Initial Catalog=" & Trim(myDatabasename) & _
                           ";User Id=" & Trim(uname) & _
                           ";Password=" & Trim(pass)

                Case clsServer.svrServerName.svrSybase
                    mcn.ConnectionString = "Provider=Sybase ASE OLE DB Provider;" & _
                                            "Data Source=" & Trim(sDatabaseSource) & _
                                           ";Server Name=" & Trim(myServername) & _
                                           ";Database=" & Trim(myDatabasename) & _
                                           ";User ID=" & Trim(uname) & _
                                           ";Password=" & Trim(pass)

                Case clsServer.svrServerName.svrOracle       'oracle 817 provider
                    mcn.ConnectionString = "Provider=OraOLEDB.Oracle;" & _
                                            "Data Source=" & Trim(sDatabaseSource) & _
                                            ";User ID=" & Trim(uname) & _
                                            ";Password=" & Trim(pass) & ";"


                Case clsServer.svrServerName.svrVfp
                    mcn.ConnectionString = "Provider=VFPOLEDB.1;" & _
                                        "Data Source =" & Trim(sDatabaseSource)

                Case clsServer.svrServerName.svrDOSfp
                    mcn.ConnectionString = "Provider=VFPOLEDB.1;" & _
                                        "Data Source =" & Trim(sDatabaseSource)

                Case clsServer.svrServerName.svrMysql
                    ' This case ignores sDatabaseSource and uses a fixed data source name.
                    mcn.ConnectionString = "Provider=MySQLProv;Data Source=mySQLDB;" & _
                                        "User Id=" & uname & ";Password=" & pass

                Case clsServer.svrServerName.svrExcel
                    mcn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                           "Data Source=" & Trim(sDatabaseSource) & _
                                           ";Extended Properties=Excel 8.0;"
                ' Here sDatabaseSource is the catalog, and the server comes from goSvr.ExSvrName
                ' with a named instance appended. The user is fixed and the password comes from
                ' the ExDbPassword app setting, so uname and pass are ignored.
                Case clsServer.svrServerName.svrSQLExpress
                    mcn.ConnectionString = "Provider=sqloledb;" & _
                          "Data Source=" & Trim(goSvr.ExSvrName) & _
                          "\SQLEXPRESS;Initial Catalog=" & Trim(sDatabaseSource) & _
                          ";User Id=sa;Password=" & System.Configuration.ConfigurationManager.AppSettings("ExDbPassword")

                Case clsServer.svrServerName.svrDB2
                    'Add a constant for DB2
                    mcn.ConnectionString = "Provider=IBMDADB2.1;" & _
                            "Mode=ReadWrite;" & _
                            "User ID=" & Trim(uname) & ";" & _
                            "Password=" & Trim(pass) & ";" & _
                            "Data Source=" & Trim(sDatabaseSource) & ";" & _
                            "Persist Security Info=False;" & _
                            "Location=" & Trim(myServername)
                ' Unlisted kinds, including svrXML, leave the connection string empty.
                Case Else
            End Select

            ' The XML kind returns an unopened connection. Every other kind is opened here, and an
            ' unlisted kind reaches Open with an empty string, which throws and is rethrown as a
            ' new Exception with the same message.
            If gsvr <> clsServer.svrServerName.svrXML Then
                tmpConStr = Trim(mcn.ConnectionString)

                mcn.Open()

            End If

        Catch e As Exception
            'Testing - Store Procedure, This is for missing sp, do not popup message, need to return exception for handler
            Throw New Exception(e.Message)
        End Try
    End Sub

    'EmpManager Specific Server function for getting datatset during init processing
    Public Function OpenRecordsetEditable(ByVal ds As DataSet, ByVal Source As String, ByVal MyCn As OleDbConnection, Optional ByVal tblName As String = "") As Object
        'used as a recordset for editable queries(DYNASET)
        Dim iRet As Integer
        Dim nDataPath As String


        ' The result stays a plain Object unless a database fill succeeds, so only the database
        ' path returns the row count.
        OpenRecordsetEditable = New Object
        Try

            ' The adapter opens and closes MyCn itself if it is closed. Fill adds the rows to ds
            ' under tblName, or under the default name Table when tblName is empty.
            If gSvr <> clsServer.svrServerName.svrXML Then
                Dim da As New OleDbDataAdapter(Source, MyCn)
                With da
                    If tblName = "" Then
                        iRet = .Fill(ds)
                    Else
                        iRet = .Fill(ds, tblName)
                    End If

                End With
                goSvr.HadError = False
                OpenRecordsetEditable = iRet
            Else
                ' The XML path needs tblName, because it reads DataPath\tblName.xml; for example
                ' Staff reads Staff.xml in DataPath and infers the schema from its data.
                nDataPath = goSvr.DataPath
                ds.ReadXml(goSvr.DataPath & "\" & tblName.Trim & ".xml", XmlReadMode.InferSchema)
            End If

        Catch e As Exception
            ' The query text is shown to the user, then goSvr.GetError builds the description and
            ' the error is raised again as UDF_Error, so callers must handle it.
            MessageBox.Show("Query :" & Source & vbCrLf & e.Message, "Error : OpenRecordsetEditable")
            goSvr.ErrorDescription = goSvr.GetError(MyCn, "Class:clsCn_OpenRecordsetEditable", True)
            Err.Raise(Err.Number, "UDF_Error", goSvr.ErrorDescription)
        End Try
    End Function
    Public Function OpenRecordsetForwardOnly(ByVal Source As String, ByVal MyCn As OleDbConnection) As DataSet
        Dim rs As DataSet = Nothing
        OpenRecordsetForwardOnly = New DataSet
        ' Fills a new DataSet from Source. rs is set only after Fill succeeds, and a failure is
        ' raised again as UDF_Error.
        Try
            Dim da As New OleDbDataAdapter(Source, MyCn)
            da.Fill(OpenRecordsetForwardOnly)
            rs = OpenRecordsetForwardOnly
        Catch e As Exception
            goSvr.ErrorDescription = goSvr.GetError(MyCn, "Class:clsCn_OpenRecordsetEditable", True)
            Err.Raise(Err.Number, "UDF_Error", goSvr.ErrorDescription)
        End Try

        Return rs
    End Function

    ''' <summary>
    ''' Compares names after trimming both sides and stops at the first match. A DataSet with no
    ''' tables returns the default value False.
    ''' </summary>
    Public Function TableExists(ByVal ds As DataSet, ByVal tblname As String) As Boolean
        Dim i As Short
        Try
            For i = 0 To ds.Tables.Count - 1
                If Trim(ds.Tables.Item(i).TableName) = Trim(tblname) Then
                    TableExists = True
                    Exit Function
                Else
                    TableExists = False
                End If
            Next i

        Catch If1 As Exception
            goSvr.ErrorDescription = goSvr.GetError(Nothing, "Class:clsCn_OpenRecordsetEditable", True)
            Err.Raise(Err.Number, "UDF_Error", goSvr.ErrorDescription)
        End Try

    End Function

    ''' <summary>
    ''' Adds mnode as a top-level node only when ParentNode is Nothing. When a parent is given, the
    ''' method returns without adding anything.
    ''' </summary>
    Public Sub AddNode(ByVal MyTree As TreeView, ByVal mnode As String, Optional ByVal ParentNode As String = Nothing)
        'Generic Function to add Nodes to TreeView Control
        Try
            If IsNothing(ParentNode) Then
                MyTree.Nodes.Add(mnode)
                Exit Sub
            Else
                Exit Sub
            End If
        Catch If3 As Exception
            MsgBox(If3.Message)
            goSvr.ErrorDescription = goSvr.GetError(Nothing, "Class:clsCn_OpenRecordsetEditable", True)
            Err.Raise(Err.Number, "UDF_Error", goSvr.ErrorDescription)
        End Try
    End Sub

    Public Function DSUpdate(ByVal ds As DataSet, ByVal cn As OleDbConnection, ByVal sqlstr As String, Optional ByVal tblName As String = "") As Integer
        'Function to update the recordset to the current datasource
        'returns the no of rows affected.
        'NOTE:
        'When carrying out an update the command builder confirms if all the updated value 
        'are among existing rows and if all required fields are filled in. If duplicate 
        'values for key fields like customerid are entered then the command builder throws 
        'up the duplicate value entry or null key error.
        'a) TO UPDATE A DATASET TO LIVE DATA
        'note:CommandBuilder generates Delete, Insert and Update values on the fly
        Dim da As OleDbDataAdapter
        Dim cmb As OleDbCommandBuilder
        Dim nAffectedRows As Integer = 0

        Try
            'Create the DataAdapter and associated CommandBuilder;
            da = New OleDbDataAdapter()
            '(1) Command Builder control for the table
            '(2) da.Update(ds) as the happens the underlying table is autoupdated
            '    on the server for the values changed in the dataset (ds) and is therefore
            '    live.
            '(3) dataadapter as a utility is constructed for the updation without 
            '    postback to retrieve data. 
            'Updating the Dataset using Single Table only
            da = New OleDbDataAdapter(sqlstr, cn)
            ' The command builder derives INSERT, UPDATE and DELETE commands from sqlstr, so
            ' sqlstr must select from a single table and include its key columns.
            cmb = New OleDbCommandBuilder(da)

            ' Without tblName, Update writes back the DataTable mapped to the default name Table.
            If tblName = "" Then
                'ds refers to dataset passed as arguement
                nAffectedRows = da.Update(ds)
            Else
                nAffectedRows = da.Update(ds, tblName)
            End If
            DSUpdate = nAffectedRows
        Catch ex As OleDbException
            ' Every OleDbException shows the same key or null message, whatever its cause. The
            ' call then returns -1, so callers can tell a failure from zero changed rows; other
            ' exception types pass to the caller.
            System.Windows.Forms.MessageBox.Show("Changes to " & Trim(tblName) & " Failed!!!" & vbCrLf & "Duplicate Value For Key Fields or Null Value Can't be Inserted. ", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            DSUpdate = -1
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the query yields at least one row. A closed connection is opened, and
    ''' unlike in dbCmd and dbVal it is left open afterwards.
    ''' </summary>
    Public Function dbFind(ByVal SqlString As String, ByVal conn As IDbConnection) As Boolean
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        Dim opencmd1 As IDbCommand = conn.CreateCommand()
        opencmd1.CommandText = SqlString

        Dim opdr1 As IDataReader = Nothing
        Try
            opdr1 = opencmd1.ExecuteReader()
        Catch ex As OleDbException
            System.Windows.Forms.MessageBox.Show("dbFind Error : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' When ExecuteReader fails, the error is shown and opdr1 stays Nothing, so the result is
        ' False rather than an exception.
        If opdr1 IsNot Nothing AndAlso opdr1.Read Then
            dbFind = True
        Else
            dbFind = False
        End If

        If opdr1 IsNot Nothing Then opdr1.Close()
    End Function
    ''' <summary>
    ''' Runs a statement that returns no rows and returns the affected row count. On failure the
    ''' message is shown and the function returns 0.
    ''' </summary>
    Public Function dbCmd(ByVal sqlStr As String, ByVal conn As IDbConnection) As Integer
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        Dim closecmd1 As IDbCommand = conn.CreateCommand()
        closecmd1.CommandText = sqlStr
        Try
            dbCmd = closecmd1.ExecuteNonQuery()
        Catch eC1 As Exception
            System.Windows.Forms.MessageBox.Show(eC1.Message, "dbCmd Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Closes the connection even if it was already open on entry.
        conn.Close()
    End Function

    ''' <summary>
    ''' Returns the first column of the first row. For example, with SELECT MAX(id) FROM t and
    ''' RetVal 0, an empty table yields 0 instead of DBNull.
    ''' </summary>
    Public Function dbVal(ByVal cmdstr As String, ByVal conn As IDbConnection, Optional ByVal RetVal As Object = Nothing) As Object
        dbVal = New Object
        Try
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If
            Dim selectcmd1 As IDbCommand = conn.CreateCommand()
            selectcmd1.CommandText = cmdstr
            dbVal = selectcmd1.ExecuteScalar()

            If Not IsNothing(RetVal) Then
                ' RetVal replaces both a missing row (Nothing) and a database NULL, but only when
                ' the caller supplied it.
                If dbVal Is Nothing Or IsDBNull(dbVal) Then
                    dbVal = RetVal
                End If
            End If

            conn.Close()
        Catch eV1 As Exception
            ' On error the message is shown and the exception is passed on to the caller.
            System.Windows.Forms.MessageBox.Show(eV1.Message.ToString, "dbVal Error")
            Throw
        Finally
            ' Closes the connection when an exception left it open; the earlier Close handles the
            ' normal path.
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
    End Function
End Class
