Imports System.ComponentModel.Design
Imports System.Data
Imports System.Xml
Imports Microsoft.VisualBasic
Public Class frmLogin
    ''' <summary>
    ''' Connection shared by the login handler and the load check; SetConnectionProperties fills it
    ''' before each use and CloseConnection releases it when the login attempt ends.
    ''' </summary>
    Dim mCn As OleDb.OleDbConnection
    ''' <summary>
    ''' Result of Unlock_User, read by btnLogin_Click right after the call; it is set only when the
    ''' unlock query completes, so after an exception it keeps its earlier value.
    ''' </summary>
    Dim uLock As Boolean
    ''' <summary>
    ''' Checks the typed credentials against the UserMaster table, makes sure the user has
    ''' per-domain rows in Users, sets the session globals, marks the user as logged in, loads the
    ''' allowed domains and closes the dialog with OK.
    ''' </summary>
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        Try
            Dim dRow() As DataRow, tRow() As DataRow, uRow As DataRow, tuRow As DataRow
            If dsUser.Tables.Contains("UserMaster") Then dsUser.Tables("UserMaster").Clear()
            goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "YOUR_DB_PASSWORD", Nothing, Nothing)
            If dsUser.Tables.Contains("UserMaster") Then dsUser.Tables("UserMaster").Clear()
            ' When the name typed matches the name already in the session, the user's flags are
            ' reset first, so the same user can log in again; if that reset finds no matching row,
            ' the attempt stops here.
            If u_UserName = Trim(txtUser.Text) Then

                Unlock_User()
                If uLock = False Then Exit Sub
            End If

            goCn.OpenRecordsetEditable(dsUser, "SELECT * FROM UserMaster", mCn, "UserMaster")
            ' Single quotes are doubled for the DataTable filter, so a name such as O'Brien
            ' becomes UserName='O''Brien'.
            dRow = dsUser.Tables("UserMaster").Select("UserName='" & Replace(Trim(txtUser.Text), "'", "''") & "'")
            If dRow.Length <> 0 Then
                ' Login is accepted only when the name and password match, IsShutDown is True and
                ' IsLogedIn is False; a user whose last session set IsLogedIn to True is refused
                ' until Unlock_User clears it.
                If Trim(dRow(0)("UserName")) <> Trim(txtUser.Text) Or Trim(dRow(0)("Password")) <> Trim(txtPassword.Text) Or dRow(0)("IsShutDown") = False Or dRow(0)("IsLogedIn") = True Then
                    MessageBox.Show("Login Failed", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtPassword.Text = ""
                Else
                    If dsUser.Tables.Contains("Users") Then dsUser.Tables("Users").Clear()

                    goCn.OpenRecordsetEditable(dsUser, "SELECT *FROM Users WHERE UserID=" & dRow(0)("UserID"), mCn, "Users")
                    ' A user with no Users rows gets one new row per domain in DomainMaster, each
                    ' with UserType 2 and active, so the lookup by default domain below can find a
                    ' row.
                    If dsUser.Tables("Users").Rows.Count = 0 Then
                        goCn.OpenRecordsetEditable(dsUser, "SELECT * FROM DomainMaster", mCn, "TmpUserG")
                        For Each tuRow In dsUser.Tables("TmpUserG").Rows
                            uRow = dsUser.Tables("Users").NewRow
                            uRow("UserID") = dRow(0).Item("UserID")
                            uRow("UserType") = 2
                            uRow("IsActive") = True
                            uRow.Item("DomainID") = tuRow.Item("DomainID")

                            dsUser.Tables("Users").Rows.Add(uRow)
                        Next
                    End If
                    u_UserName = Trim(txtUser.Text)
                    u_UserID = dRow(0)("UserID")
                    u_LogedIn = True
                    u_dDomainId = dRow(0)("DefaultDomainID")
                    ' The user's type comes from the Users row of the default domain; if there is
                    ' no such row, tRow(0) throws and the Catch reports a failed login.
                    tRow = dsUser.Tables("Users").Select("DomainID=" & u_dDomainId)
                    u_UserType = tRow(0)("UserType")
                    ' These two flags are the inverse of the test above, so a second login under
                    ' this name is refused until it is unlocked again.
                    dRow(0)("IsLogedIn") = True
                    dRow(0)("IsShutDown") = False

                    If dsUser.Tables.Contains("DomainMaster") Then dsUser.Tables("DomainMaster").Clear()
                    ' The Guest user, or a user whose Users rows were only just created (RowState
                    ' Added), sees every domain; any other user sees only the domains joined
                    ' through Users.
                    If u_UserName = "Guest" Or dsUser.Tables("Users").Rows(0).RowState = DataRowState.Added Then
                        goCn.OpenRecordsetEditable(dsUser, "SELECT D.* from DomainMaster AS D", mCn, "DomainMaster")
                    Else
                        goCn.OpenRecordsetEditable(dsUser, "SELECT D.* from DomainMaster AS D INNER JOIN Users AS U ON D.DomainID=U.DomainID AND UserID=" & u_UserID, mCn, "DomainMaster")
                    End If
                    ' Writes the changed login flags in UserMaster back to the database.
                    goCn.DSUpdate(dsUser, mCn, "SELECT *FROM UserMaster ", "UserMaster")
                    ShowStrip("User : " & Trim(u_UserName))
                    ' Runs only after the session globals and the DomainMaster table have been
                    ' filled.
                    UserProf.AssignDomainRights()
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                End If
            Else
                MsgBox("Login Failed", MsgBoxStyle.Exclamation, "TELLEDOR")
                txtUser.Text = ""
                txtPassword.Text = ""
            End If
            ' The connection is closed on both the success and the failure paths, and again in the
            ' Catch.
            CloseConnection(mCn)
        Catch ex As Exception
            MessageBox.Show("Login Failed", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CloseConnection(mCn)
        End Try
    End Sub

    Private Sub ShowStrip(ByVal txt As String)

        MyMain.frmMain.lblUserName.Text = txt
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub txtPassword_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.EditValueChanged

    End Sub


    Private Sub txtPassword_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLogin.Click

    End Sub

    ''' <summary>
    ''' Enter runs the full login handler, Escape closes the form without setting DialogResult, and
    ''' F12 opens the unlock form modally.
    ''' </summary>
    Private Sub frmLogin_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                btnLogin_Click(sender, e)
            ElseIf e.KeyCode = Keys.Escape Then
                Me.Close()
            ElseIf e.KeyCode = Keys.F12 Then
                Dim frmObj As New frmUnlockMe
                frmObj.ShowDialog()

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Counts the UserMaster rows and closes the form when there are more than 2; any error in this
    ''' check is ignored and the form stays open.
    ''' </summary>
    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim ds As New DataSet
            goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "YOUR_DB_PASSWORD", Nothing, Nothing)
            Dim sql As String = "select count(userid) as ucount from usermaster"
            goCn.OpenRecordsetEditable(ds, sql, mCn, "")
            If ds.Tables(0).Rows(0).Item(0) > 2 Then
                MessageBox.Show("Please Contact your Software Vender", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtPassword_Enter1(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.Enter

    End Sub


    Private Sub txtPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPassword.KeyPress
        If e.KeyChar = CStr(Keys.Enter) Then
            MsgBox("Yes")
        End If
    End Sub

    Private Sub txtUser_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUser.EditValueChanged

    End Sub

    Private Sub txtUser_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtUser.Validating

    End Sub

    Private Sub txtPassword_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPassword.Validating

    End Sub
    ''' <summary>
    ''' Sets an appSettings key in the running executable's .config file and returns an empty
    ''' string, or "ERROR" when the file has no appSettings section; the file is saved back in both
    ''' cases.
    ''' </summary>
    Public Function Save_Config_Parameter(ByVal MyKey As String, ByVal MyValue As String) As String
        Dim xmlDoc As New XmlDocument
        Dim xmlerr As String
        Dim xmlConfigFile As String
        Dim xmlNewValue As XmlNode = Nothing
        Dim xmlOldValue As XmlNode = Nothing
        Dim xmlNewAtribute As XmlNode = Nothing
        Dim xmlNewAtribute2 As XmlNode = Nothing
        Dim xmlSettings As XmlNode
        'Determine the location of the Xml configuration file
        xmlConfigFile = Application.ExecutablePath & ".config"
        xmlerr = ""
        'Load the configuration file as a Xml document
        xmlDoc.XmlResolver = Nothing
        ' Load throws if the .config file is missing, and the exception reaches the caller because
        ' there is no handler here.
        xmlDoc.Load(xmlConfigFile)

        'Test, If one attribute exits
        xmlOldValue = xmlDoc.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key=""" & MyKey & """]")

        ' A new key is added as an add element with key and value attributes; an existing key only
        ' has its value attribute replaced.
        If xmlOldValue Is Nothing Then

            xmlNewValue = xmlDoc.CreateNode(XmlNodeType.Element, "add", "")

            xmlNewAtribute = xmlDoc.CreateNode(XmlNodeType.Attribute, "key", "")

            xmlNewAtribute.Value = MyKey
            xmlNewValue.Attributes.SetNamedItem(xmlNewAtribute)

            xmlNewAtribute2 = xmlDoc.CreateNode(XmlNodeType.Attribute, "value", "")

            xmlNewAtribute2.Value = MyValue

            xmlNewValue.Attributes.SetNamedItem(xmlNewAtribute2)

            xmlSettings = xmlDoc.DocumentElement.SelectSingleNode("/configuration/appSettings")

            If Not xmlSettings Is Nothing Then

                xmlSettings.AppendChild(xmlNewValue)

            Else

                xmlerr = "ERROR"

            End If

        Else

            ' An existing add element must already carry a value attribute, otherwise GetNamedItem
            ' returns Nothing and this line throws.
            xmlOldValue.Attributes.GetNamedItem("value").Value = MyValue

        End If


        'Save the Document back to disk
        xmlDoc.Save(xmlConfigFile)

        'clean up
        xmlDoc = Nothing
        Return xmlerr
    End Function
    ''' <summary>
    ''' Finds the UserMaster row matching the typed name and password and sets IsLogedIn False and
    ''' IsShutDown True, the state that btnLogin_Click requires; uLock reports whether such a row
    ''' was found.
    ''' </summary>
    Private Sub Unlock_User()
        Try
            Dim cn As New OleDb.OleDbConnection
            Dim ds As New DataSet
            Dim sql As String = ""
            goCn.SetConnectionProperties(cn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "YOUR_DB_PASSWORD", Nothing, Nothing)
            sql = "SELECT * FROM UserMaster WHERE UserName = '" & Replace(Trim(txtUser.Text), "'", "''") & "' AND Password = '" & Replace(Trim(txtPassword.Text), "'", "''") & "'"
            goCn.OpenRecordsetEditable(ds, sql, cn, "UM")

            If ds.Tables("UM").Rows.Count <> 0 Then
                ds.Tables("UM").Rows(0).Item("IsLogedIn") = False
                ds.Tables("UM").Rows(0).Item("IsShutDown") = True
                ' The same SELECT text is passed to DSUpdate as the one used to fill the UM table,
                ' so the update works on the row just read.
                goCn.DSUpdate(ds, cn, sql, "UM")
                uLock = True
                Exit Sub
            End If
            uLock = False
            MessageBox.Show("Relogin Failed!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
End Class
