''' <summary>
''' Lists the domains in DomainMaster and lets the user add, edit, delete and reload them. InitData
''' fills the in-memory DomainMaster table in dsMain and the list view from it, and each toolbar
''' action that can change data ends by calling RefreshData, which clears both and reloads them.
''' Every handler finds the selected domain by reading its DomainID from the list item's first
''' subitem. Before deleting, Chk_Domain_Delete asks the database whether deletion is allowed, and
''' only a result of 1 lets the delete go ahead.
''' </summary>
Public Class frmDomainManager
    Private mCn As OleDb.OleDbConnection
    Dim dsMain As New DataSet
    Dim dr As DataRow
    Dim sStr As String
    Dim imgNo As Integer = 0


    Private Sub frmDomainManager_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmDomainManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The DomainID column has width 0, so the ID is stored in each row but never shown; the
        ' other handlers read it back from SubItems(1).
        lstDomains.Columns.Add("DomainName", 150, HorizontalAlignment.Left)
        lstDomains.Columns.Add("DomainID", 0, HorizontalAlignment.Left)
        InitData()
    End Sub

#Region "Initialise"
    Private Sub InitData()
        goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "YOUR_DB_PASSWORD", Nothing, Nothing)

        ' Users who are not system administrators do not see domains whose DomainType is 0. System
        ' administrators see every domain.
        If UserProf.u_UserType <> clsServer.svrUserType.svrSysAdmin Then
            sStr = "SELECT DomainID, DomainName FROM DomainMaster where DomainType <> 0"
        Else
            sStr = "SELECT DomainID, DomainName FROM DomainMaster"
        End If

        goCn.OpenRecordsetEditable(dsMain, sStr, mCn, "DomainMaster")
        CloseConnection(mCn)
        ' Each row becomes one list item. Its text is the trimmed DomainName, and the trimmed
        ' DomainID is added as a subitem.
        For Each dr In dsMain.Tables("DomainMaster").Rows()
            ListViewMakeRow(lstDomains, Trim(dr("DomainName")), Trim(dr("DomainID")))
        Next

        ' Edit and Delete are disabled while the list is empty. They are enabled again after any
        ' reload that returns at least one domain.
        If lstDomains.Items.Count = 0 Then
            btnDeleteDomain.Enabled = False
            btnEditDomain.Enabled = False
        Else
            btnDeleteDomain.Enabled = True
            btnEditDomain.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Adds one item with image index imgNo and one subitem for each extra argument, in order. For
    ''' example, ("Sales", "12") gives an item with text "Sales" and SubItems(1) equal to "12".
    ''' </summary>
    Private Sub ListViewMakeRow(ByVal lvw As ListView, ByVal item_title As String, ByVal ParamArray subitem_titles() As String)
        Dim lvi As ListViewItem = lvw.Items.Add(item_title, imgNo)
        For i As Integer = subitem_titles.GetLowerBound(0) To subitem_titles.GetUpperBound(0)
            lvi.SubItems.Add(subitem_titles(i))
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Opens the selected domain in frmDomain in edit mode. Unlike the Edit button, this handler
    ''' does not reload the list when the dialog closes.
    ''' </summary>
    Private Sub lstDomains_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDomains.DoubleClick
        Dim frm As New frmDomain
        frm.addMode = False
        frm.dID = lstDomains.SelectedItems(0).SubItems(1).Text
        frm.ShowDialog()
    End Sub

    Private Sub lstDomains_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDomains.SelectedIndexChanged

    End Sub

