' Lets a user create a new report request or change the status of an existing one, using a DataSet
' filled through the shared connection helper goCn. The caller sets addNMode, rqstType and
' rqstOwner before the form loads, because Load reads them. Load runs InitData to fill the lookup
' tables and the RptRequest table, then binds drNew to a new or existing row. Saving copies
' control values into drNew, pushes the table back with DSUpdate and closes the form.
Imports System.Data.OleDb

Public Class frmNewRequest
    ''' <summary>
    ''' True creates a request; False edits the request whose ID is rqstID.
    ''' </summary>
    Public addNMode As Boolean = True
    Public rqstType As Integer = 0
    ''' <summary>
    ''' Shown in place of the current user's name only when editing.
    ''' </summary>
    Public rqstOwner As String
    Private mCn As OleDbConnection
    Private dsMain As New DataSet
    Private sStr As String
    ''' <summary>
    ''' In add mode a detached new row, added to the table only on save; in edit mode the loaded row
    ''' itself.
    ''' </summary>
    Private drNew As DataRow

    Private Sub frmNewRequest_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmNewRequest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If addNMode = False Then
            Me.Text = "Editing Request..."
        Else
            ' Save stays disabled until both description and purpose hold non-blank text, as
            ' checked by the KeyUp handlers.
            btnSave.Enabled = False
        End If
        txtDomain.Text = Trim(UserProf.u_dDomainName)
        txtOwner.Text = Trim(UserProf.u_UserName)
        cboRqstType.SelectedIndex = rqstType

        ' Must run before drNew is set, since it creates the RptRequest table.
        InitData()
        If addNMode Then
            drNew = dsMain.Tables("RptRequest").NewRow
        Else
            ' Edit mode expects the query to return the request as its first row.
            drNew = dsMain.Tables("RptRequest").Rows(0)
            AssignValues()
        End If
    End Sub

    'open data
    Private Sub InitData()
        goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "<db-password>", Nothing, Nothing)
        ' Holds only the logged-in user, so cboAssignTo offers just that one name.
        sStr = "SELECT UM.UserID, UM.UserName FROM UserMaster AS UM WHERE UserID = " & UserProf.u_UserID
        goCn.OpenRecordsetEditable(dsMain, sStr, mCn, "Users")
        ' In SQL, AND binds tighter than OR, so the DomainID test applies only to the second
        ' branch of this condition.
        sStr = "Select R.RptID, R.RptHead from Rptmain as R Where R.IsPublic=0 and R.RptID  Not in " & _
                "(Select RptID from RptURights where UserID =" & UserProf.u_UserID & ")" & _
                " or R.RptID in (Select RptID from RptURights where Rights='' and UserID =" & UserProf.u_UserID & ") and R.DomainID = " & UserProf.u_dDomainId
        goCn.OpenRecordsetEditable(dsMain, sStr, mCn, "Reports")
        If addNMode = True Then
            ' Returns no rows but gives the table its columns, so NewRow has every field.
            sStr = "Select *From RptRequest WHERE 1=2"
        Else
            sStr = "SELECT * FROM RptRequest WHERE RequestID = " & rqstID
        End If
        goCn.OpenRecordsetEditable(dsMain, sStr, mCn, "RptRequest")
        With cboReport
            .DataSource = dsMain.Tables("Reports")
            .ValueMember = "RptID"
            .DisplayMember = "RptHead"
        End With

        With cboAssignTo
            .DataSource = dsMain.Tables("Users")
            .ValueMember = "UserID"
            .DisplayMember = "UserName"
        End With
        ' The DataSet keeps its tables after closing, so the bound combos still work.
        CloseConnection(mCn)
    End Sub

    Private Sub AssignValues()
        If addNMode = False Then
            ' A null RptID leaves the report combo at its default choice.
            If Not IsDBNull(dsMain.Tables("RptRequest").Rows(0).Item("RptID")) Then cboReport.SelectedValue = dsMain.Tables("RptRequest").Rows(0).Item("RptID")
            ' Stored integers are used directly as combo indexes, so their order must match the
            ' column values.
            cboRqstType.SelectedIndex = dsMain.Tables("RptRequest").Rows(0).Item("RequestType")
            cboRqstType.Enabled = False
            cboReqstStatus.SelectedIndex = dsMain.Tables("RptRequest").Rows(0).Item("Status")
            cboPriority.SelectedIndex = dsMain.Tables("RptRequest").Rows(0).Item("Priority")
            cboPriority.Enabled = False
            txtOwner.Text = rqstOwner
            txtOwner.Enabled = False
        End If

    End Sub

    Private Sub btnSave_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSave.ItemClick
        If addNMode Then
            With drNew
                .Item("RequestType") = cboRqstType.SelectedIndex
                .Item("DomainID") = UserProf.u_dDomainId
                .Item("UserID") = UserProf.u_UserID
                .Item("CreatedDateTime") = Now()
                .Item("RequestDescription") = txtRqustDesc.Text
                ' IIf evaluates both branches; an empty string is stored when no report value
                ' exists.
                .Item("RptID") = IIf(IsDBNull(cboReport.SelectedValue), "", cboReport.SelectedValue)
                .Item("Purpose") = txtRqstPurpose.Text
                .Item("AssignTo") = cboAssignTo.SelectedValue
                .Item("Status") = cboReqstStatus.SelectedIndex
                .Item("Priority") = cboPriority.SelectedIndex
            End With
            dsMain.Tables("RptRequest").Rows.Add(drNew)
        Else
            ' When editing, only Status is written back.
            With drNew
                .Item("Status") = cboReqstStatus.SelectedIndex
            End With
        End If
        ' The connection is set up again because InitData closed it.
        goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "<db-password>", Nothing, Nothing)
        goCn.DSUpdate(dsMain, mCn, "select *from RptRequest", "RptRequest")
        CloseConnection(mCn)
        Me.Close()
    End Sub

    Private Sub btnExit_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnExit.ItemClick
        Me.Close()
    End Sub

    Private Sub btnCancel_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCancel.ItemClick
        Me.Close()
    End Sub

    Private Sub txtRqstPurpose_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRqstPurpose.KeyUp
        ' Same check as txtRqustDesc_KeyUp; either blank field disables Save.
        If Trim(txtRqustDesc.Text) = "" Or Trim(txtRqstPurpose.Text) = "" Then btnSave.Enabled = False Else btnSave.Enabled = True
    End Sub

    Private Sub txtRqustDesc_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRqustDesc.KeyUp
        If Trim(txtRqustDesc.Text) = "" Or Trim(txtRqstPurpose.Text) = "" Then btnSave.Enabled = False Else btnSave.Enabled = True
    End Sub
End Class
