' Wraps OleDb access for the program: it builds provider-specific connection strings, opens
' connections, fills DataSets from queries, writes DataSet changes back, and runs single commands,
' scalar queries and row-existence checks. Most methods take the connection as a parameter and do
' not hold one. The public string fields (ConnectionString, Provider, DataServerName, LoginName,
' LoginPassword) feed OpenConnection and RowsetSQL. Shared state lives in globals: gSvr picks the
' backend, and goSvr receives HadError and ErrorDescription. Failures are either re-raised through
' Err.Raise with source "UDF_Error", shown in a message box and absorbed, or reported as a return
' value.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb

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
    ''' Builds an OPENROWSET expression from Provider, DataServerName, LoginName and LoginPassword.
    ''' Every single quote in sSql becomes a double-quote character so the query fits inside the
    ''' quoted literal; for example, WHERE a='x' becomes WHERE a="x".
    ''' </summary>
    Public Function RowsetSQL(ByVal sSql As String) As String
        RowsetSQL = "OPENROWSET('" & Provider & "','" & DataServerName & "';'" & LoginName & "';'" & LoginPassword & "','" & Replace(sSql, "'", """") & "')"

    End Function
    ''' <summary>
    ''' Runs one DROP TABLE per name in tboName, in the order given, on mCn, which must already be
    ''' open. It returns True once all have run. An exception from ExecuteNonQuery reaches the
    ''' caller with the earlier tables already dropped.
    ''' </summary>
    Public Function DropTable(ByVal mCn As OleDbConnection, ByVal dboName As String, ByVal ParamArray tboName() As String) As Boolean
        'On Error GoTo L1
        Dim i As Integer = 0
        Dim sSql As String
        ' With no names passed, UBound is -1, so the loop is skipped and the function still
        ' returns True.
        For i = 0 To UBound(tboName)
            sSql = DropTableSql(dboName, tboName(i))
            Using cmd As New OleDbCommand(sSql, mCn)
                cmd.ExecuteNonQuery()
            End Using
        Next i
        DropTable = True
L0:
        Exit Function
L1:
        If goSvr.ShowErrorContinue(mCn, "Class:clsCn_DropTable_" & tboName(i)) Then
            If gDebug = True Then
                'Resume
            End If
        End If
        'Resume L0
    End Function
    Public Function DropTableSql(ByVal dboName As String, ByVal tboName As String) As String
        ' The statement is DROP TABLE, the table name as given, and a CRLF; for example, T1 gives
        ' "DROP TABLE T1" followed by vbCrLf.
        DropTableSql = "DROP TABLE " & tboName & vbCrLf
    End Function

    ''' <summary>
    ''' Appends the data source to the ConnectionString field, so that field is expected to end with
    ''' the key the value belongs to. An empty data source falls back to goSvr.dboSystem. After Open
    ''' succeeds, the method clears goSvr.HadError and returns True; a failure in Open reaches the
    ''' caller as an exception.
    ''' </summary>
    Public Function OpenConnection(ByVal MyCn As OleDbConnection, Optional ByVal sDatasource As String = "") As Boolean
        Dim i As Boolean
        i = False
        'On Error GoTo L0
        If sDatasource = "" Then sDatasource = goSvr.dboSystem
        With MyCn
            .ConnectionString = ConnectionString & sDatasource
            ' For the Access backend, the assembled string is discarded and a fixed connection
            ' string is used instead.
            If gSvr = clsServer.svrServerName.svrAccess Then
                .ConnectionString = "Provider=Jet OLEDB:Database; Password=<password>"
            End If
            .Open()
        End With
        goSvr.HadError = False
        OpenConnection = True
        Exit Function
L0:
        If goSvr.ShowErrorContinue(MyCn, "Class:clsCn_OpenConnection " & IIf(gDebug And i, "_" & goCn.ConnectionString & sDatasource, "")) Then
            If gDebug = True Then
                'Resume
            End If
        End If
        OpenConnection = False
    End Function
    ''' <summary>
    ''' Because mcn is ByRef, the caller's variable is replaced with a fresh OleDbConnection whose
    ''' string depends on gsvr. The connection is opened here, except for XML. Any failure is
    ''' rethrown as a plain Exception that keeps only the original message.
    ''' </summary>
    Public Sub SetConnectionProperties(ByRef mcn As OleDbConnection, ByVal sDatabaseSource As String, ByVal gsvr As clsServer.svrServerName, Optional ByVal uname As String = "Admin", Optional ByVal pass As String = "<password>", Optional ByVal myServername As String = Nothing, Optional ByVal myDatabasename As String = Nothing)
        mcn = New OleDbConnection
        Dim ex As Exception

        Try
            Select Case gsvr
                Case clsServer.svrServerName.svrAccess
                    mcn.connectionstring = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & Trim(sDatabaseSource) & ";Jet OLEDB:Database Password=" & pass
                Case clsServer.svrServerName.svrSQLServer
                    mcn.connectionstring = "Provider=sqloledb;Data Source=" & Trim(sDatabaseSource) & ";Initial Catalog=" & Trim(myDatabasename) & ";User Id=" & Trim(uname) & ";Password=" & Trim(pass)
                Case clsServer.svrServerName.svrSybase
                    mcn.connectionstring = "Provider=Sybase ASE OLE DB Provider;Data Source=" & Trim(sDatabaseSource) & ";Server Name=" & Trim(myServername) & ";Database=" & Trim(myDatabasename) & ";User ID=" & Trim(uname) & ";Password=" & Trim(pass)
                Case clsServer.svrServerName.svrOracle
                    mcn.connectionstring = "Provider=msdaora;Data Source=" & Trim(sDatabaseSource) & ";User ID=" & Trim(uname) & ";Password=" & Trim(pass)
                Case clsServer.svrServerName.svrVfp
                    mcn.connectionstring = "Provider=VFPOLEDB.1;Data Source =" & Trim(sDatabaseSource)
                Case clsServer.svrServerName.svrDOSfp
                    mcn.connectionstring = "Provider=VFPOLEDB.1;Data Source =" & Trim(sDatabaseSource)
                Case clsServer.svrServerName.svrMySql
                    ' For MySql, the data source name is fixed and sDatabaseSource is not
                    ' consulted; uname and pass are inserted without trimming.
                    mcn.connectionstring = "Provider=MySQLProv;Data Source=mySQLDB;User Id=" & uname & ";Password=" & pass
                Case clsServer.svrServerName.svrExcel
                    mcn.connectionstring = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(sDatabaseSource) & ";Extended Properties=Excel 8.0;"
                Case clsServer.svrServerName.svrSQLExpress
                    ' For SQL Express, the server is goSvr.ExSvrName plus \SQLEXPRESS,
                    ' sDatabaseSource becomes the catalog, and the login is sa with the password
                    ' read from the ExDbPassword app setting; uname and pass do not apply here.
                    mcn.connectionstring = "Provider=sqloledb;Data Source=" & Trim(goSvr.ExSvrName) & "\SQLEXPRESS;Initial Catalog=" & Trim(sDatabaseSource) & ";User Id=sa;Password=" & System.Configuration.ConfigurationManager.AppSettings("ExDbPassword")
                Case clsServer.svrServerName.svrDB2
                    mcn.connectionstring = "Provider=IBMDADB2.1;Mode=ReadWrite;User ID=" & Trim(uname) & ";Password=" & Trim(pass) & ";Data Source=" & Trim(sDatabaseSource) & ";Persist Security Info=False;"
            End Select
            ' The XML backend gets no connection string and is never opened; OpenRecordsetEditable
            ' reads XML files for it instead.
            If Not gsvr = clsServer.svrServerName.svrXML Then
                mcn.Open()
            End If
        Catch ex
            Throw New Exception(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills ds, into tblName when one is given, and returns the row count from Fill. The branch
    ''' follows the global gSvr, not a parameter. On failure, the method shows the query and
    ''' message, stores goSvr.ErrorDescription and raises a "UDF_Error" error.
    ''' </summary>
    Public Function OpenRecordsetEditable(ByVal ds As DataSet, ByVal Source As String, _
                                          ByVal MyCn As OleDbConnection, _
                        Optional ByVal tblName As String = "") As Object
        OpenRecordsetEditable = New Object
        Dim TotRecords As Integer
        Dim da As OleDbDataAdapter
        Try
            If gSvr <> clsServer.svrServerName.svrXML Then
                da = New OleDbDataAdapter(Source, MyCn)
                With da
                    If tblName = "" Then
                        TotRecords = .Fill(ds)
                    Else
                        TotRecords = .Fill(ds, tblName)
                    End If
                End With
                goSvr.HadError = False
                Return TotRecords
            Else
                ' In XML mode, tblName names a file; for example, " Orders " reads
                ' DataPath\Orders.xml with an inferred schema. The return value is then the
                ' initial New Object, not a count.
                ds.ReadXml(goSvr.DataPath & "\" & tblName.Trim & ".xml", XmlReadMode.InferSchema)
            End If
        Catch ex As Exception
            MessageBox.Show("Query :" & Source & vbCrLf & ex.Message, "Error : OpenRecordsetEditable")
            goSvr.ErrorDescription = goSvr.GetError(MyCn, "Class:clsCn_OpenRecordsetEditable", True)
            Err.Raise(Err.Number, "UDF_Error", goSvr.ErrorDescription)
        End Try
    End Function
    ''' <summary>
    ''' Returns a new DataSet filled from Source; the ds local is not what is returned. Errors are
    ''' recorded in goSvr and re-raised.
    ''' </summary>
    Public Function OpenRecordsetForwardOnly(ByVal Source As String, ByVal MyCn As OleDbConnection) As DataSet
        Dim ds As DataSet
        ds = New DataSet
        OpenRecordsetForwardOnly = New DataSet
        Try
            With New OleDbDataAdapter(Source, MyCn)
                .Fill(OpenRecordsetForwardOnly)
            End With

        Catch ex As Exception
            goSvr.ErrorDescription = goSvr.GetError(MyCn, "Class:clsCn_OpenRecordsetEditable", True)
            Err.Raise(Err.Number, "UDF_Error", goSvr.ErrorDescription)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Scans the tables linearly, comparing trimmed names. It returns True on the first match and
    ''' False when none match, including when ds has no tables.
    ''' </summary>
    Public Function TableExists(ByVal ds As DataSet, ByVal tblname As String) As Boolean

        Try
            Dim i As Int16
            For i = 0 To ds.Tables.Count - 1
                If Trim(ds.Tables(i).TableName) = Trim(tblname) Then
                    Return True
                Else
                    TableExists = False
                End If
            Next
        Catch
            goSvr.ErrorDescription = goSvr.GetError(Nothing, "Class:clsCn_OpenRecordsetEditable", True)
            Err.Raise(Err.Number, "UDF_Error", goSvr.ErrorDescription)
        End Try

    End Function
    ''' <summary>
    ''' Adds mnode as a root node only when ParentNode is Nothing; if a parent is named, nothing is
    ''' added.
    ''' </summary>
    Public Sub AddNode(ByVal MyTree As TreeView, ByVal mnode As String, Optional ByVal ParentNode As String = Nothing)
        Try
            If IsNothing(ParentNode) Then
                MyTree.Nodes.Add(mnode)

            Else
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            goSvr.ErrorDescription = goSvr.GetError(Nothing, "Class:clsCn_OpenRecordsetEditable", True)
            Err.Raise(Err.Number, "UDF_Error", goSvr.ErrorDescription)
        End Try

    End Sub
    ''' <summary>
    ''' Fills the caller's ds, optionally into tblname, then passes MyCn to CloseConnection before
    ''' returning that same ds. Callers should therefore not expect MyCn to remain usable
    ''' afterwards.
    ''' </summary>
    Public Function OpenRecordsetConClose(ByVal ds As DataSet, ByVal Source As String, _
                        ByVal MyCn As OleDbConnection, Optional ByVal tblname As String = "") As DataSet
        OpenRecordsetConClose = New DataSet
        Try
            With New OleDbDataAdapter(Source, MyCn)
                If Trim(tblname) = "" Then
                    .Fill(ds)
                Else
                    .Fill(ds, tblname)
                End If
            End With
            goSvr.HadError = False
            CloseConnection(MyCn)

            Return ds
        Catch ex As Exception
            goSvr.ErrorDescription = goSvr.GetError(MyCn, "Class:clsCn_OpenRecordsetEditable", True)
            Err.Raise(Err.Number, "UDF_Error", goSvr.ErrorDescription)
            Exit Function
        Finally
        End Try
    End Function
    Public Function FieldFound(ByVal tbl As DataTable, ByVal Col As String) As Boolean
        If tbl.Columns.Contains(Col) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' sqlstr must be the SELECT that the rows came from. OleDbCommandBuilder attaches itself to da
    ''' and derives the INSERT, UPDATE and DELETE commands from it, so it must be created before
    ''' Update even though cb is not used again. The method returns the rows affected, or -1 after a
    ''' message box on an OleDbException; other exceptions reach the caller.
    ''' </summary>
    Public Function DSUpdate(ByVal ds As DataSet, ByVal cn As OleDbConnection, ByVal sqlstr As String, _
                    Optional ByVal tblName As String = "") As Integer

        Dim rows As Integer = 0

        Try
            Dim da As OleDbDataAdapter = New OleDbDataAdapter()
            da = New OleDbDataAdapter(sqlstr, cn)
            Dim cb As OleDbCommandBuilder = New OleDbCommandBuilder(da)
            If tblName = "" Then
                rows = da.Update(ds)
            Else
                rows = da.Update(ds, tblName)
            End If

            Return rows
        Catch ex As OleDbException

            MessageBox.Show("dsUpdate Error : " & ex.Message)

            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Opens conn if it is closed and leaves it open afterwards. The method returns True when the
    ''' query yields at least one row.
    ''' </summary>
    Public Function dbFind(ByVal SqlString As String, ByVal conn As IDbConnection) As Boolean
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        Dim cmd As IDbCommand = conn.CreateCommand()
        cmd.CommandText = SqlString
        Dim dr As IDataReader = Nothing

        Try
            dr = cmd.ExecuteReader()

        Catch ex As OleDbException

            MessageBox.Show("dbFind Error : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        ' If ExecuteReader failed with an OleDbException, dr is still Nothing, so the result is
        ' False, just as for an empty result.
        If dr IsNot Nothing AndAlso dr.Read() Then
            dbFind = True
        Else
            dbFind = False
        End If

        If dr IsNot Nothing Then dr.Close()

    End Function

    ''' <summary>
    ''' Returns the affected-row count from ExecuteNonQuery. On any exception, it shows the message
    ''' and returns 0, the default of record.
    ''' </summary>
    Public Function dbCmd(ByVal sqlStr As String, ByVal conn As IDbConnection) As Integer
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        Dim cmd As IDbCommand = conn.CreateCommand()
        cmd.CommandText = sqlStr
        Dim record As Integer

        Try
            record = cmd.ExecuteNonQuery()

        Catch ex As Exception

            MessageBox.Show(ex.Message, "dbCmd Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        ' conn is closed here even when the caller passed it in already open.
        conn.Close()

        Return record
    End Function

    ''' <summary>
    ''' Runs a scalar query on conn, opening it if needed, and the Finally block always leaves it
    ''' closed. If the query throws, the message is shown and the initial New Object is returned
    ''' instead of a value.
    ''' </summary>
    Public Function dbVal(ByVal cmdstr As String, ByVal conn As IDbConnection, Optional ByVal RetVal As Object = Nothing) As Object
        Dim dbV As Object = New Object
        Dim ex As Exception
        Try
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If
            Dim cmd As IDbCommand = conn.CreateCommand()
            cmd.CommandText = cmdstr
            dbV = cmd.ExecuteScalar()
            If Not IsNothing(RetVal) Then
                ' Substitutes RetVal only when one was supplied; for example, SELECT MAX(id) on an
                ' empty table gives DBNull, which becomes 0 if RetVal is 0 and stays DBNull if
                ' RetVal is omitted.
                If dbV Is Nothing Or IsDBNull(dbV) Then dbV = RetVal
            End If
            conn.Close()
        Catch ex
            MessageBox.Show(ex.Message.ToString, "dbVal Error")
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
        Return dbV
    End Function

End Class