#Region "Toolbar"
    Private Sub btnAddDomain_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnAddDomain.ItemClick
        Dim frm As New frmDomain
        frm.addMode = True
        frm.ShowDialog()
        ' Reloads the list after the modal dialog closes, so a domain added there appears in the
        ' list.
        RefreshData()
    End Sub

    Private Sub btnDeleteDomain_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDeleteDomain.ItemClick
        Dim Ans As Short
        Try
            If lstDomains.SelectedItems.Count = 0 Then
                MsgBox("Select Domain before delete")
                Exit Sub
            End If
            ' The delete runs only if Chk_Domain_Delete returns True. A False result shows the
            ' warning and reloads the list without changing anything.
            If Chk_Domain_Delete() = True Then
                Ans = MessageBox.Show("Are you sure to Delete this Domain...?", "Delete Domain", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                ' MessageBox.Show returns DialogResult.Yes, which has the value 6, the same as
                ' vbYes, so this test passes when the user clicks Yes.
                If Ans = vbYes Then
                    Dim dr() As DataRow = dsMain.Tables("DomainMaster").Select("DomainID = " & lstDomains.SelectedItems(0).SubItems(1).Text)
                    If dr.Length <> 0 Then
                        ' The row is removed from the in-memory table before the database delete.
                        ' RefreshData later rebuilds the table from the database either way.
                        dsMain.Tables("DomainMaster").Rows.Remove(dr(0))
                        goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "YOUR_DB_PASSWORD", Nothing, Nothing)

                        'Delete all 3 assosiated tables
                        Dim mTrans As OleDb.OleDbTransaction = mCn.BeginTransaction()
                        Try
                            sStr = "DELETE FROM ARights WHERE DomainID = ?"
                            Dim mCmd As New OleDb.OleDbCommand(sStr, mCn, mTrans)
                            mCmd.Parameters.AddWithValue("@DomainID", CInt(lstDomains.SelectedItems(0).SubItems(1).Text))
                            mCmd.ExecuteNonQuery()

                            sStr = "DELETE FROM Users WHERE DomainID = ?"
                            Dim mCmd1 As New OleDb.OleDbCommand(sStr, mCn, mTrans)
                            mCmd1.Parameters.AddWithValue("@DomainID", CInt(lstDomains.SelectedItems(0).SubItems(1).Text))
                            mCmd1.ExecuteNonQuery()

                            sStr = "DELETE FROM DomainMaster WHERE DomainID = ?"
                            Dim mCmd2 As New OleDb.OleDbCommand(sStr, mCn, mTrans)
                            mCmd2.Parameters.AddWithValue("@DomainID", CInt(lstDomains.SelectedItems(0).SubItems(1).Text))
                            mCmd2.ExecuteNonQuery()
                            mTrans.Commit()
                        Catch
                            ' If any of the three deletes fails, the transaction is rolled back
                            ' and the exception is rethrown. The outer Catch then closes the
                            ' connection, shows the warning and reloads the list.
                            mTrans.Rollback()
                            Throw
                        End Try

                        RefreshData()
                        CloseConnection(mCn)
                    End If
                End If
            Else
                MessageBox.Show("There are Entries belongs to this Domain, Can't Delete...", "Can't Delete Domain", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                RefreshData()
            End If
        Catch ex As Exception
            CloseConnection(mCn)
            MessageBox.Show("There are Entries belongs to this Domain, Can't Delete...", "Can't Delete Domain", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            RefreshData()
        End Try
    End Sub

    Private Function Chk_Domain_Delete() As Boolean
        Dim cm As OleDb.OleDbCommand
        Dim mCn As New OleDb.OleDbConnection
        Try
            cm = New OleDb.OleDbCommand
            goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "YOUR_DB_PASSWORD", Nothing, Nothing)


            cm.Connection = mCn
            cm.CommandType = CommandType.StoredProcedure
            cm.CommandText = "Chk_RD_Stat"

            cm.Parameters.Add("@DomainID", OleDb.OleDbType.Numeric, 10)
            cm.Parameters("@DomainID").Value = CInt(lstDomains.SelectedItems(0).SubItems(1).Text)

            cm.Parameters.Add("@UserID", OleDb.OleDbType.Numeric, 10)
            cm.Parameters("@UserID").Value = UserProf.u_UserID

            ' @Result is an output parameter, so its Value can only be read after ExecuteNonQuery
            ' has run.
            cm.Parameters.Add("@Result", OleDb.OleDbType.Numeric)
            cm.Parameters("@Result").Direction = ParameterDirection.Output

            cm.ExecuteNonQuery()

            If CInt(cm.Parameters("@Result").Value) = 1 Then
                Chk_Domain_Delete = True
            Else
                Chk_Domain_Delete = False
            End If
            CloseConnection(mCn)

        Catch ex As Exception
            MessageBox.Show("Problem Finding Domain Related Entries...!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
            CloseConnection(mCn)
            Chk_Domain_Delete = False
        End Try
    End Function

    Private Sub btnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnExit.ItemClick
        Me.Close()
    End Sub

    Private Sub btnEditDomain_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnEditDomain.ItemClick
        If lstDomains.SelectedItems.Count = 0 Then
            MsgBox("Select Domain before Edit")
            Exit Sub
        End If
        Dim frm As New frmDomain
        frm.addMode = False
        frm.dID = lstDomains.SelectedItems(0).SubItems(1).Text
        frm.ShowDialog()
        ' Reloads the list after the edit dialog closes, so any changes made there are shown.
        RefreshData()
    End Sub

    Private Sub RefreshData()
        ' Both the list and the DomainMaster table are cleared before InitData runs. Without this,
        ' the reload would add the loaded rows again next to the ones already listed.
        lstDomains.Items.Clear()
        dsMain.Tables("DomainMaster").Clear()
        InitData()
    End Sub

    Private Sub btnRefresh_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnRefresh.ItemClick
        RefreshData()
    End Sub

#End Region

End Class
