' Adds or edits a single DomainMaster row. The caller sets dID and addMode before the form loads.
' InitData then fills dsD with either an empty schema or the one matching row. Saving copies the
' text boxes and combo into that table and passes it with the same select text to goCn.DSUpdate.
' The connection is set up fresh before each database call and closed right after, so nothing
' stays open while the form is idle.
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports System.ComponentModel

Public Class frmDomain
    Private mCn As OleDbConnection
    ''' <summary>
    ''' Select text built in InitData; the save path passes it to DSUpdate unchanged, so it must
    ''' still match the loaded table.
    ''' </summary>
    Dim sStr As String
    ''' <summary>
    ''' Must be set before the form loads when addMode is False; InitData reads it to pick the row.
    ''' </summary>
    Public dID As Integer
    Public addMode As Boolean = True
    ''' <summary>
    ''' Holds the "DomainMaster" table for the form's whole life; a new row is added to it, or its
    ''' first row is edited in place.
    ''' </summary>
    Dim dsD As New DataSet
    Dim dr As DataRow

    Private Sub frmDomain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmDomain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitData()
        ' Only system administrators can see and change the domain type; for other users the combo
        ' keeps whatever index it already has.
        If UserProf.u_UserType = clsServer.svrUserType.svrSysAdmin Then
            lblDomainTyp.Visible = True
            cboDomainType.Visible = True
        End If
        ' Save stays off until a key is released in one of the text boxes.
        btnSave.Enabled = False

    End Sub

    Private Sub InitData()

        goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "<password>", Nothing, Nothing)
        If addMode Then
            ' The condition is never true, so no rows come back, but the table still gets its
            ' columns, which NewRow needs on save.
            sStr = "SELECT * FROM DomainMaster WHERE 1=2"
        Else
            sStr = "SELECT * FROM DomainMaster WHERE DomainID = " & dID
        End If
        goCn.OpenRecordsetEditable(dsD, sStr, mCn, "DomainMaster")
        CloseConnection(mCn)
        'CHECK ADD OR EDIT MODE
        If addMode = False Then
            'POPULATE CONTROLS WITH VALUES
            txtDomainName.Enabled = False
            ' Assumes the ID matched a row; Rows(0) fails if the table is empty.
            txtDomainName.Text = dsD.Tables("DomainMaster").Rows(0).Item("DomainName")
            txtDomainDesc.Text = dsD.Tables("DomainMaster").Rows(0).Item("DomainDescription")
            ' A null CompanyName is shown as an empty box, not passed to Trim.
            txtCoName.Text = IIf(IsDBNull(dsD.Tables("DomainMaster").Rows(0).Item("CompanyName")), "", Trim(dsD.Tables("DomainMaster").Rows(0).Item("CompanyName")))
            ' DomainType is stored as the combo's list position and written back the same way, so
            ' reordering the combo items changes what the stored numbers mean.
            cboDomainType.SelectedIndex = dsD.Tables("DomainMaster").Rows(0).Item("DomainType")
        End If
    End Sub

    Private Sub btnSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSave.ItemClick
        Dim ce As CancelEventArgs = New CancelEventArgs
        ' The validators are called directly; their Cancel flags are not read, but invalid text is
        ' blanked, so in add mode the empty check below stops the save.
        txtDomainName_Validating(sender, ce)
        Dim ces As CancelEventArgs = New CancelEventArgs
        txtCoName_Validating(sender, ces)
        Try
            Dim iResult As Short
            If addMode Then
                If Trim(txtDomainName.Text) = "" Or Trim(txtCoName.Text) = "" Then
                    MessageBox.Show("Please enter values in fields", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
                dr = dsD.Tables("DomainMaster").NewRow
                dr.Item("DomainName") = txtDomainName.Text
                dr.Item("DomainDescription") = txtDomainDesc.Text
                dr.Item("CompanyName") = txtCoName.Text
                dr.Item("DomainType") = cboDomainType.SelectedIndex
                ' Owner, creation time and RecStat are set only on insert; edits touch just the
                ' last-modified fields.
                dr.Item("Owner") = UserProf.u_UserID
                dr.Item("CreatedDateTime") = Now
                dr.Item("RecStat") = False
                dr.Item("LastModifiedUserID") = UserProf.u_UserID
                dr.Item("LastModifiedDateTime") = Now
                dsD.Tables("DomainMaster").Rows.Add(dr)
                goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "<password>", Nothing, Nothing)
                iResult = goCn.DSUpdate(dsD, mCn, sStr, "DomainMaster")
                CloseConnection(mCn)
                ' -1 from DSUpdate means failure: the form stays open and the cached rows are
                ' dropped.
                If iResult <> -1 Then
                    Me.Close()
                Else
                    dsD.Tables("DomainMaster").Clear()
                End If
            Else
                ' Changing the loaded row in place marks it modified, so DSUpdate sends an update,
                ' not an insert.
                dr = dsD.Tables("DomainMaster").Rows(0)
                dr.Item("DomainName") = txtDomainName.Text
                dr.Item("DomainDescription") = txtDomainDesc.Text
                dr.Item("CompanyName") = txtCoName.Text
                dr.Item("DomainType") = cboDomainType.SelectedIndex
                dr.Item("LastModifiedUserID") = UserProf.u_UserID
                dr.Item("LastModifiedDateTime") = Now
                goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "<password>", Nothing, Nothing)
                iResult = goCn.DSUpdate(dsD, mCn, sStr, "DomainMaster")
                CloseConnection(mCn)
                If iResult <> -1 Then
                    Me.Close()
                Else
                    dsD.Tables("DomainMaster").Clear()
                End If
            End If

        Catch ex As Exception
            ' Every exception in the save block ends here; the name box and cached table are
            ' cleared and the connection closed.
            MessageBox.Show("Domain Name can not be duplicate!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            txtDomainName.Text = ""
            dsD.Tables("DomainMaster").Clear()
            CloseConnection(mCn)
        End Try
    End Sub

    Private Sub btnCancel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCancel.ItemClick
        Me.Close()
    End Sub

    Private Sub txtDomainName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDomainName.KeyUp
        'CHECK FOR CHANGES
        If Trim(txtDomainName.Text) <> "" Then
            btnSave.Enabled = True
        Else
            ' Only the name box can turn Save back off; the other two boxes only turn it on.
            btnSave.Enabled = False
        End If
    End Sub

    Private Sub txtDomainName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDomainName.Validating
        'checks valid domain name
        Dim sPattern As String = "^[a-zA-Z0-9()\-_\s]{0,255}$"
        ' {0,255} lets an empty string match, so blank names are caught on save, not here.
        Dim reg As Regex = New Regex(sPattern)

        ' Allows letters, digits, parentheses, hyphen, underscore and whitespace, up to 255
        ' characters after trimming; "Acme (EU)" passes, "Acme & Co" fails.
        If Not reg.IsMatch(txtDomainName.Text.Trim) Then
            MessageBox.Show("Please enter a valid Domain Name!!", "TELLEDOR")
            txtDomainName.Text = ""
            ' Clearing the box and cancelling keeps focus in the field until the text is valid.
            e.Cancel = True
        End If
    End Sub


    Private Sub txtCoName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCoName.KeyUp
        If btnSave.Enabled = False Then
            btnSave.Enabled = True
        End If
    End Sub

    Private Sub txtCoName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCoName.Validating
        'checks valid company name
        Dim sPattern As String = "^[a-zA-Z0-9()\-_\s]{0,255}$"
        Dim reg As Regex = New Regex(sPattern)

        If Not reg.IsMatch(txtCoName.Text.Trim) Then
            MessageBox.Show("Please enter a valid Company Name!!", "TELLEDOR")
            txtCoName.Text = ""
            e.Cancel = True
        End If
    End Sub

    Private Sub txtDomainDesc_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDomainDesc.KeyUp
        If btnSave.Enabled = False Then
            btnSave.Enabled = True
        End If
    End Sub
End Class
