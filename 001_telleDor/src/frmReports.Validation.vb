' Checks user input on the report-definition form and issues new report IDs. Each Validating
' handler runs when its box loses focus; most test the trimmed text against a character pattern
' and set e.Cancel to keep focus on a bad entry. The band ID check looks up ds1's cached RptBand
' table using the RptID and RptLevelID of CurrentDataRow. GenRptID loads the Main_RptID table into
' ds1, derives the next ID from it and writes that value back to the database.
Option Explicit On
Option Strict Off
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Convert
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports System.Text.RegularExpressions

Partial Public Class frmReports

    Inherits System.Windows.Forms.Form
    Enum ViewMode
        View = 0
        Adding = 1
        Editing = 2
    End Enum
    Private Sub txtRptBandIDc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtRptBandIDc.Validating
        ' A band ID of 1 skips the lookup. Any other value must match a cached RptBand row for the
        ' current row's RptID and RptLevelID.
        If txtRptBandIDc.Text <> 1 Then
            Dim drCheck2 As DataRow() = ds1.Tables("RptBand").Select("RptID = '" & Trim(CurrentDataRow.Item("RptID") & "' AND RptLevelID = '" & Trim(CurrentDataRow.Item("RptLevelID") & "'" & " AND RptBandID = " & txtRptBandIDc.Text)))
            If drCheck2.Length = 0 Then
                MessageBox.Show("BandId not Avilable", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Instead of cancelling, the box is reset to 1, the value the check accepts
                ' without a lookup, so focus still moves on.
                txtRptBandIDc.Text = "1"
            End If
        End If
    End Sub

    Private Sub txtAppName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAppName.Validating
        If Trim(txtAppName.Text) <> "" Then

        End If
    End Sub

    Private Sub txtRptHead_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtRptHead.Validating

    End Sub

    Private Sub txtLevelHead_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLevelHead.Validating
        Dim regex As Regex
        Dim RegexPattern As String
        ' Letters, digits and whitespace only, at most 255 characters after trimming. An empty box
        ' also matches because the minimum count is zero, so "Level 2" and "" pass while "Level-2"
        ' fails.
        RegexPattern = "^[a-zA-Z0-9\s]{0,255}$"
        regex = New Regex(RegexPattern)
        If Not regex.IsMatch(txtLevelHead.Text.Trim()) Then
            MessageBox.Show("Please enter a valid Level Name!!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.Cancel = True
        End If
    End Sub

    Private Sub txtRptBandCap_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtRptBandCap.Validating
        Dim regex As Regex
        Dim RegexPattern As String
        ' Same rule as the level name but capped at 200 characters.
        RegexPattern = "^[a-zA-Z0-9\s]{0,200}$"
        regex = New Regex(RegexPattern)
        If Not regex.IsMatch(txtRptBandCap.Text.Trim()) Then
            MessageBox.Show("Please enter a valid Band Caption!!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.Cancel = True
        End If
    End Sub

    Private Sub txtRptBandNm_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtRptBandNm.Validating
        Dim regex As Regex
        Dim RegexPattern As String
        ' Whitespace is not allowed here, unlike the caption, so "BandA" passes and "Band A"
        ' fails.
        RegexPattern = "^[a-zA-Z0-9]{0,200}$"
        regex = New Regex(RegexPattern)
        If Not regex.IsMatch(txtRptBandNm.Text.Trim()) Then
            MessageBox.Show("Please enter a valid Band Name!!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.Cancel = True
        End If
    End Sub

    Private Sub txtColCaption_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtColCaption.Validating
        Dim regex As Regex
        Dim RegexPattern As String
        ' Parentheses, hyphen and underscore are also allowed, so "Net (USD)" passes and "Net/USD"
        ' fails.
        RegexPattern = "^[a-zA-Z0-9()\-_\s]{0,255}$"
        regex = New Regex(RegexPattern)
        If Not regex.IsMatch(txtColCaption.Text.Trim()) Then
            MessageBox.Show("Please enter a valid Column Caption!!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.Cancel = True
        End If
    End Sub

    Private Sub txtFieldName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtFieldName.Validating
        Dim regex As Regex
        Dim RegexPattern As String
        ' Same character set and length limit as the column caption.
        RegexPattern = "^[a-zA-Z0-9()\-_\s]{0,255}$"
        regex = New Regex(RegexPattern)
        If Not regex.IsMatch(txtFieldName.Text.Trim()) Then
            MessageBox.Show("Please enter a valid Field Name!!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.Cancel = True
        End If
    End Sub

    Private Function GenRptID() As String
        Dim strSQL As String
        Dim tmpcnExe As OleDbConnection
        Try
            GenRptID = ""
            tmpcnExe = New OleDbConnection
            goCn.SetConnectionProperties(tmpcnExe, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "YOUR_DB_PASSWORD", Nothing, Nothing)
            ' Clearing drops rows from an earlier call so the maximum is taken over the newly
            ' loaded rows.
            If ds1.Tables.Contains("Main_RptID") = True Then
                ds1.Tables("Main_RptID").Clear()
            End If
            strSQL = "SELECT * FROM Main_RptID"
            goCn.OpenRecordsetEditable(ds1, strSQL, tmpcnExe, "Main_RptID")
            ' The next number is the stored maximum plus one, padded to six digits, so a maximum
            ' of "000041" yields "000042". Any failure shows a message and returns "".
            GenRptID = CStr(CLng(TCN(ds1.Tables("Main_RptID").Compute("Max(RptID)", ""), True)) + 1).Trim.PadLeft(6, "0"c)
            ' The first row's first column is overwritten with the new ID, so the table keeps the
            ' last number issued. If the table is empty, this throws and the Catch below returns
            ' "".
            ds1.Tables("Main_RptID").Rows(0).Item(0) = GenRptID
            ' Saving the new value means the next call starts from it rather than issuing the same
            ' ID again.
            goCn.DSUpdate(ds1, tmpcnExe, strSQL, "Main_RptID")
            CloseConnection(tmpcnExe)
        Catch ex As Exception
            GenRptID = ""
            MessageBox.Show(ex.Message, "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

End Class
