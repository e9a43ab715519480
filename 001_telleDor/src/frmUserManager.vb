' Runs a user-management form that lists user accounts from the UserMaster table in a list view
' and lets the operator add, edit or delete them. InitData fills the shared DataSet, and ListUsers
' copies its rows into the list view, putting each UserID in the second column, where the buttons
' read it back. Editing and deleting first ask Chk_User_Delete whether the selected user is logged
' in elsewhere. Deletion removes the user from three tables inside one transaction and then
' reloads the list.
Imports System.Data.OleDb

Public Class frmUserManager
    Private dr As DataRow
    ''' <summary>
    ''' Shared connection that each operation reconfigures before use and closes when it finishes.
    ''' </summary>
    Private mCn As OleDbConnection
    ''' <summary>
    ''' Holds the UserMaster table used to fill the list, and the TempUser_Master lookup table used
    ''' during delete, across calls.
    ''' </summary>
    Private dsTemp As New DataSet
    Private sStr As String

#Region "Form Events"

    Private Sub frmUserManager_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmUserManager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitData()
    End Sub

#End Region

#Region "Fill Data"

    ''' <summary>
    ''' Reloads the cached UserMaster table; callers must clear and refill the list view afterwards
    ''' to show the result.
    ''' </summary>
    Private Sub InitData()

        goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "YOUR_DB_PASSWORD")

        ' Only the Admin and Manager logins see every account; any other login gets a query that
        ' leaves out the Admin, Manager and Guest names.
        If Trim(UserProf.u_UserName) = Trim("Admin") Or Trim(UserProf.u_UserName) = Trim("Manager") Then
            sStr = "SELECT UM.UserID, UM.UserName FROM UserMaster AS UM"
        Else
            sStr = "SELECT UM.UserID, UM.UserName FROM UserMaster AS UM  WHERE UM.UserName <> 'Admin' AND UM.UserName <> 'Manager' AND UM.UserName <> 'Guest'"
        End If

        ' Clearing the existing table first stops a reload from appending duplicate rows to the
        ' rows already cached.
        If dsTemp.Tables.Contains("UserMaster") Then
            dsTemp.Tables.Item("UserMaster").Clear()
        End If

        goCn.OpenRecordsetEditable(dsTemp, sStr, mCn, "UserMaster")

        ' The Guest row is stripped from memory even for Admin and Manager, so Guest never shows
        ' in the list; only the first match is removed.
        Dim drarray() As DataRow = dsTemp.Tables("UserMaster").Select("UserName = 'Guest'")

        If drarray.Length <> 0 Then
            dsTemp.Tables("UserMaster").Rows.Remove(drarray(0))
        End If

        CloseConnection(mCn)

    End Sub

#End Region

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
    End Sub

    ''' <summary>
    ''' Entering or clicking the tree rebuilds the list from the cached table without querying the
    ''' database again.
    ''' </summary>
    Private Sub TreeView1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.Enter
        ListView1.Items.Clear()
        ListUsers()
    End Sub

    Private Sub TreeView1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        ListView1.Items.Clear()
        ListUsers()
    End Sub

    ''' <summary>
    ''' Each row becomes an item whose text is the trimmed UserName and whose subitem 1 is the
    ''' UserID; the handlers below rely on that layout when they read SubItems(1).Text.
    ''' </summary>
    Private Sub ListUsers()

        For Each dr As DataRow In dsTemp.Tables("UserMaster").Rows
            ListViewMakeRow(ListView1, Trim(dr("UserName")), CStr(dr("UserID")))
        Next
    End Sub

    ''' <summary>
    ''' Opens the user form in edit mode for the selected ID; with nothing selected,
    ''' SelectedItems(0) throws.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Dim frm As New _telleDor.frmUser_New
        frm.UserID = ListView1.SelectedItems(0).SubItems(1).Text
        frm.ShowDialog()
    End Sub

#Region "List View Functions"

    ''' <summary>
    ''' Adds an item with image index 0 and appends each extra string as a subitem in order; with no
    ''' extra strings the item has no subitems.
    ''' </summary>
    Private Sub ListViewMakeRow(ByVal lvw As ListView, ByVal item_title As String, ByVal ParamArray subitem_titles() As String)
        Dim item As ListViewItem = lvw.Items.Add(item_title, 0)

        For j As Integer = subitem_titles.GetLowerBound(0) To subitem_titles.GetUpperBound(0)
            item.SubItems.Add(subitem_titles(j))
        Next j
    End Sub

