' Moves grid report definitions between the database and XML files, in the direction set by
' PubImportExport before the form loads. On load, cboDomain is filled with the domains the current
' user has rights to. In export mode, each domain change reloads that domain's reports into
' cboReports, in the same order as the RptMain rows in dsRptID. Export writes the chosen report's
' RptMain, RptLevel, RptBand and RptColumn rows to one XML file. Import reads such a file back
' into those four tables and can replace an existing report. Each operation sets up mCn, uses it,
' then closes it.
Imports _telleDor.Constant
Imports System.Data.OleDb
Public Class frmExportRep
    ''' <summary>
    ''' Holds DomainMaster, loaded once for cboDomain, and RptMain, which is rebuilt on each domain
    ''' change in export mode. btnOk_Click finds the selected report in RptMain by
    ''' cboReports.SelectedIndex.
    ''' </summary>
    Dim dsRptID As DataSet = New DataSet
    ''' <summary>
    ''' True means export and False means import. InitData and the handlers read it, so the caller
    ''' must set it before the form loads.
    ''' </summary>
    Public PubImportExport As Boolean
    Dim ExpFileName As String
    ''' <summary>
    ''' Each handler sets this connection's properties, uses it, and closes it through
    ''' MyMain.CloseConnection, on error paths too.
    ''' </summary>
    Dim mCn As OleDbConnection
    Dim cmdStr As String

    Private Sub frmExportRep_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmExportRep_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call InitData()
    End Sub

    ''' <summary>
    ''' Selects the first domain and relabels the button and title for the chosen direction. If the
    ''' user has no domain rows, Rows(0) throws, and the catch shows the message and closes the
    ''' connection.
    ''' </summary>
    Private Sub InitData()
        Try
            Constant.goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "YOUR_DB_PASSWORD")
            cmdStr = "SELECT D.DomainID, D.DomainName FROM DomainMaster AS D  INNER JOIN ARights AS A ON D.DomainID=A.DomainID WHERE A.UserID = " & UserProf.u_UserID
            goCn.OpenRecordsetEditable(dsRptID, cmdStr, mCn, "DomainMaster")
            cboDomain.ValueMember = "DomainID"
            cboDomain.DisplayMember = "DomainName"
            cboDomain.DataSource = dsRptID.Tables("DomainMaster")
            cboDomain.SelectedValue = dsRptID.Tables("DomainMaster").Rows(0)("DomainID")
            If PubImportExport = True Then
                btnOk.Text = "Export"
                Me.Text = "Export Report"

            Else
                btnOk.Text = "Import"
                Me.Text = "Import Report"
                
            End If
          
            MyMain.CloseConnection(mCn)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            MyMain.CloseConnection(mCn)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Reports Cancel to a caller that shows this form as a dialog. Escape closes the form
        ' without setting a result.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' In export mode a report must be picked from the list. In import mode the path in
    ''' cboReports.Text is used, whether it was filled by cboReports_ButtonClick or typed in.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim dr As DialogResult
        If PubImportExport Then
            If cboReports.SelectedIndex = -1 Then
                MessageBox.Show("No Reports Selected", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        If PubImportExport Then

            With SaveFileDialog1
                .Title = "TELLEDOR :- Export Report"
                .AddExtension = True
                .DefaultExt = "XML"
                .Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
                ' The first column of the row is RptId, so report R01 suggests R01.XML. The index
                ' lines up with the row because the cboReports items were added in row order.
                .FileName = dsRptID.Tables("RptMain").Rows(cboReports.SelectedIndex)(0) & ".XML"
                .CheckPathExists = True
            End With


            dr = SaveFileDialog1.ShowDialog(Me)
            If dr = Windows.Forms.DialogResult.OK Then
                Dim ds As DataSet = New DataSet("GridReports")
                Dim SqlStr As String
                Constant.goCn.SetConnectionProperties(mCn, goSvr.DataPath, gSvr, "Admin", KeyPass)


                ' All four queries use the same RptID and DomainID filter, and each fills its own
                ' named table. The file therefore holds every part of one report under the dataset
                ' name GridReports.
                SqlStr = "Select * from RptMain where RptID = '" & SqlText(dsRptID.Tables("RptMain").Rows(cboReports.SelectedIndex)(0)) & "' And DomainID = " & SqlNumber(cboDomain.SelectedValue)
                goCn.OpenRecordsetEditable(ds, SqlStr, mCn, "RptMain")

                SqlStr = "Select * from RptLevel where RptID = '" & SqlText(dsRptID.Tables("RptMain").Rows(cboReports.SelectedIndex)(0)) & "' And DomainID= " & SqlNumber(cboDomain.SelectedValue)
                goCn.OpenRecordsetEditable(ds, SqlStr, mCn, "RptLevel")

                SqlStr = "Select * from RptBand where RptID = '" & SqlText(dsRptID.Tables("RptMain").Rows(cboReports.SelectedIndex)(0)) & "' And DomainID = " & SqlNumber(cboDomain.SelectedValue)
                goCn.OpenRecordsetEditable(ds, SqlStr, mCn, "RptBand")


                SqlStr = "Select * from RptColumn where RptID = '" & SqlText(dsRptID.Tables("RptMain").Rows(cboReports.SelectedIndex)(0)) & "'  And DomainID = " & SqlNumber(cboDomain.SelectedValue)
                goCn.OpenRecordsetEditable(ds, SqlStr, mCn, "RptColumn")

                ' Nothing is written if the report no longer exists in the domain, but the
                ' connection is still closed below.
                If ds.Tables("RptMain").Rows.Count > 0 Then
                    ExpFileName = SaveFileDialog1.FileName
                    Try
                        ds.WriteXml(ExpFileName, XmlWriteMode.WriteSchema)
                        MessageBox.Show("Report Exported Successfully!", "Export Report", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                MyMain.CloseConnection(mCn)
            End If
        Else   ' For Report Import
            Constant.goCn.SetConnectionProperties(mCn, goSvr.DataPath, gSvr, "Admin", KeyPass)

            Dim ds As DataSet = New DataSet("GridReports")
            Dim settings As System.Xml.XmlReaderSettings = New System.Xml.XmlReaderSettings
            settings.DtdProcessing = System.Xml.DtdProcessing.Prohibit
            settings.XmlResolver = Nothing
            Try
                Using reader As System.Xml.XmlReader = System.Xml.XmlReader.Create(cboReports.Text, settings)
                    ds.ReadXml(reader, XmlReadMode.ReadSchema)
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                MyMain.CloseConnection(mCn)
                Exit Sub
            End Try

            If ds.Tables("RptMain").Rows.Count > 0 Then
                ' The match uses the RptID and DomainID from the file's first RptMain row, not the
                ' domain selected in cboDomain. On overwrite, only the three child tables are
                ' cleared here; the RptMain row is deleted later, after its URights are read.
                If Constant.goCn.dbFind("Select RptId from RptMain where rptID = '" & SqlText(ds.Tables("RptMain").Rows(0)("RptID")) & "' And DomainID = " & SqlNumber(ds.Tables("RptMain").Rows(0)("DomainID")), mCn) Then
                    ' No is the default button, so pressing Enter keeps the existing report.
                    If MessageBox.Show("Report with the same Report ID already exist" & ControlChars.CrLf & "Do you want to Overwrite ?", "Import Report Alert", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        MyMain.CloseConnection(mCn)
                        Exit Sub
                    Else
                        goCn.dbCmd("Delete from RptLevel where RptID = '" & SqlText(ds.Tables("RptMain").Rows(0)("RptID")) & "' And DomainID = " & SqlNumber(ds.Tables("RptMain").Rows(0)("DomainID")), mCn)
                        goCn.dbCmd("Delete from RptBand where RptID = '" & SqlText(ds.Tables("RptMain").Rows(0)("RptID")) & "' And DomainID = " & SqlNumber(ds.Tables("RptMain").Rows(0)("DomainID")), mCn)
                        goCn.dbCmd("Delete from RptColumn where RptID = '" & SqlText(ds.Tables("RptMain").Rows(0)("RptID")) & "' And DomainID = " & SqlNumber(ds.Tables("RptMain").Rows(0)("DomainID")), mCn)

                    End If
                End If
                Dim fld As String
                Dim col As DataColumn
                Try
                    'Report Main Import
                    fld = ""

                    ' Builds a bracketed column list from the file's columns. For RptID and
                    ' DomainID this gives ",[RptID],[DomainID]"; Remove drops the leading comma,
                    ' giving "Select [RptID],[DomainID] From RptMain", which is passed to DSUpdate
                    ' with the table name.
                    For Each col In ds.Tables("RptMain").Columns
                        fld = fld & "," & SqlColumn(col.ColumnName)

                    Next
                    fld = fld.Remove(0, 1)
                    fld = "Select " & fld & " From RptMain"
                    Dim dsUrights As DataSet = New DataSet

                    Dim x As Integer
                    ' Reads the existing report's URights before its RptMain row is deleted. This
                    ' lets the imported row keep the access rights already in the database. The
                    ' lookup matches on RptID and DomainID. x is the number of rows found.
                    x = goCn.OpenRecordsetEditable(dsUrights, "Select URights From RptMain where RptId = '" & SqlText(ds.Tables("RptMain").Rows(0)("RptID")) & "' And DomainID = " & SqlNumber(ds.Tables("RptMain").Rows(0)("DomainID")), mCn, "RptMain")
                    If x > 0 Then
                        ds.Tables("RptMain").Rows(0)("URights") = dsUrights.Tables("RptMain").Rows(0)("URights")
                        goCn.dbCmd("Delete from RptMain where RptID = '" & SqlText(ds.Tables("RptMain").Rows(0)("RptID")) & "' And DomainID = " & SqlNumber(ds.Tables("RptMain").Rows(0)("DomainID")), mCn)
                    End If

                    ' RptMain is written first, then the level, band and column tables, each with
                    ' a column list built the same way from its own table in the file.
                    goCn.DSUpdate(ds, mCn, fld, "RptMain")

                    'Report Level Import
                    fld = ""
                    For Each col In ds.Tables("RptLevel").Columns
                        fld = fld & "," & SqlColumn(col.ColumnName)

                    Next
                    fld = fld.Remove(0, 1)
                    fld = "Select " & fld & " From RptLevel"
                    goCn.DSUpdate(ds, mCn, fld, "RptLevel")


                    'Report Band Import
                    fld = ""
                    For Each col In ds.Tables("RptBand").Columns
                        fld = fld & "," & SqlColumn(col.ColumnName)


                    Next
                    fld = fld.Remove(0, 1)
                    fld = "Select " & fld & " From RptBand"
                    goCn.DSUpdate(ds, mCn, fld, "RptBand")

                    'Report Column Import
                    fld = ""
                    For Each col In ds.Tables("RptColumn").Columns
                        fld = fld & "," & SqlColumn(col.ColumnName)

                    Next
                    fld = fld.Remove(0, 1)
                    fld = "Select " & fld & " From RptColumn"
                    goCn.DSUpdate(ds, mCn, fld, "RptColumn")

                    MessageBox.Show(" Report Imported Successfully", "Import Report", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ox As OleDbException
                    MessageBox.Show("Import Process Failed..." & ControlChars.CrLf & _
                            "Error Message: " & ox.Message, "Grid Report Wizard", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try
            End If
            MyMain.CloseConnection(mCn)
        End If
    End Sub

    ''' <summary>
    ''' Export mode only. The old RptMain table is dropped before the reload, so it holds just this
    ''' domain's reports, ordered by RptID. Its row indexes then match the rebuilt cboReports items.
    ''' </summary>
    Private Sub cboDomain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDomain.SelectedIndexChanged
        Try
            If PubImportExport Then
                Dim dr As DataRow
                Dim sqlStr As String
                Constant.goCn.SetConnectionProperties(mCn, goSvr.DataPath, gSvr, "Admin", "YOUR_DB_PASSWORD")
                sqlStr = "Select RptId, RptGroup, RptHead From RptMain where DomainID = " & SqlNumber(cboDomain.SelectedValue) & " Order By RptID"
                If dsRptID.Tables.Contains("RptMain") Then dsRptID.Tables.Remove("RptMain")
                goCn.OpenRecordsetEditable(dsRptID, sqlStr, mCn, "RptMain")
                cboReports.Properties.Items.Clear()
                If dsRptID.Tables("RptMain").Rows.Count > 0 Then

                    For Each dr In dsRptID.Tables("RptMain").Rows
                        ' For RptID R01 and RptHead " Sales ", the item reads "R01 - Sales", with
                        ' the heading trimmed.
                        cboReports.Properties.Items.Add(dr("RptID") & " - " & CType(dr("RptHead"), String).Trim)
                    Next
                End If
                MyMain.CloseConnection(mCn)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            MyMain.CloseConnection(mCn)
        End Try
    End Sub

    Private Sub PanelControl1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelControl1.Paint

    End Sub

    ''' <summary>
    ''' In import mode the button opens a file picker and puts the chosen path in cboReports.Text
    ''' for btnOk_Click to read. In export mode it does nothing.
    ''' </summary>
    Private Sub cboReports_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles cboReports.ButtonClick

        If PubImportExport = False Then

            With OpenFileDialog1
                .Title = "TELLEDOR :- Import Report"
                .DefaultExt = "XML"
                .Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
            End With

            Dim dr As DialogResult

            dr = OpenFileDialog1.ShowDialog(Me)
            If dr = Windows.Forms.DialogResult.OK Then
                cboReports.Text = OpenFileDialog1.FileName
            End If
        End If
    End Sub

    Private Sub cboReports_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReports.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value fits in a quoted SQL literal, so O'Neil becomes O''Neil.
    ''' Nothing or DBNull gives an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Wraps the name in brackets and doubles each closing bracket, so a]b becomes [a]]b].
    ''' </summary>
    Private Function SqlColumn(ByVal name As String) As String
        Return "[" & Convert.ToString(name).Replace("]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Returns the trimmed text unchanged if it parses as an invariant-culture number, and the word
    ''' NULL otherwise. For example, " 12 " gives 12 and 1e3 stays 1e3, while 1,000 or an empty
    ''' value gives NULL, so a filter like DomainID = NULL matches no rows.
    ''' </summary>
    Private Function SqlNumber(ByVal value As Object) As String
        Dim text As String = Convert.ToString(value).Trim
        Dim parsed As Double
        If Double.TryParse(text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, parsed) Then
            Return text
        End If
        Return "NULL"
    End Function
End Class
