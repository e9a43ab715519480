Imports System.Data.OleDb


Public Class frmQueryEdit
    Inherits System.Windows.Forms.Form
    Public QEqueryID As Integer
    Public QEDomainID As Integer
    Public QERptID As String
    Public QELevelID As String
    Public dsQuery As New DataSet
    Public tboQueryStore As String
    Private mCn As OleDbConnection
    Private ds As New DataSet
    Private cmdStr As String
    Private cmdQry As String


    ''' <summary>
    ''' Escape closes the form without setting DialogResult, so a caller that opened it with
    ''' ShowDialog gets Cancel rather than the OK that btnSave gives.
    ''' </summary>
    Private Sub frmQueryEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmQueryEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The query-store table name has to be resolved here, before btnExecuteSQL builds its
        ' first SELECT from tboQueryStore.
        AssignTableNames()
    End Sub

    Private Sub FindAndColor(ByVal SearchText As String, ByVal HighlightColor As Color, ByVal MatchCase As Boolean, ByVal WholeWords As Boolean)
        Dim intS As Integer
        Dim iStart As Integer
        Dim FindOptions As RichTextBoxFinds
        Dim SLen As Integer

        Try

            ' Each pass searches from iStart to the end of the text, and RichTextBox.Find selects
            ' the match it returns so that SelectionColor paints just that text.
            iStart = 0
            If SearchText Is Nothing Then
                Exit Sub
            End If
            Select Case True
                Case MatchCase And WholeWords
                    FindOptions = RichTextBoxFinds.WholeWord Or RichTextBoxFinds.MatchCase
                Case MatchCase
                    FindOptions = RichTextBoxFinds.MatchCase
                Case WholeWords
                    FindOptions = RichTextBoxFinds.WholeWord
                Case Else
                    FindOptions = RichTextBoxFinds.None
            End Select

            ' iStart moves forward by the search length from the previous start, not from the
            ' match, so one match can be found several times. For example, with "OR" at index 5
            ' the searches start at 0, 2 and 4, each finding 5, then at 6, which finds nothing and
            ' ends the loop.
            SLen = SearchText.Length
            Do
                intS = txtQuery.Find(SearchText, iStart, FindOptions)
                If intS > -1 Then
                    txtQuery.SelectionColor = Color.Blue
                End If
                iStart += SLen
            Loop While intS > -1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnExecuteSQL_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnExecuteSQL.ItemClick
        Try

        Catch ex As Exception

        End Try
        ' The first three reads use the application's own store, which holds the saved query, its
        ' data server row and its parameter list. Each read goes into a named table in ds, and the
        ' code below requires Rows(0) of QueryStore and DataServer to exist.
        goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "<password>")
        cmdStr = "Select * from " & tboQueryStore & " WHERE qi_ID=" & QEqueryID
        goCn.OpenRecordsetEditable(ds, cmdStr, mCn, "QueryStore")

        cmdStr = "Select * from DataServer WHERE ServerID=" & ds.Tables("QueryStore").Rows(0).Item("ServerID")
        goCn.OpenRecordsetEditable(ds, cmdStr, mCn, "DataServer")

        ' The join lists the name of every parameter defined for this query, and each name matches
        ' a {Name} placeholder in the stored SQL text.
        cmdStr = "select PM.ParameterID,PM.ParamName ,PQM.QueryID, PQM.ParamValue FROM " & _
        " Para_Master AS PM INNER JOIN Para_Query_Master AS PQM " & _
        " ON PM.ParameterID = PQM.ParameterID" & _
        " WHERE PQM.QueryID = " & QEqueryID

        goCn.OpenRecordsetEditable(ds, cmdStr, mCn, "ParaQuery")
        CloseConnection(mCn)

        Dim myConnTest As New OleDbConnection
        ' The target connection is chosen from the DataServer row. With no ServerUser it uses
        ' ServerPath with default credentials. Backend 1 uses DataServerName and DatabaseName with
        ' trimmed credentials, and any other backend uses ServerPath with the stored credentials
        ' untrimmed.
        If IsDBNull(ds.Tables("DataServer").Rows(0).Item("ServerUser")) Then
            goCn.SetConnectionProperties(myConnTest, ds.Tables("DataServer").Rows(0).Item("ServerPath"), ds.Tables("DataServer").Rows(0).Item("ServerBackEnd"), "Admin", "<password>")
        Else
            If ds.Tables("DataServer").Rows(0).Item("ServerBackEnd") = 1 Then
                goCn.SetConnectionProperties(myConnTest, ds.Tables("DataServer").Rows(0).Item("DataServerName"), 1, Trim(ds.Tables("DataServer").Rows(0).Item("ServerUser")), Trim(ds.Tables("DataServer").Rows(0).Item("ServerPassword")), , Trim(ds.Tables("DataServer").Rows(0).Item("DatabaseName")))
            Else
                goCn.SetConnectionProperties(myConnTest, ds.Tables("DataServer").Rows(0).Item("ServerPath"), ds.Tables("DataServer").Rows(0).Item("ServerBackEnd"), ds.Tables("DataServer").Rows(0).Item("ServerUser"), ds.Tables("DataServer").Rows(0).Item("ServerPassword"))
            End If

        End If

        ' The query runs only if the connection is open after setup. Otherwise a message is shown
        ' and the grid keeps whatever it held before.
        If myConnTest.State = ConnectionState.Open Then
            Dim myrow As DataRow
            Dim paravalue As frmParamValue
            cmdQry = Trim(ds.Tables("QueryStore").Rows(0).Item("qi_Query"))
            If ds.Tables("ParaQuery").Rows.Count <> 0 Then
                For Each myrow In ds.Tables("ParaQuery").Rows()
                    paravalue = New frmParamValue
                    paravalue.sParaName = myrow("ParamName")
                    ' One modal prompt is shown per parameter, in the order the ParaQuery rows
                    ' were returned.
                    paravalue.ShowDialog()
                    If paravalue.DialogResult = Windows.Forms.DialogResult.OK Then
                        ' Replace with start 1 substitutes every occurrence of the placeholder,
                        ' and the match is case-sensitive. If the prompt is not confirmed with OK,
                        ' the placeholder stays in the SQL as written.
                        cmdQry = Replace(cmdQry, "{" & Trim(myrow("ParamName")) & "}", paravalue.sParamVal, 1)
                    End If
                Next
            End If
            goCn.OpenRecordsetEditable(ds, cmdQry, myConnTest, "TestData")
            CloseConnection(myConnTest)
            GridControl1.DataSource = ds.Tables("TestData")
        Else
            MessageBox.Show("Failed to Initialize Server")
        End If
        ' The editor shows the SQL after parameter substitution. When the connection failed,
        ' cmdQry still holds the text from the previous run, if there was one.
        txtQuery.Text = cmdQry

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        txtQuery.SuspendLayout()
        ' Matching is case-insensitive and not limited to whole words, so short tokens such as
        ' "OR" or "AND" are also colored where they appear inside longer words like ORDER.
        FindAndColor("SELECT", Color.Blue, False, False)
        FindAndColor("FROM", Color.Blue, False, False)
        FindAndColor("WHERE", Color.Blue, False, False)
        FindAndColor("ORDER BY", Color.Blue, False, False)
        FindAndColor("AND", Color.Blue, False, False)
        FindAndColor("OR", Color.Blue, False, False)
        FindAndColor("GROUP BY", Color.Blue, False, False)
        FindAndColor("HAVING", Color.Blue, False, False)
        FindAndColor("LEFT JOIN", Color.Blue, False, False)
        FindAndColor("RIGHT JOIN", Color.Blue, False, False)
        FindAndColor("INNER JOIN", Color.Blue, False, False)
        FindAndColor("UNION ALL", Color.Blue, False, False)
        FindAndColor("IIF(", Color.Blue, False, False)
        FindAndColor(")", Color.Blue, False, False)
        FindAndColor("(", Color.Blue, False, False)
        FindAndColor("STR(", Color.Blue, False, False)
        FindAndColor("=", Color.Blue, False, False)
        FindAndColor("+", Color.Blue, False, False)
        FindAndColor(";", Color.Blue, False, False)
        ' Every Find left a selection behind, so the caret is moved to the end with nothing
        ' selected.
        txtQuery.SelectionStart = txtQuery.Text.Length
        txtQuery.SelectionLength = 0
        txtQuery.ResumeLayout()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub btnGenRptCols_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGenRptCols.ItemClick
        ' TestData exists only after btnExecuteSQL has run a query, and its column types drive
        ' RetColumnType below.
        If ds.Tables.Contains("TestData") Then
            '''''''''''''''''''Check for Pre Existing Columns for that report'''''''''''''''
            Dim myrow As DataRow
            Dim rowIndex As Integer
            Dim ans As Integer
            Dim GridCol As DevExpress.XtraGrid.Columns.GridColumn
            Dim SelectRows() As DataRow
            ' Existing column definitions for this report are found by RptID and RptLevelId, which
            ' are compared as quoted strings, and DomainId, which is compared as a number.
            SelectRows = dsQuery.Tables("RptColumn").Select("RptID = '" & QERptID & "' and RptLevelId = '" & QELevelID & "' and DomainId = " & QEDomainID)
            If SelectRows.Length > 0 Then
                ans = MessageBox.Show("Already some columns are Exist." & vbCrLf & "Click Yes to Delete Existing Columns or " & vbCrLf & _
                                    "Click No to Delete Columns First and Save Report Details.", "Alert", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                ' Choosing No leaves the existing rows untouched and adds nothing. Choosing Yes
                ' deletes them before the new set is generated.
                If ans = vbNo Then
                    Exit Sub
                End If
                For Each myrow In SelectRows
                    myrow.Delete()
                Next
            End If
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim NewRow As DataRow
            ' The outer loop walks visible positions and the inner loop picks the column shown at
            ' each position, so rows are added in on-screen order. Hidden columns have
            ' VisibleIndex -1 and are skipped.
            For rowIndex = 0 To GridView1.Columns.Count
                For Each GridCol In GridView1.Columns
                    If GridCol.VisibleIndex = rowIndex Then
                        NewRow = dsQuery.Tables("RptColumn").NewRow()
                        With NewRow
                            .Item("DomainId") = QEDomainID
                            .Item("RptID") = QERptID
                            .Item("RptLevelID") = QELevelID
                            .Item("RptBandID") = 1
                            ' A column at visible position 0 named "amount" becomes RptColID 1,
                            ' ColOrder 1, ColName "Camount" and caption "Amount".
                            .Item("RptColID") = rowIndex + 1
                            .Item("ColOrder") = rowIndex + 1
                            .Item("ColName") = "C" & GridCol.FieldName
                            .Item("ColCaption") = StrConv(GridCol.FieldName, vbProperCase)
                            .Item("FieldName") = GridCol.FieldName
                            .Item("AutoFillDn") = True
                            .Item("BestFit") = False
                            .Item("ColumnType") = RetColumnType(GridCol.FieldName.ToString())
                            .Item("ShowBtnMod") = 0
                            .Item("SortOrder") = "N"
                            .Item("HeaderStyle") = 1
                            .Item("Style") = 1
                            .Item("ColVisible") = True
                            ' Numeric columns ("N") get a sum summary ("S") with format "#0" for
                            ' both the group and total summaries. All other types get "N" and an
                            ' empty format.
                            .Item("GrpSmyType") = IIf(.Item("ColumnType") = "N", "S", "N")
                            .Item("GrpDisplayFmt") = IIf(.Item("ColumnType") = "N", "#0", "")
                            .Item("GrpFieldNm") = GridCol.FieldName
                            .Item("SmyType") = IIf(.Item("ColumnType") = "N", "S", "N")
                            .Item("SmyDisplayFmt") = IIf(.Item("ColumnType") = "N", "#0", "")
                            .Item("SmyFieldNm") = GridCol.FieldName
                            .Item("Width") = GridCol.Width
                            .Item("MinWidth") = GridCol.Width
                            .Item("rCount") = 0
                            .Item("BandRowId") = 0
                            .Item("GroupIndex") = 0
                            .Item("IsEditable") = False
                            .Item("ColFixed") = 0
                            If .Item("ColumnType") = "D" Then
                                .Item("DisplayFmt") = "dd/MM/yyyy"
                            End If
                            .Item("IsPivot") = False
                            .Item("PivotArea") = 0
                            .Item("SummaryCatg") = 0
                            .Item("SummaryType") = -1
                            .Item("SummaryVariationType") = 0
                            .Item("GroupInterval") = 0
                            .Item("IsDefault") = True

                        End With
                        ' A row that the table rejects, for example one that breaks a constraint,
                        ' is reported and skipped, and the loop goes on to the next column.
                        Try
                            dsQuery.Tables("RptColumn").Rows.Add(NewRow)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                    End If

                Next
            Next
            ' This message appears after the loop however many rows were actually added.
            MessageBox.Show("Columns Created Successfully", "Grid Wizard", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Data Not Found," & vbCrLf & "Execute Query First", "Grid Wizard", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Maps the .NET type of a TestData column to a one-letter code: "C" for strings and any
    ''' unlisted type, "N" for integer, floating and decimal types, "L" for Boolean and "D" for
    ''' DateTime.
    ''' </summary>
    Private Function RetColumnType(ByVal fieldname As String)
        Dim coltype As Object
        coltype = ""
        Try
            Select Case ds.Tables("TestData").Columns(fieldname).DataType.ToString
                Case "System.String"            '.DataType    System.String,System.Int32
                    coltype = "C"
                Case "System.Int16"
                    coltype = "N"
                Case "System.Int32"
                    coltype = "N"
                Case "System.Int64"
                    coltype = "N"
                Case "System.Byte"
                    coltype = "N"
                Case "System.Single"
                    coltype = "N"
                Case "System.Double"
                    coltype = "N"
                Case "System.Decimal"
                    coltype = "N"
                Case "System.Boolean"
                    coltype = "L"
                Case "System.DateTime"
                    coltype = "D"
                Case Else
                    coltype = "C"
            End Select
        Catch ex As Exception
            ' If the column is missing from TestData the lookup fails, a message is shown, and the
            ' function returns the initial empty string.
            MessageBox.Show(ex.Message, "Return Col Types")
        End Try
        Return coltype
    End Function

    Private Sub btnSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSave.ItemClick
        ' Columns generated into dsQuery are not written anywhere by this form. They stay in that
        ' DataSet, and OK tells the caller that the dialog was confirmed.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Sub AssignTableNames()
        ' The result is kept in tboQueryStore and concatenated into the QueryStore SELECT in
        ' btnExecuteSQL.
        tboQueryStore = goSvr.GetTableName("", "query_info_master", 0)
    End Sub

    ''' <summary>
    ''' Closing without setting DialogResult means the caller sees Cancel, even if dsQuery was
    ''' already changed by btnGenRptCols.
    ''' </summary>
    Private Sub btnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnExit.ItemClick
        Me.Close()
    End Sub
End Class
