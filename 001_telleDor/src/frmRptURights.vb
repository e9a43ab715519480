' Lets the current user grant other users in the selected domain rights on the private reports
' they own, shown as a grid of checkboxes. On load, users, active rights, the owner's private
' reports and the existing report-rights rows are read into one DataSet, then expanded into
' MainTable with one row per report and user pair and one Boolean column per right. Saving turns
' each row's ticked rights back into a comma-separated flag list, updating rows that already have
' a stored entry and inserting the rest. All steps share dsRptURights and the tbo* table-name
' fields.
Imports System.Data.OleDb
Public Class frmRptURights
    Dim mCn As OleDb.OleDbConnection
    Dim dsRptURights As New DataSet
    Dim sStr As String
    Dim tboUser, tboUm, tboRhtMast As String
    Dim tboRptMain, tboRptUrht As String
    Dim dtMain As New DataTable
    Private Sub frmRptURights_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Pressing Escape anywhere on the form closes it, the same as the Exit button.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmRptURights_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Table names must be assigned first, because every query InitData builds concatenates
        ' these fields.
        Call AssignTableNames()
        Call InitData()
        GridView1.Columns("User_Name").OptionsColumn.AllowEdit = False
        GridView1.Columns("Report_Id").OptionsColumn.AllowEdit = False
        GridView1.Columns("Report_Caption").OptionsColumn.AllowEdit = False
        ' A VisibleIndex of -1 hides User_ID and HasEntry; they stay in the row for SaveDetails to
        ' read.
        GridView1.Columns("User_ID").VisibleIndex = -1
        GridView1.Columns("HasEntry").VisibleIndex = -1
        Label1.Text = "Selected Domain: " & u_dDomainName
    End Sub

    Private Sub InitData()
        goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "YOUR_DB_PASSWORD", Nothing, Nothing)
        ' Lists users in the selected domain, joined to UserMaster for their names, leaving out
        ' the current user so nobody edits their own rights.
        sStr = " SELECT UM.UserID, UM.UserName, U.DomainID FROM " & tboUm & " AS UM " & _
        "INNER JOIN " & tboUser & " AS U ON UM.UserID=U.UserID " & _
        " WHERE U.DomainID = " & u_dDomainId & " AND U.UserID <> " & u_UserID
        ' Each call fills the DataSet table named by its last argument, which is how later code
        ' finds these rows by table name.
        goCn.OpenRecordsetEditable(dsRptURights, sStr, mCn, tboUser)
        sStr = " SELECT RightFlag, RightDescription" & " FROM " & tboRhtMast & " WHERE RightType=1 AND IsActive=1"
        goCn.OpenRecordsetEditable(dsRptURights, sStr, mCn, tboRhtMast)
        ' Only private reports in this domain owned by the current user are offered.
        sStr = " SELECT RptID, RptHead, DomainID FROM " & tboRptMain & " WHERE DomainID = " & u_dDomainId & " AND IsPublic = 0 AND OwnerUser = " & u_UserID
        goCn.OpenRecordsetEditable(dsRptURights, sStr, mCn, tboRptMain)
        sStr = " SELECT RptID, UserID, Rights FROM " & tboRptUrht
        goCn.OpenRecordsetEditable(dsRptURights, sStr, mCn, tboRptUrht)
        Dim col1 As New DataColumn("User_Name", System.Type.GetType("System.String"))
        dtMain.Columns.Add(col1)
        Dim col5 As New DataColumn("User_ID", System.Type.GetType("System.String"))
        dtMain.Columns.Add(col5)
        Dim col2 As New DataColumn("Report_Id", System.Type.GetType("System.String"))
        dtMain.Columns.Add(col2)
        Dim col3 As New DataColumn("Report_Caption", System.Type.GetType("System.String"))
        dtMain.Columns.Add(col3)
        Dim drRow As DataRow, drNew As DataRow
        ' Adds one Boolean column per active right, named by its trimmed description, so right
        ' descriptions must be distinct or Columns.Add throws.
        For Each drRow In dsRptURights.Tables(tboRhtMast).Rows
            Dim col4 As New DataColumn(CStr(drRow.Item("RightDescription")).Trim, System.Type.GetType("System.Boolean"))
            dtMain.Columns.Add(col4)
        Next
        Dim col6 As New DataColumn("HasEntry", System.Type.GetType("System.Boolean"))
        dtMain.Columns.Add(col6)
        dtMain.TableName = "MainTable"
        dsRptURights.Tables.Add(dtMain)

        ' Builds the cross product of reports and users. For example, 2 reports and 3 users give 6
        ' rows, each with all right columns DBNull until filled below.
        For Each drRow In dsRptURights.Tables(tboRptMain).Rows
            Dim drRow1 As DataRow
            For Each drRow1 In dsRptURights.Tables(tboUser).Rows
                drNew = dsRptURights.Tables("MainTable").NewRow
                drNew.Item("User_Name") = Trim(drRow1.Item("UserName"))
                drNew.Item("Report_Id") = Trim(drRow.Item("RptID"))
                drNew.Item("Report_Caption") = Trim(drRow.Item("RptHead"))
                drNew.Item("User_ID") = Trim(drRow1.Item("UserID"))
                dsRptURights.Tables("MainTable").Rows.Add(drNew)
            Next
        Next
        Dim sRights As String, sRightsArray() As String
        For Each drNew In dsRptURights.Tables("MainTable").Rows
            Dim drSelect() As DataRow
            ' Looks up the stored rights for this report and user pair; only the first match is
            ' used.
            drSelect = dsRptURights.Tables(tboRptUrht).Select("RptID='" & Trim(drNew("Report_ID")) & "' AND UserID = " & drNew("User_ID"))
            If drSelect.Length <> 0 Then
                sRights = Trim(drSelect(0).Item("Rights"))
                ' Rights holds flags such as "A,C". Each trimmed flag that matches an active right
                ' ticks that right's column.
                sRightsArray = Split(sRights, ",")
                For i As Integer = 0 To sRightsArray.Length - 1
                    Dim drSelect1() As DataRow
                    drSelect1 = (dsRptURights.Tables(tboRhtMast).Select("RightFlag='" & Trim(sRightsArray(i)) & "'"))
                    ' HasEntry ends up with the outcome of the last flag checked. It stays DBNull
                    ' only when no stored row exists, and SaveDetails uses that DBNull to choose
                    ' INSERT over UPDATE.
                    If drSelect1.Length <> 0 Then
                        drNew.Item(Trim(drSelect1(0).Item("RightDescription"))) = True
                        drNew.Item("HasEntry") = True
                    Else
                        drNew.Item("HasEntry") = False
                    End If
                Next
            End If
        Next
        CloseConnection(mCn)
        GridControl1.DataSource = dsRptURights.Tables("MainTable")
    End Sub

    Private Sub SaveDetails()
        Dim mCn1 As OleDbConnection
        Dim sRightsArray, sStr As String
        mCn1 = New OleDbConnection
        ' Clicking the navigator's EndEdit commits a cell still being edited, so the last checkbox
        ' change reaches the DataRow before it is read.
        Me.GridControl1.EmbeddedNavigator.Buttons.EndEdit.DoClick()
        goCn.SetConnectionProperties(mCn1, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "YOUR_DB_PASSWORD", Nothing, Nothing)
        Dim mCommand As IDbCommand = mCn1.CreateCommand
        Try
        For Each drNew As DataRow In dsRptURights.Tables("MainTable").Rows
            sRightsArray = ""
            ' A non-null HasEntry means a stored row was found on load or inserted by an earlier
            ' save, so the row is updated instead of inserted.
            If Not IsDBNull(drNew.Item("HasEntry")) Then
                For Each drRow1 As DataRow In dsRptURights.Tables(tboRhtMast).Rows
                    If Not IsDBNull(drNew.Item(Trim(drRow1.Item("RightDescription")))) Then
                        ' Unticked and never-touched (DBNull) rights are both left out of the
                        ' list.
                        If drNew.Item(Trim(drRow1.Item("RightDescription"))) = True Then
                            sRightsArray = sRightsArray & "," & Trim(drRow1.Item("RightFlag"))
                        End If
                    End If
                Next
                ' Dropping the first character removes the leading comma. Ticks on flags "A" and
                ' "C" build ",A,C", which is saved as "A,C". With nothing ticked, the empty string
                ' is saved.
                sRightsArray = Mid(sRightsArray, 2)
                ' Parameters are positional, so they must be added in the same order as the
                ' question marks: rights, user, report.
                sStr = "Update RptURights SET Rights=?" & " WHERE UserID = ? AND RptID = ?"
                mCommand.CommandText = sStr
                mCommand.Parameters.Clear()
                AddParameter(mCommand, sRightsArray)
                AddParameter(mCommand, drNew.Item("User_ID"))
                AddParameter(mCommand, drNew.Item("Report_ID"))
                mCommand.ExecuteNonQuery()
            Else
                For Each drRow1 As DataRow In dsRptURights.Tables(tboRhtMast).Rows
                    If Not IsDBNull(drNew.Item(Trim(drRow1.Item("RightDescription")))) Then
                        If drNew.Item(Trim(drRow1.Item("RightDescription"))) = True Then
                            sRightsArray = sRightsArray & "," & Trim(drRow1.Item("RightFlag"))
                        End If
                    End If
                Next
                sRightsArray = Mid(sRightsArray, 2)
                ' The new row records the current user as Owner, with a fixed comment and RecStat
                ' 1.
                sStr = "INSERT INTO RptURights(RptID,UserID, Rights, Comments, Owner, RecStat) VALUES(?, ?, ?, 'Default Rights', ?, 1)"
                mCommand.CommandText = sStr
                mCommand.Parameters.Clear()
                AddParameter(mCommand, Trim(drNew.Item("Report_ID")))
                AddParameter(mCommand, drNew.Item("User_ID"))
                AddParameter(mCommand, sRightsArray)
                AddParameter(mCommand, u_UserID)
                mCommand.ExecuteNonQuery()
                ' Setting HasEntry marks the row as stored, so a second save in the same session
                ' updates it instead of inserting a duplicate.
                drNew.Item("HasEntry") = True
            End If
        Next
        Finally
            mCommand.Dispose()
            mCn1.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Builds an unnamed provider parameter; because the OleDb placeholders are positional, only
    ''' the call order links it to its question mark.
    ''' </summary>
    Private Sub AddParameter(ByVal oCommand As IDbCommand, ByVal oValue As Object)
        Dim oParam As IDbDataParameter = oCommand.CreateParameter
        oParam.Value = oValue
        oCommand.Parameters.Add(oParam)
    End Sub

    Private Sub AssignTableNames()
        tboUser = "Users"
        tboUm = "UserMaster"
        tboRhtMast = "UserRightsMaster"
        tboRptMain = "RptMain"
        tboRptUrht = "RptURights"
    End Sub

    Private Sub btnSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSave.ItemClick
        ' The save only runs when the grid has rows. With no private reports or no other users in
        ' the domain, MainTable is empty and a message is shown instead.
        If dsRptURights.Tables("MainTable").Rows.Count <> 0 Then
            Call SaveDetails()
        Else
            MessageBox.Show("There is nothing to save!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    Private Sub btnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnExit.ItemClick
        Me.Close()
    End Sub

    Private Sub btnSelectAll_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSelectAll.ItemClick
        If dsRptURights.Tables("MainTable").Rows.Count <> 0 Then
            ' Only the focused grid row is changed; every right column in it is set to the same
            ' value.
            Dim drSelectAll As DataRow = GridView1.GetDataRow(GridView1.FocusedRowHandle)
            For i As Integer = 0 To dsRptURights.Tables(tboRhtMast).Rows.Count - 1
                Dim sRightFlag, sRightDescription As String
                sRightFlag = CStr(dsRptURights.Tables(tboRhtMast).Rows(i).Item("RightFlag")).Trim
                sRightDescription = CStr(dsRptURights.Tables(tboRhtMast).Rows(i).Item("RightDescription")).Trim
                ' The button caption holds the toggle state. "Select All Rights" ticks every right
                ' and then flips the caption to "Deselect All Rights", whose next click clears
                ' them. The caption stays the same as the grid focus moves to other rows.
                If btnSelectAll.Caption = "Select All Rights" Then
                    drSelectAll.Item(sRightDescription) = True
                Else
                    drSelectAll.Item(sRightDescription) = False
                End If
            Next
            If btnSelectAll.Caption = "Select All Rights" Then
                btnSelectAll.Caption = "Deselect All Rights"
            Else
                btnSelectAll.Caption = "Select All Rights"
            End If
        Else
            MessageBox.Show("There is nothing to select!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub
End Class