#End Region

#Region "Users-New"

    Private Sub btnNewUser_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnNewUser.ItemClick

        ' The add form opens only when the list holds exactly one entry; with zero or several
        ' entries the warning is shown instead.
        If ListView1.Items.Count = 1 Then
            Dim frmU As New _telleDor.frmUser_New
            frmU.addMode = True
            frmU.ShowDialog()

            ' Re-query and redraw so a user added in the dialog appears in the list.
            InitData()

            ListView1.Items.Clear()
            ListUsers()
        Else
            MessageBox.Show("Can't Create More than 1 User", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

#End Region

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Counts every row in UserMaster, defaults included; two or more rows block creation, and
    ''' below that the same one-entry rule on the list view applies.
    ''' </summary>
    Private Sub btnNewUser1_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnNewUser1.ItemClick
        Dim dsChk As New DataSet

        sStr = "Select * From UserMaster"
        goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "YOUR_DB_PASSWORD")
        goCn.OpenRecordsetEditable(dsChk, sStr, mCn, "SingleUserChk")

        If dsChk.Tables("SingleUserChk").Rows.Count >= 2 Then
            MessageBox.Show("Can't Create More than 1 User", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf ListView1.Items.Count = 1 Then
            Dim frmU As New _telleDor.frmUser_New
            frmU.addMode = True
            frmU.ShowDialog()

            InitData()

            ListView1.Items.Clear()
            ListUsers()
        Else
            MessageBox.Show("Can't Create More than 1 User", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        CloseConnection(mCn)
    End Sub

#Region "Users-Edit"

    Private Sub btnEditUser_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnEditUser.ItemClick

        If ListView1.SelectedItems.Count <> 0 Then

            ' A user can always edit their own account without the login-status check.
            If ListView1.SelectedItems(0).Text = UserProf.u_UserName Then
                Dim frm As New _telleDor.frmUser_New
                frm.UserID = ListView1.SelectedItems(0).SubItems(1).Text
                frm.ShowDialog()
                Exit Sub
            End If

            ' Other accounts can be edited only when the stored procedure does not report them as
            ' logged in; an error during the check also blocks the edit.
            If Chk_User_Delete() = True Then
                Dim frm As New _telleDor.frmUser_New
                frm.UserID = ListView1.SelectedItems(0).SubItems(1).Text
                frm.ShowDialog()
            Else
                MessageBox.Show("Already Logged in User Can't be Edited!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

        Else
            MessageBox.Show("Please select the User which you want to Edit...", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

#End Region

#Region "USER-DELETE"

    Private Sub btnDeleteUser_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDeleteUser.ItemClick
        Dim tr As OleDbTransaction = Nothing
        Try
            If ListView1.SelectedItems.Count <> 0 Then

                ' Same login check as editing; a logged-in or unverifiable user is not deleted.
                If Chk_User_Delete() = False Then
                    MessageBox.Show("Already Logged in user Can't be deleted...", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                Dim intResponse As Short

                If ListView1.SelectedItems.Count <> 0 Then
                    intResponse = MessageBox.Show("Are you sure to Delete this User...?", "Delete User", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                    If intResponse = vbYes Then

                        goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "YOUR_DB_PASSWORD")
                        ' The UserID is converted with CInt before it is joined into the SQL, so
                        ' non-numeric list text raises an error before any query runs.
                        sStr = "SELECT * FROM UserMaster WHERE UserID = " & CInt(ListView1.SelectedItems(0).SubItems(1).Text)
                        If dsTemp.Tables.Contains("TempUser_Master") Then
                            dsTemp.Tables.Item("TempUser_Master").Clear()
                        End If
                        goCn.OpenRecordsetEditable(dsTemp, sStr, mCn, "TempUser_Master")
                        Dim dr As DataRow = dsTemp.Tables("TempUser_Master").Rows(0)
                        ' The row is read back from the database so the default accounts are
                        ' refused by their stored name, whatever the list shows.
                        If Trim(dr("UserName")) = Trim("Admin") Or Trim(dr("UserName")) = Trim("Manager") Or Trim(dr("UserName")) = Trim("Guest") Then
                            MessageBox.Show("Default User's can't be deleted!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            CloseConnection(mCn)
                            Exit Sub
                        End If
                        dr = Nothing
                        ' The three deletes share one transaction: child rows in ARights and Users
                        ' are removed before the UserMaster row, and a failure in any step rolls
                        ' back all of them.
                        tr = mCn.BeginTransaction()

                        'Delete From ARights Table
                        Dim mCmdExcu2 As OleDbCommand
                        mCmdExcu2 = New OleDbCommand("DELETE FROM ARights WHERE UserID = ?", mCn)
                        mCmdExcu2.Transaction = tr
                        mCmdExcu2.Parameters.AddWithValue("@UserID", CInt(ListView1.SelectedItems(0).SubItems(1).Text))
                        mCmdExcu2.ExecuteNonQuery()

                        'Delete From Users Table
                        Dim mCmdExcu3 As OleDbCommand
                        mCmdExcu3 = New OleDbCommand("Delete From Users WHERE UserID = ?", mCn)
                        mCmdExcu3.Transaction = tr
                        mCmdExcu3.Parameters.AddWithValue("@UserID", CInt(ListView1.SelectedItems(0).SubItems(1).Text))
                        mCmdExcu3.ExecuteNonQuery()


                        'Delete From UserMaster Table
                        Dim mCmdExcu As OleDbCommand
                        mCmdExcu = New OleDbCommand("DELETE FROM UserMaster WHERE UserID = ?", mCn)
                        mCmdExcu.Transaction = tr
                        mCmdExcu.Parameters.AddWithValue("@UserID", CInt(ListView1.SelectedItems(0).SubItems(1).Text))
                        mCmdExcu.ExecuteNonQuery()
                        tr.Commit()
                        ' Clearing the reference after commit means a later exception in this Try
                        ' will not try to roll back a committed transaction.
                        tr = Nothing

                        CloseConnection(mCn)
                    End If
                Else
                    MessageBox.Show("Please select the User which you want to Delete...", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                ' Runs after both a Yes and a No answer, so the list is always re-queried and
                ' redrawn.
                InitData()

                ListView1.Items.Clear()
                ListUsers()
            Else
                MessageBox.Show("Please select the User which you want to Edit...", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As OleDbException
            RollbackQuietly(tr)
            MessageBox.Show(ex.Message, "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CloseConnection(mCn)
        Catch ex As Exception
            RollbackQuietly(tr)
            MessageBox.Show(ex.Message)
            CloseConnection(mCn)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing when no transaction was started or it was already committed, and swallows
    ''' rollback errors so the caller's original error message is the one shown.
    ''' </summary>
    Private Sub RollbackQuietly(ByVal tr As OleDbTransaction)
        If tr Is Nothing Then Exit Sub
        Try
            tr.Rollback()
        Catch
        End Try
    End Sub

#End Region

    Private Sub btnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnExit.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Uses its own connection rather than the shared field, so the check does not disturb mCn. It
    ''' returns True when the user may be changed, meaning the procedure's Result output is anything
    ''' other than 1, and False when Result is 1. Any exception, including having no list item
    ''' selected, shows a message and returns False.
    ''' </summary>
    Private Function Chk_User_Delete() As Boolean
        Dim mCn As New OleDbConnection

        Try
            Dim comm2ndtable As New OleDbCommand

            goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "YOUR_DB_PASSWORD")

            With comm2ndtable
                .Connection = mCn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "Chk_U_Login_Stat"
                .Parameters.Add("@UserID", OleDbType.Numeric, 10)
                ' The selected row's UserID goes in as input, and the procedure fills the numeric
                ' @Result output parameter.
                .Parameters("@UserID").Value = CInt(ListView1.SelectedItems(0).SubItems(1).Text)
                .Parameters.Add("@Result", OleDbType.Numeric)
                .Parameters("@Result").Direction = ParameterDirection.Output
                .ExecuteNonQuery()

                ' A Result of 1 means the user is active on another station, so the caller must
                ' refuse the change.
                If CInt(.Parameters("@Result").Value) = 1 Then           'User Active on another Station...
                    Chk_User_Delete = False
                Else
                    Chk_User_Delete = True
                End If
            End With

            CloseConnection(mCn)
        Catch e As Exception
            MessageBox.Show("Problem Finding Domain Related Entries...!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
            CloseConnection(mCn)
            Return False
        End Try

        Return Chk_User_Delete

    End Function

End Class
