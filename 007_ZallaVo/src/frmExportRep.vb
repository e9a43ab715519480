' This form either exports one report definition from the database to an XML file or imports such
' a file back into the database. PubExportImport picks the mode: True means export and False means
' import. In export mode, Load fills cboReports with report IDs, and OK writes that report's
' RptMain, RptLevel, RptBand and RptColumn rows, plus RptStyle if chosen, into one DataSet saved
' with its schema. In import mode, the combo's button picks a file and OK reads it back, offering
' to replace a report with the same ID. Each action opens mCn through goCn and closes it when
' done.
Option Strict Off
Option Explicit On 
Imports System.Data.OleDb
Imports System.Xml



Public Class frmExportRep
    ''' <summary>
    ''' Holds the RptMain list loaded in export mode. Its rows are in the same order as the combo
    ''' items, so btnOK_Click uses cboReports.SelectedIndex directly as a row index.
    ''' </summary>
    Dim dsRptId As New DataSet
    ''' <summary>
    ''' Must be set before the form loads, because Load reads it to set the captions and decide
    ''' whether to fill the list.
    ''' </summary>
    Public PubExportImport As Boolean
    Dim ExpFileName As String

    Private Sub frmExportRep_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        

        If PubExportImport = True Then
            goCn.SetConnectionProperties(mCn, goSvr.DataPath, gSvr, "Admin", "<db-password>", Nothing, Nothing)
            btnOK.Text = "Export"
            Me.Text = "Export Report"
            Dim str As String = "Select RptId,RptHead from RptMain order by RptID"
            ' Each item reads "RptID - RptHead", for example "R01 - Sales". If the query returns
            ' no rows, the combo stays empty and OK returns at once, since SelectedIndex stays
            ' below 0.
            dsRptId = goCn.OpenRecordsetEditable(dsRptId, str, mCn, "RptMain")
            If dsRptId.Tables("RptMain").Rows.Count > 0 Then
                For Each dr As DataRow In dsRptId.Tables("RptMain").Rows
                    cboReports.Properties.Items.Add(dr("RptID") & " - " & dr("RptHead"))
                Next
            End If
            ' The connection is closed right after listing; each OK click opens its own.
            CloseConnection(mCn)
        Else
            btnOK.Text = "Import"
            Me.Text = "Import Report"
        End If

    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a '...' SQL literal, turning O'Brien into
    ''' O''Brien. Convert.ToString turns Nothing into an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Replace(Convert.ToString(value), "'", "''")
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If PubExportImport = True Then
            If cboReports.SelectedIndex < 0 Then Exit Sub
            With SaveFileDialog1
                .AddExtension = True
                .DefaultExt = "XML"
                .Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
                ' The suggested file name is the report's RptID plus ".XML".
                .FileName = dsRptId.Tables(0).Rows(cboReports.SelectedIndex)(0) & ".XML"
                .CheckPathExists = True
            End With
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' All tables go into one DataSet named GridReports. Import then finds each table
                ' again by its name in the file.
                Dim dsGridLayout As New DataSet("GridReports")
                goCn.SetConnectionProperties(mCn, goSvr.DataPath, gSvr, "Admin", "<db-password>", Nothing, Nothing)
                Dim str As String = "Select * from RptMain where RptID = '" & SqlText(dsRptId.Tables(0).Rows(cboReports.SelectedIndex)(0)) & "'"
                dsGridLayout = goCn.OpenRecordsetEditable(dsGridLayout, str, mCn, "RptMain")
                str = "Select * from RptLevel where RptID = '" & SqlText(dsRptId.Tables(0).Rows(cboReports.SelectedIndex)(0)) & "'"
                dsGridLayout = goCn.OpenRecordsetEditable(dsGridLayout, str, mCn, "RptLevel")
                str = "Select * from RptBand where RptID = '" & SqlText(dsRptId.Tables(0).Rows(cboReports.SelectedIndex)(0)) & "'"
                dsGridLayout = goCn.OpenRecordsetEditable(dsGridLayout, str, mCn, "RptBand")
                str = "Select * from RptColumn where RptID = '" & SqlText(dsRptId.Tables(0).Rows(cboReports.SelectedIndex)(0)) & "'"
                dsGridLayout = goCn.OpenRecordsetEditable(dsGridLayout, str, mCn, "RptColumn")
                ' RptStyle is read whole, not filtered by RptID, so every style row is exported.
                If chkStyles.Checked = True Then
                str = "Select * from RptStyle"
                dsGridLayout = goCn.OpenRecordsetEditable(dsGridLayout, str, mCn, "RptStyle")
                End If
                ' Nothing is written if the chosen report is no longer in RptMain.
                If dsGridLayout.Tables("RptMain").Rows.Count > 0 Then
                    ExpFileName = SaveFileDialog1.FileName
                    If Trim(ExpFileName) <> "" Then
                        ' The whole path is lowercased, then "data" goes in before the first
                        ' ".xml", so "C:\Out\R01.XML" becomes "c:\out\r01data.xml". A name with no
                        ' ".xml" gives RPos 0 and is kept as it is.
                        ExpFileName = LCase(ExpFileName)
                        Dim RPos As Int16 = InStr(ExpFileName, ".xml", CompareMethod.Text)
                        If RPos > 0 Then ExpFileName = ExpFileName.Insert(RPos - 1, "data")
                        MsgBox(ExpFileName)
                        Dim Fom As New FrmMain
                    End If
                    Try
                        ' WriteSchema puts the schema inline, so that ReadSchema on import
                        ' rebuilds the tables with their column types.
                        dsGridLayout.WriteXml(ExpFileName, XmlWriteMode.WriteSchema)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                CloseConnection(mCn)
            End If
        Else
            ' In import mode, the combo text holds the file path, not a report.
            If Trim(cboReports.Text) = "" Then Exit Sub
            Dim dsGridLayout As New DataSet("GridReports")
            goCn.SetConnectionProperties(mCn, goSvr.DataPath, gSvr, "Admin", "<db-password>", Nothing, Nothing)
            ' The reader refuses DTDs and resolves no external resources while loading the file.
            Dim xmlSettings As New XmlReaderSettings
            xmlSettings.DtdProcessing = DtdProcessing.Prohibit
            xmlSettings.XmlResolver = Nothing
            Using xmlRdr As XmlReader = XmlReader.Create(cboReports.Text, xmlSettings)
                dsGridLayout.ReadXml(xmlRdr, XmlReadMode.ReadSchema)
            End Using
            If dsGridLayout.Tables("RptMain").Rows.Count > 0 Then
                ' Only the first RptMain row's RptID is checked. A file made by this form's export
                ' holds exactly one such row.
                If goCn.dbFind("Select RptId from RptMain where rptID = '" & SqlText(dsGridLayout.Tables("RptMain").Rows(0)("RptID")) & "'", mCn) = True Then
                    ' The default button is No, so pressing Enter keeps the existing report.
                    If MessageBox.Show("Report with the same Report ID already exist" & Chr(13) & Chr(10) & _
                    "Do you want to Overwrite ?", "Import Report Alert", MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    Else
                        ' The old rows for this RptID are removed from every table so that the
                        ' imported rows can take their place.
                        goCn.dbCmd("Delete from RptMain where RptID = '" & SqlText(dsGridLayout.Tables("RptMain").Rows(0)("RptID")) & "'", mCn)
                        goCn.dbCmd("Delete from RptLevel where RptID = '" & SqlText(dsGridLayout.Tables("RptMain").Rows(0)("RptID")) & "'", mCn)
                        goCn.dbCmd("Delete from RptBand where RptID = '" & SqlText(dsGridLayout.Tables("RptMain").Rows(0)("RptID")) & "'", mCn)
                        goCn.dbCmd("Delete from RptColumn where RptID = '" & SqlText(dsGridLayout.Tables("RptMain").Rows(0)("RptID")) & "'", mCn)
                        ' Styles are deleted here only when the file carries RptStyle and the
                        ' Styles box is checked.
                        If dsGridLayout.Tables.Contains("RptStyle") And chkStyles.Checked Then
                            goCn.dbCmd("Delete from RptStyle where RptID = '" & SqlText(dsGridLayout.Tables("RptMain").Rows(0)("RptID")) & "'", mCn)
                        End If
                    End If
                End If
                Try
                    ' Each table is passed to goCn.DSUpdate with a select over the whole target
                    ' table. Only OleDbException is caught and reported.
                    goCn.DSUpdate(dsGridLayout, mCn, "Select * from RptMain", "RptMain")
                    goCn.DSUpdate(dsGridLayout, mCn, "Select * from RptLevel", "RptLevel")
                    goCn.DSUpdate(dsGridLayout, mCn, "Select * from RptBand", "RptBand")
                    goCn.DSUpdate(dsGridLayout, mCn, "Select * from RptColumn", "RptColumn")
                    If dsGridLayout.Tables.Contains("RptStyle") Then
                        If chkStyles.Checked Then
                            ' Before the styles are written, existing styles are deleted for every
                            ' RptID found in the file. This also happens for a report that did not
                            ' exist before, and a repeated RptID simply runs the delete again.
                            For Each drStyle As DataRow In dsGridLayout.Tables("RptStyle").Rows
                                goCn.dbCmd("Delete from RptStyle where RptID = '" & SqlText(drStyle("RptID")) & "'", mCn)
                            Next
                            goCn.DSUpdate(dsGridLayout, mCn, "Select * from RptStyle", "RptStyle")
                        End If
                    End If
                    MessageBox.Show("Imported Successfully", "Grid Report Wizard", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch oleExp As OleDbException
                    MessageBox.Show("Import Process Failed..." & Chr(13) & Chr(10) & "Error Message: " & oleExp.Message, "Grid Report Wizard", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try
            End If
            CloseConnection(mCn)
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub cboReports_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles cboReports.ButtonClick
        ' The combo's button opens a file picker only in import mode.
        If PubExportImport = False Then
            With OpenFileDialog1
                .DefaultExt = "XML"
                .Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
            End With
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The chosen path becomes the combo text, which btnOK_Click then reads.
                cboReports.Text = OpenFileDialog1.FileName
            End If
        End If
    End Sub
End Class
