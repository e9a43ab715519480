' Lets the user pick a value from the result of a lookup query that is configured for a parameter.
' InitData runs on load. It reads the Para_Master row for sTag, then that row's query_info_master
' entry, its DataServer, and the parameter/query links, all into ds1 over mCn. It then closes mCn,
' opens cn to the data server and fills the grid from the configured query. Focusing a grid row
' copies its first column into txtValue. OK, Cancel and Escape close the form, so sTag must be set
' before the form is shown.
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraGrid.Views.Grid

Public Class frmSearch
    Dim mCn As New OleDbConnection
    Dim da As New OleDbDataAdapter
    ''' <summary>
    ''' Shared store for every table loaded here: Para_Master, query_info_master, DataServer,
    ''' ParaQuery and the TestData result bound to the grid.
    ''' </summary>
    Dim ds1 As New DataSet
    Dim dsSearch As New DataSet
    Dim cmd As New OleDbCommand
    Private sStr, sStr1 As String
    Dim dr As DataRow
    ''' <summary>
    ''' ParameterID whose lookup query is run; it is read only in InitData during Load.
    ''' </summary>
    Public sTag As Integer
    Public sQry As String
    Private sStrMain As String
    Private sStrSub As String

    Private Sub frmSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitData()
    End Sub

    Private Sub InitData()
        Dim cn As New System.Data.OleDb.OleDbConnection
        Try
            goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "<db-password>")
            sStr = "SELECT * FROM Para_Master WHERE ParameterID=" & sTag

            goCn.OpenRecordsetEditable(ds1, sStr, mCn, "Para_Master")

            ' Rows(0) assumes sTag matched a Para_Master row; if none did, the exception goes to
            ' the Catch, which shows its message and closes both connections.
            sStr = "Select * from query_info_master WHERE qi_ID=" & ds1.Tables("Para_Master").Rows(0)("QueryID")
            goCn.OpenRecordsetEditable(ds1, sStr, mCn, "query_info_master")
            ' A missing query definition ends the dialog with Cancel before any data server is
            ' contacted.
            If ds1.Tables("query_info_master").Rows.Count = 0 Then
                CloseConnection(mCn)
                Me.DialogResult = DialogResult.Cancel
                Me.Close()
                Exit Sub
            End If

            sStr = "Select * from DataServer WHERE ServerID=" & ds1.Tables("query_info_master").Rows(0)("ServerID")
            goCn.OpenRecordsetEditable(ds1, sStr, mCn, "DataServer")
            sStr = "select PM.ParameterID,PM.ParamName ,PQM.QueryID, PQM.ParamValue FROM  Para_Master AS PM " + _
                    "INNER JOIN Para_Query_Master AS PQM  ON PM.ParameterID = PQM.ParameterID " + _
                    "WHERE PQM.QueryID = " & ds1.Tables("Para_Master").Rows(0)("QueryID")
            goCn.OpenRecordsetEditable(ds1, sStr, mCn, "ParaQuery")

            ' The configuration connection is closed before the second connection is opened, so
            ' only cn stays open while the lookup query runs.
            CloseConnection(mCn)
            'DataServer Server Connection
            Dim query As String
            ' With no ServerUser, the connection uses ServerPath, the stored back-end code and
            ' fixed Admin credentials. With a user and back end 1, it connects to SQL Server by
            ' DataServerName and DatabaseName using trimmed credentials. Any other back end uses
            ' ServerPath with the stored user and password.
            If IsDBNull(ds1.Tables("DataServer").Rows(0)("ServerUser")) Then
                goCn.SetConnectionProperties(cn, ds1.Tables("DataServer").Rows(0)("ServerPath"), ds1.Tables("DataServer").Rows(0)("ServerBackEnd"), "Admin", "<db-password>")
            Else
                If ds1.Tables("DataServer").Rows(0)("ServerBackEnd") = 1 Then
                    goCn.SetConnectionProperties(cn, ds1.Tables("DataServer").Rows(0)("DataServerName"), clsServer.svrServerName.svrSQLServer, Trim(ds1.Tables("DataServer").Rows(0)("ServerUser")), Trim(ds1.Tables("DataServer").Rows(0)("ServerPassword")), , Trim(ds1.Tables("DataServer").Rows(0)("DatabaseName")))
                Else
                    goCn.SetConnectionProperties(cn, ds1.Tables("DataServer").Rows(0)("ServerPath"), ds1.Tables("DataServer").Rows(0)("ServerBackEnd"), ds1.Tables("DataServer").Rows(0)("ServerUser"), ds1.Tables("DataServer").Rows(0)("ServerPassword"))
                End If
            End If

            ' The lookup runs only if cn is open after SetConnectionProperties; otherwise the user
            ' is told and the grid stays unbound.
            If cn.State <> ConnectionState.Open Then
                MessageBox.Show("Failed to Initialize Server")
            Else
                query = Trim(ds1.Tables("query_info_master").Rows(0)("qi_Query"))

                If ParamN <> "" Then
                    ' Swaps the quoted placeholder for ParamV and doubles any embedded quotes.
                    ' With ParamN "Code" and ParamV "O'Neil", the text '{Code}' becomes 'O''Neil'.
                    query = Replace(query, "'{" + Trim(ParamN) + "}'", "'" + Replace(Trim(ParamV), "'", "''") + "'")
                End If

                ' Clearing first keeps rows from an earlier fill out of the new result.
                If ds1.Tables.Contains("TestData") Then ds1.Tables("TestData").Clear()
                goCn.OpenRecordsetEditable(ds1, query, cn, "TestData")
                If ds1.Tables("TestData").Rows.Count <> 0 Then
                    MySGrid.DataSource = ds1.Tables("TestData")
                Else
                    MessageBox.Show("There is no data", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

            CloseConnection(cn)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' Both connections are closed here because the failure may come before or after mCn
            ' was closed.
            CloseConnection(mCn)
            CloseConnection(cn)
        End Try
    End Sub


    Private Sub GridView1_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        If GridView1.FocusedRowHandle >= 0 Or GridView1.FocusedRowHandle = 0 Then
            Dim dr As DataRow = GridView1.GetDataRow(GridView1.FocusedRowHandle)
            ' Column 0 of the query result is the value returned to the caller, and DBNull becomes
            ' an empty string.
            txtValue.Text = If(IsDBNull(dr(0)), "", dr(0))
        Else
            ' Negative row handles have no data row, so the value is cleared.
            txtValue.Text = ""
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' The empty-value message does not stop the close, so the result is still OK.
        If Trim(txtValue.Text) = "" Then
            MessageBox.Show("No Value is Selected", "TELLEDOR")
        End If
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
