Imports System.Data.OleDb
''' <summary>
''' Lets an administrator create a new user or edit an existing one, including which domains the
''' user is mapped to and the rights and user type held in each domain. On load, InitData fills one
''' shared DataSet, dsUser, with named tables (UserMaster, Users, ARights, RoleMaster, DomainMaster,
''' AvlDomains, SelDomains) and binds the domain lists to them; AssignData then either shows the
''' stored user or prepares a blank UserMaster row. The Add, Remove, Apply and password buttons
''' change only those in-memory tables. Nothing reaches the database until OK calls Save, which
''' pushes UserMaster, Users and ARights in that order. addMode and UserID must be set before the
''' form is shown, because every load query is built from them.
''' </summary>
Public Class frmUser_New

#Region " Variable Initiation "

    ''' <summary>
    ''' Configured afresh by SetConnectionProperties in both InitData and Save, and closed at the
    ''' end of each, so it is only open while data is being read or written.
    ''' </summary>
    Private mCn As OleDbConnection
    ''' <summary>
    ''' Identifies the user being edited. In add mode it still filters the DomainMaster query that
    ''' feeds the default-domain combo.
    ''' </summary>
    Public UserID As Integer = 1
    ''' <summary>
    ''' Holds every table the form works on. Save relies on the row states in these tables to know
    ''' what to insert, change or delete.
    ''' </summary>
    Private dsUser As New DataSet()
    ''' <summary>
    ''' Scratch query text, overwritten by each load step in InitData and by Save.
    ''' </summary>
    Private sStr As String
    Public addMode As Boolean = False
    ''' <summary>
    ''' In add mode this holds the detached UserMaster row from AssignData until Save adds it. The
    ''' domain handlers also reuse it as a scratch row.
    ''' </summary>
    Private dr As DataRow
    Private drScroll As DataRow
    ''' <summary>
    ''' Set by btnAdd to the new ARights row and by btnRemove to the row it deletes.
    ''' </summary>
    Private drArights As DataRow
    Private drUser As DataRow
    Private adrm As Boolean
    ''' <summary>
    ''' Kept after loading because Save passes the same query to DSUpdate for the ARights table.
    ''' </summary>
    Private strARights As String
    ''' <summary>
    ''' Kept for the same reason as strARights, for the Users table.
    ''' </summary>
    Private strUsers As String

#End Region

#Region " Form Functions "

    ''' <summary>
    ''' Escape closes the form without calling Save, so every pending change in dsUser is dropped.
    ''' </summary>
    Private Sub frmUser_New_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' InitData must run before AssignData, because AssignData reads the UserMaster table that
    ''' InitData loads.
    ''' </summary>
    Private Sub frmUser_New_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitData()
        AssignData()
        ' Apply stays disabled until the rights checklist or cboUserType changes.
        btnApply.Enabled = False
        If addMode Then
            Me.Text = "New User Settings..."
            ' In add mode the domain tab and the password-change controls are hidden. The new
            ' password is taken straight from txtNewPassword in Save.
            XtraTabPage2.PageVisible = False
            txtUserName.Focus()
            btnchnPass.Visible = False
            lblOldPassword.Visible = False
            txtOldPassword.Visible = False
            GroupBox2.Visible = False
        Else
            Me.Text = "Editing User Settings..."
            ' The name is locked when editing because Save never writes UserName back in edit
            ' mode.
            txtUserName.Enabled = False
            txtUserName.Font = New Font("Tahoma", 8.25, FontStyle.Bold)
        End If
    End Sub

#End Region

#Region " Private Functions "

    ''' <summary>
    ''' Loads each table into dsUser under a fixed name that the rest of the form looks up. It then
    ''' binds the lists, fills the rights checklist and closes the connection.
    ''' </summary>
    Private Sub InitData()
        goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "<db-password>", Nothing, Nothing)
        If addMode Then
            ' The always-false filter returns no rows but still gives the table its columns, so
            ' NewRow in AssignData and Save has every field to fill.
            sStr = "SELECT * From UserMaster WHERE 1 = 2"
        Else
            ' Expected to return exactly one row, since AssignData and btnchnPass read Rows(0)
            ' without checking.
            sStr = "SELECT * From UserMaster WHERE UserID =" & UserID
        End If
        goCn.OpenRecordsetEditable(dsUser, sStr, mCn, "UserMaster")
        If addMode Then
            strUsers = "SELECT * FROM Users WHERE 1=2"
        Else
            strUsers = "SELECT * FROM Users WHERE UserID = " & UserID
        End If
        goCn.OpenRecordsetEditable(dsUser, strUsers, mCn, "Users")

        ' Fetching Data from Domain Master
        sStr = "Select DM.DomainID, DM.DomainName FROM DomainMaster AS DM WHERE DM.DomainID IN (SELECT DomainID FROM ARights WHERE UserID =" & UserID & ")"
        ' Limited to domains in which this user already has an ARights row, so the default-domain
        ' combo only offers those.
        goCn.OpenRecordsetEditable(dsUser, sStr, mCn, "DomainMaster")

        ' Fetching data From Role Master
        sStr = "SELECT RM.RightFlag, RM.RightDescription FROM UserRightsMaster AS RM  WHERE RightType = 0 ORDER BY RM.OrderS"
        ' One checklist item is made per row here, in OrderS order. Items are later matched back
        ' to RightFlag by their description text.
        goCn.OpenRecordsetEditable(dsUser, sStr, mCn, "RoleMaster")

        If addMode = False Then
            If UserProf.u_UserType = clsServer.svrUserType.svrSysAdmin Then
                ' AvlDomains holds DomainType 1 domains that have no Users row for this user.
                sStr = " SELECT * from DomainMaster " & _
                       " WHERE DomainID Not In (Select DomainID from Users where UserID = " & UserID & ")" & _
                       " AND DomainType = 1"
            Else
                sStr = " SELECT * from DomainMaster " & _
                       " WHERE DomainID Not In (Select DomainID from Users where UserID = " & UserID & ")" & _
                       " AND DomainType = 1"
            End If
            goCn.OpenRecordsetEditable(dsUser, sStr, mCn, "AvlDomains")


            If UserProf.u_UserType = clsServer.svrUserType.svrSysAdmin Then
                ' SelDomains holds mapped domains of any DomainType except 0. An unmapped domain
                ' whose type is neither 0 nor 1 therefore appears in neither list.
                sStr = " SELECT * from DomainMaster " & _
                       " WHERE DomainID In (Select DomainID from Users where UserID = " & UserID & ")" & _
                       " AND DomainType <> 0 "
            Else
                sStr = " SELECT * from DomainMaster " & _
                       " WHERE DomainID In (Select DomainID from Users where UserID = " & UserID & ")" & _
                       " AND DomainType <> 0 "
            End If
            goCn.OpenRecordsetEditable(dsUser, sStr, mCn, "SelDomains")
        Else
            ' A new user has no mappings yet, so every domain is offered. SelDomains is loaded
            ' empty but with its columns, so btnAdd can add rows to it.
            sStr = "SELECT * From DomainMaster"
            goCn.OpenRecordsetEditable(dsUser, sStr, mCn, "AvlDomains")
            sStr = " SELECT * From DomainMaster WHERE 1=2 "
            goCn.OpenRecordsetEditable(dsUser, sStr, mCn, "SelDomains")
        End If

        If Not addMode Then
            ' Loaded for both modes because the domain handlers select, add and delete rows here
            ' by UserID and DomainID.
            strARights = " SELECT * FROM ARights WHERE UserID = " & UserID
        Else
            strARights = "SELECT * FROM ARights WHERE 1=2"
        End If
        goCn.OpenRecordsetEditable(dsUser, strARights, mCn, "ARights")


        ' Make Data Bindings
        cboDefaultDomain.Properties.DataSource = dsUser.Tables("DomainMaster")
        cboDefaultDomain.Properties.DisplayMember = "DomainName"
        cboDefaultDomain.Properties.ValueMember = "DomainID"

        ' most important is to bind the lstAvlDomain 
        lstAvilableDomain.DataSource = dsUser.Tables("AvlDomains")
        ' Both lists are bound to tables, so adding, removing or deleting rows in AvlDomains or
        ' SelDomains changes the lists with no further refresh.
        lstAvilableDomain.DisplayMember = "DomainName"
        lstAvilableDomain.ValueMember = "DomainID"

        ' bind the lst SelDomain 
        lstSelectedDomain.DataSource = dsUser.Tables("SelDomains")
        lstSelectedDomain.ValueMember = "DomainID"
        lstSelectedDomain.DisplayMember = "DomainName"

        ' Closed once loading is done. All later edits work on dsUser alone until Save reconnects.
        CloseConnection(mCn)

        For Each roleRow As DataRow In dsUser.Tables("RoleMaster").Rows
            lstCh1.Items.Add(roleRow("RightDescription"), CheckState.Unchecked, True)
        Next
        ' Clears any automatic first-item selection. The handlers treat SelectedIndex -1 as "no
        ' domain chosen".
        lstSelectedDomain.SelectedIndex = -1
        lstAvilableDomain.SelectedIndex = -1
        ' Same rule as AddRemovePos, applied once after loading.
        If lstAvilableDomain.Items.Count = 0 Then
            btnAdd.Enabled = False
        End If
        If lstSelectedDomain.Items.Count = 0 Then
            btnRemove.Enabled = False
        End If
    End Sub

    Private Sub AssignData()
        'For changing User Password...
        If addMode = False Then
            ' Reads Rows(0), so this throws if no UserMaster row matched UserID.
            txtUserName.Text = Trim(dsUser.Tables("UserMaster").Rows(0)("UserName"))
            cboDefaultDomain.EditValue = dsUser.Tables("UserMaster").Rows(0)("DefaultDomainID")
        Else
            ' The row stays detached until Save fills it and adds it to UserMaster.
            dr = dsUser.Tables("UserMaster").NewRow()
        End If
    End Sub

    Private Sub btnchnPass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchnPass.Click
        ' The typed old password is compared with the stored value, with the stored value trimmed.
        ' A match changes only the in-memory row, and it is written when OK runs Save.
        If txtOldPassword.Text = Trim(dsUser.Tables("UserMaster").Rows(0)("Password")) Then
            If Me.txtNewPassword.Text = Me.txtConfirmPassword.Text Then
                dsUser.Tables("UserMaster").Rows(0)("Password") = Trim(Me.txtNewPassword.Text)
                MessageBox.Show("Password has been changed, but not yet saved...", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Passoward entered is miss-matched, please re-enter...", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            MessageBox.Show("Enter Correct OLD Password", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub Save()
        ' In add mode this saves the user first, re-reads UserMaster to learn the new UserID, and
        ' adds default Users and ARights rows for domain 1. In both modes it then pushes
        ' UserMaster, Users and ARights, so parent rows go before the rows that reference their
        ' UserID.
        goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "<db-password>", Nothing, Nothing)
        If addMode Then
            dr("UserName") = Trim(txtUserName.Text)
            dr("Password") = Trim(txtNewPassword.Text)
            ' A new user always starts with default domain 1, logged out, and with IsShutDown
            ' True.
            dr("DefaultDomainID") = 1
            dr("IsLogedIn") = False
            dr("IsShutDown") = True
            dsUser.Tables("UserMaster").Rows.Add(dr)

            ' Make Database Entry
            Dim iRet As Integer = goCn.DSUpdate(dsUser, mCn, "SELECT * FROM UserMaster", "UserMaster")
            ' A -1 result stops Save before Users and ARights are written. btnOK still closes the
            ' form afterwards.
            If iRet = -1 Then Return
        Else
            dsUser.Tables("UserMaster").Rows(0)("DefaultDomainID") = cboDefaultDomain.EditValue
        End If
        ' The new UserID is known only after the insert, so the whole table is re-read and the row
        ' is found by name. A duplicate name takes the first match. No match makes (0) throw.
        If addMode Then
            ' Fetch Data From UserMaster for UserID( Stored at Index value 0 )
            sStr = "SELECT * FROM UserMaster"
            goCn.OpenRecordsetEditable(dsUser, sStr, mCn, "TmpUsersMaster")
            Dim dr2users As DataRow = dsUser.Tables("TmpUsersMaster").Select("UserName='" & Trim(txtUserName.Text) & "'")(0)
            Dim drARightsTable As DataRow
            ' Populate Users
            Dim drUsersTable As DataRow = dsUser.Tables("Users").NewRow
            ' The new user is mapped to domain 1 with UserType 2, and the logged-in user is
            ' recorded as owner.
            With drUsersTable
                .Item("UserID") = dr2users.Item("UserID")
                .Item("DomainID") = 1
                .Item("UserType") = 2 ' By default the Added DomainUser should be Domain User
                .Item("IsActive") = True
                .Item("Owner") = UserProf.u_UserID
                .Item("RecStat") = True
            End With
            dsUser.Tables("Users").Rows.Add(drUsersTable)

            ' The matching rights row for domain 1 gets only the base "ACC" right.
            drARightsTable = dsUser.Tables("ARights").NewRow
            With drARightsTable
                .Item("UserID") = dr2users.Item("UserID")
                .Item("DomainID") = 1
                .Item("Rights") = "ACC"
                .Item("Owner") = UserProf.u_UserID
                .Item("RecStat") = True
                .Item("LastModifiedUserID") = UserProf.u_UserID
            End With
            dsUser.Tables("ARights").Rows.Add(drARightsTable)
        End If

        ' In edit mode this is the only UserMaster write, carrying the default domain and any
        ' password changed with btnchnPass.
        goCn.DSUpdate(dsUser, mCn, "SELECT * FROM UserMaster", "UserMaster")
        goCn.DSUpdate(dsUser, mCn, strUsers, "Users")
        goCn.DSUpdate(dsUser, mCn, strARights, "ARights")
        CloseConnection(mCn)
    End Sub

#End Region


#Region " Controls Functions "

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Both fields are trimmed before comparing, so two empty fields pass. That is the normal
        ' case when editing without a password change.
        If Not Trim(txtNewPassword.Text) = Trim(txtConfirmPassword.Text) Then
            MessageBox.Show("New Password and Confirm Password Should be same...", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf Trim(txtUserName.Text) = "" Then
            MessageBox.Show("User name must be entered...!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The form closes after Save whatever Save returned.
        Save()
        Me.Close()

    End Sub
#End Region

#Region " Form Functions "


    ''' <summary>
    ''' Moves the chosen domain from the available list to the selected list. It records an ARights
    ''' row whose Rights are "ACC" plus the RightFlag of each checked item, and a Users row holding
    ''' the chosen user type. For example, checked items with flags X and Y give "ACC,X,Y".
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If lstAvilableDomain.SelectedIndex <> -1 Then
            adrm = True
            If Not lstAvilableDomain.Items.Count = 0 Then
                ' Captured before the row is removed, because removing a row from the bound table
                ' can change the list's selection.
                Dim domainID As Integer = lstAvilableDomain.SelectedValue
                dr = dsUser.Tables("AvlDomains").Select("DomainID=" & lstAvilableDomain.SelectedValue)(0)

                Dim newDomRow As DataRow = dsUser.Tables("SelDomains").NewRow()
                newDomRow("DomainID") = dr("DomainID")
                newDomRow("DomainName") = dr("DomainName")
                dsUser.Tables("SelDomains").Rows.Add(newDomRow)
                ' Rows.Remove drops the row outright. AvlDomains is never passed to DSUpdate, so
                ' this only affects the list.
                dsUser.Tables("AvlDomains").Rows.Remove(dr)

                drArights = dsUser.Tables("Arights").NewRow()
                drUser = dsUser.Tables("Users").NewRow()

                Dim drRole As DataRow
                Dim role As String = "ACC"
                For i As Integer = 0 To lstCh1.Items.Count - 1
                    If lstCh1.Items(i).CheckState = CheckState.Checked Then
                        ' Finds the flag by description text, so descriptions in RoleMaster must
                        ' be unique and must match the list items after trimming.
                        drRole = dsUser.Tables("RoleMaster").Select("RightDescription='" & Trim(lstCh1.Items(i).ToString) & "'")(0)
                        role += "," & Trim(drRole.Item("RightFlag"))
                    End If
                Next
                ' Cleared so that the next domain starts with no rights ticked.
                ClearChkList()
                With drArights
                    .Item("DomainID") = domainID
                    .Item("UserID") = UserID
                    .Item("Rights") = role
                    .Item("Owner") = UserProf.u_UserID
                    .Item("RecStat") = False
                    .Item("CreatedDateTime") = Now()
                    .Item("LastModifiedUserID") = UserProf.u_UserID
                    .Item("LastModifiedDateTime") = Now()
                End With
                dsUser.Tables("ARights").Rows.Add(drArights)

                With drUser
                    .Item("DomainID") = domainID
                    .Item("UserID") = UserID
                    ' The combo's item index is stored as the UserType number, so the order of its
                    ' items must match the stored values. lstSelectedDomain_Click maps the number
                    ' back the same way.
                    .Item("UserType") = cboUserType.SelectedIndex
                    .Item("IsActive") = True
                    .Item("Owner") = UserProf.u_UserID
                    .Item("CreatedDateTime") = Now()
                    .Item("RecStat") = False
                    .Item("LastModifiedUserID") = UserProf.u_UserID
                    .Item("LastModifiedDateTime") = Now()
                End With
                dsUser.Tables("Users").Rows.Add(drUser)
            Else
                MessageBox.Show("No Domain Avilable...", "TELLEDOR")
            End If
        Else
            MessageBox.Show("Please select the Domain!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        AddRemovePos()
    End Sub

    ''' <summary>
    ''' Reverses btnAdd. The domain returns to AvlDomains, and its SelDomains, Users and ARights
    ''' rows are deleted. Rows already in the database are marked for deletion so Save removes them.
    ''' Rows added in this session vanish at once under standard DataRow.Delete behaviour.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        adrm = False
        If lstSelectedDomain.SelectedIndex <> -1 Then
            If Not lstSelectedDomain.Items.Count = 0 Then
                ' Captured before Delete, because the deleted row leaves the bound list and the
                ' selection moves.
                Dim domID As Object = lstSelectedDomain.SelectedValue
                dr = dsUser.Tables("SelDomains").Select("DomainID=" & lstSelectedDomain.SelectedValue)(0)
                Dim drAvIDoms As DataRow = dsUser.Tables("AvlDomains").NewRow()

                drAvIDoms("DomainID") = dr("DomainID")
                drAvIDoms("DomainName") = dr("DomainName")
                dsUser.Tables("AvlDomains").Rows.Add(drAvIDoms)
                dr.Delete()
                ' Select skips rows already deleted, so this finds the live Users row for this
                ' domain. If none exists, (0) throws.
                drUser = dsUser.Tables("Users").Select("UserID = " & UserID & " AND DomainID = " & domID)(0)
                drUser.Delete()
                drArights = dsUser.Tables("ARights").Select("UserID = " & UserID & " AND DomainID = " & domID)(0)
                drArights.Delete()
            Else
                MessageBox.Show("No domain avilable...", "TELLEDOR")
            End If
            ClearChkList()
            lstSelectedDomain.SelectedIndex = -1
        Else
            MessageBox.Show("Please select the Domain First", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        AddRemovePos()
    End Sub

    ''' <summary>
    ''' Shows the stored rights and user type for the clicked mapped domain. The Rights string is
    ''' split on commas, and each token whose RightFlag exists in RoleMaster ticks the item with the
    ''' matching description. Tokens with no RoleMaster row, such as "ACC" unless it is listed
    ''' there, are skipped.
    ''' </summary>
    Private Sub lstSelectedDomain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelectedDomain.Click
        ClearChkList()
        If lstSelectedDomain.SelectedIndex <> -1 Then
            If Not lstSelectedDomain.Items.Count = 0 Then
                dr = dsUser.Tables("ARights").Select("UserID = " & UserID & " AND DomainID = " & lstSelectedDomain.SelectedValue)(0)
                If Not IsDBNull(dr("Rights")) Then
                    ' Also writes the rights string into the shared UserProf profile, so the
                    ' change is visible outside this form.
                    UserProf.u_CurDomainRole = Trim(dr("Rights"))
                    Dim arrStr() As String = Split(UserProf.u_CurDomainRole, ",")
                    For k As Integer = 0 To arrStr.Length - 1
                        For i As Integer = 0 To lstCh1.Items.Count - 1
                            Dim val As DataRow() = dsUser.Tables("RoleMaster").Select("RightFlag='" & arrStr(k) & "'")
                            If val.Length <> 0 Then
                                If Trim(lstCh1.Items(i).Value) = Trim(val(0)("RightDescription")) Then
                                    lstCh1.Items(i).CheckState = CheckState.Checked
                                End If
                            End If
                        Next
                    Next
                End If
            End If

            Dim drUsers As DataRow = dsUser.Tables("Users").Select("UserID = " & UserID & " AND DomainID = " & lstSelectedDomain.SelectedValue)(0)

            ' The stored number becomes the combo index, the reverse of how btnAdd and btnApply
            ' save it.
            cboUserType.SelectedIndex = CInt(drUsers("UserType"))
        End If
    End Sub

    ''' <summary>
    ''' Unticks every item but leaves chkSelDesel as it is.
    ''' </summary>
    Private Sub ClearChkList()
        For i As Integer = 0 To lstCh1.Items.Count - 1
            lstCh1.Items(i).CheckState = CheckState.Unchecked
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the Rights string and user type for the currently selected mapped domain, the same
    ''' way btnAdd builds them. If no mapped domain is selected, Select finds nothing and (0)
    ''' throws. The Catch turns any such exception into the prompt to pick a domain first.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Try
            Dim drArights As DataRow = dsUser.Tables("ARights").Select("UserID = " & UserID & " AND DomainID =" & lstSelectedDomain.SelectedValue)(0)
            Dim drRole As DataRow, role As String = "ACC"

            For i As Integer = 0 To lstCh1.Items.Count - 1
                If lstCh1.Items(i).CheckState = CheckState.Checked Then
                    drRole = dsUser.Tables("RoleMaster").Select("RightDescription='" & Trim(lstCh1.Items(i).ToString + "'"))(0)
                    role += "," & Trim(drRole.Item("RightFlag"))
                End If
            Next
            drArights("Rights") = Trim(role)

            'Setting UserType
            Dim drUsers As DataRow = dsUser.Tables("Users").Select("UserID = " & UserID & " AND DomainID = " & lstSelectedDomain.SelectedValue)(0)
            drUsers("UserType") = cboUserType.SelectedIndex
            ' Disabled again until the next checklist or user-type change.
            btnApply.Enabled = False
        Catch ex As Exception
            MessageBox.Show("Please select the Domain from Mapped Domains and then click Apply", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    

    Private Sub txtConfirmPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtConfirmPassword.KeyDown
        ' Only shows a message. The key press itself is not suppressed.
        If e.Alt = True Then
            MessageBox.Show("No Special Characters Allowed in Password Field", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Public Sub AssignTableNames()

    End Sub

    Private Sub chkSelDesel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelDesel.CheckedChanged
        ' In "For i = 0 To i" the upper bound is evaluated once, before i is reset to 0. The loop
        ' therefore covers every item.
        Dim i As Integer = lstCh1.Items.Count - 1
        If chkSelDesel.Checked = True Then
            chkSelDesel.Text = "Deselect All"
            For i = 0 To i
                lstCh1.Items(i).CheckState = CheckState.Checked
            Next
        Else
            chkSelDesel.Text = "Select All"
            For i = 0 To i
                lstCh1.Items(i).CheckState = CheckState.Unchecked
            Next
        End If
    End Sub

#End Region

#Region " Validation "
    Private Sub txtUserName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtUserName.Validating
        ' Accepts letters, digits, parentheses, hyphen, underscore and whitespace, up to 255
        ' characters after trimming. An empty value passes.
        Dim sPattern As String = "^[a-zA-Z0-9()\-_\s]{0,255}$"
        Dim oRegex As New System.Text.RegularExpressions.Regex(sPattern)

        If (Not oRegex.IsMatch(txtUserName.Text.Trim)) Then
            MessageBox.Show("Please enter a valid UserName!!")
            ' Cancelling keeps focus in the box. The text is cleared and OK is disabled until a
            ' later validation succeeds.
            e.Cancel = True
            txtUserName.Text = ""
            btnOK.Enabled = False
            btnCancel.Enabled = True
        Else
            btnOK.Enabled = True
            btnCancel.Enabled = True
        End If
    End Sub

    Private Sub txtOldPassword_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtOldPassword.Validating
        ' Same handling as the user-name check, applied to the old-password box.
        Dim sPattern As String = "^[a-zA-Z0-9()-_\s]{0,255}$"
        Dim oRegex As New System.Text.RegularExpressions.Regex(sPattern)

        If (Not oRegex.IsMatch(txtOldPassword.Text.Trim)) Then
            MessageBox.Show("Please enter a valid OldPassword!!")
            e.Cancel = True
            txtOldPassword.Text = ""
            btnOK.Enabled = False
            btnCancel.Enabled = True
        Else
            btnOK.Enabled = True
            btnCancel.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same handling as the user-name check, applied to the new-password box.
    ''' </summary>
    Private Sub txtNewPassword_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNewPassword.Validating
        Dim sPattern As String = "^[a-zA-Z0-9()\-_\s]{0,255}$"
        Dim oRegex As New System.Text.RegularExpressions.Regex(sPattern)

        If (Not oRegex.IsMatch(txtNewPassword.Text.Trim)) Then
            MessageBox.Show("Please enter a valid NewPassword!!")
            e.Cancel = True
            txtNewPassword.Text = ""
            btnOK.Enabled = False
            btnCancel.Enabled = True
        Else
            btnOK.Enabled = True
            btnCancel.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same handling as the user-name check, applied to the confirm-password box.
    ''' </summary>
    Private Sub txtConfirmPassword_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtConfirmPassword.Validating
        Dim sPattern As String = "^[a-zA-Z0-9()\-_\s]{0,255}$"
        Dim oRegex As New System.Text.RegularExpressions.Regex(sPattern)

        If (Not oRegex.IsMatch(txtConfirmPassword.Text.Trim)) Then
            MessageBox.Show("Please enter a valid Confirm Password!!")
            e.Cancel = True
            txtConfirmPassword.Text = ""
            btnOK.Enabled = False
            btnCancel.Enabled = True
        Else
            btnOK.Enabled = True
            btnCancel.Enabled = True
        End If
    End Sub

#End Region

#Region " Private Function "
    ''' <summary>
    ''' Enables Add only while domains remain available, and Remove only while some domain is
    ''' selected.
    ''' </summary>
    Private Sub AddRemovePos()
        If lstAvilableDomain.Items.Count = 0 Then
            btnAdd.Enabled = False
        Else
            btnAdd.Enabled = True
        End If
        If lstSelectedDomain.Items.Count = 0 Then
            btnRemove.Enabled = False
        Else
            btnRemove.Enabled = True
        End If
    End Sub
#End Region


    Private Sub lstCh1_ItemCheck(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles lstCh1.ItemCheck
        ' Any tick change makes the edited rights eligible for Apply.
        btnApply.Enabled = True
    End Sub

    Private Sub cboUserType_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUserType.SelectedValueChanged
        ' A user-type change likewise enables Apply.
        btnApply.Enabled = True
    End Sub

    Private Sub txtConfirmPassword_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtConfirmPassword.EditValueChanged

    End Sub

    Private Sub txtUserName_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserName.EditValueChanged

    End Sub
End Class
