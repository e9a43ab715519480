' Shows the domains from DomainMaster and, for the picked domain, its DataServer rows, with
' buttons to add, edit or delete a server. Both tables live in the shared dsMain, and mCn has its
' properties set again and is closed around each database step. Add and edit open frmSvrConfig as
' a modal dialog, and add, edit and delete all end with RefreshData. RefreshData reloads the
' domains and sets the old selection back, which reloads the server list.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb


Public Class frmDataServer
    Dim mCn As OleDbConnection
    Dim dsMain As New DataSet
    Dim sStr As String
    ''' <summary>
    ''' Image index handed to each new list view row; nothing shown changes it, so each row uses
    ''' image 0.
    ''' </summary>
    Dim imgNo As Integer = 0
    ''' <summary>
    ''' Set only after InitData has bound the domain list, so the selection events raised during
    ''' that binding do not load servers.
    ''' </summary>
    Dim IsFrmLoaded As Boolean = False

    Private Sub frmDataServer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmDataServer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitData()
        IsFrmLoaded = True
    End Sub

    Private Sub InitData()
        goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "<db-password>", Nothing, Nothing)
        ' Only DomainMaster rows with a nonzero DomainType and a DomainID equal to u_dDomainId are
        ' loaded.
        sStr = "Select * from DomainMaster WHERE DomainType <> 0 AND DomainID = " & u_dDomainId
        goCn.OpenRecordsetEditable(dsMain, sStr, mCn, "DomainMaster")
        lstDomains.DataSource = dsMain.Tables("DomainMaster")
        lstDomains.ValueMember = "DomainID"
        lstDomains.DisplayMember = "DomainName"
        ' Clears the selection the binding made, so no server list loads until a domain is picked
        ' or set back by RefreshData.
        lstDomains.SelectedIndex = -1
        CloseConnection(mCn)
    End Sub

    ''' <summary>
    ''' Puts item_title in the first column and each subitem in the next columns, in order. For
    ''' example, title "SRV1" with subitem "7" gives a row whose SubItems(1) is "7".
    ''' </summary>
    Private Sub ListViewMakeRow(ByVal lvw As ListView, ByVal item_title As String, _
     ByVal ParamArray subitem_titles() As String)
        ' Make the item.
        Dim new_item As ListViewItem = lvw.Items.Add(item_title, imgNo)

        ' Add the subitems.
        Dim i As Integer
        For i = subitem_titles.GetLowerBound(0) To subitem_titles.GetUpperBound(0)
            new_item.SubItems.Add(subitem_titles(i))
        Next i
    End Sub

    ''' <summary>
    ''' Empties the list view and any earlier DataServer table first, so servers of the domain
    ''' picked before do not stay behind.
    ''' </summary>
    Private Sub lstDomains_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDomains.SelectedIndexChanged
        If IsFrmLoaded = True Then
            If lstViewSvrs.Items.Count <> 0 Then lstViewSvrs.Items.Clear()
            If dsMain.Tables.Contains("DataServer") Then dsMain.Tables("DataServer").Clear()
            goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "<db-password>", Nothing, Nothing)
            ' With no domain selected, the list stays empty and the buttons keep their earlier
            ' state.
            If lstDomains.SelectedIndices.Count = 0 Then Exit Sub
            sStr = "Select *from DataServer WHERE DomainID = " & lstDomains.SelectedValue
            goCn.OpenRecordsetEditable(dsMain, sStr, mCn, "DataServer")
            If dsMain.Tables("DataServer").Rows.Count <> 0 Then
                Dim dRow As DataRow
                For Each dRow In dsMain.Tables("DataServer").Rows
                    ' ServerID goes into the second column, where edit and delete read it back as
                    ' SubItems(1).
                    ListViewMakeRow(lstViewSvrs, Trim(dRow("ServerName")), dRow("ServerID"))
                Next
            End If
            ' Edit and delete are enabled only while the picked domain has at least one server.
            If lstViewSvrs.Items.Count = 0 Then
                btnDelSvr.Enabled = False
                btnEditSvr.Enabled = False
            Else
                btnDelSvr.Enabled = True
                btnEditSvr.Enabled = True
            End If
        End If
        CloseConnection(mCn)
    End Sub

    Private Sub btnAddSvr_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnAddSvr.ItemClick
        Dim frmSC As New frmSvrConfig
        ' The new server's dialog gets the domain that is selected at the moment of the click.
        frmSC.frmDomainID = lstDomains.SelectedValue
        frmSC.ShowDialog()
        RefreshData()
    End Sub

    Private Sub lstViewSvrs_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstViewSvrs.DragOver

    End Sub

    Private Sub lstViewSvrs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstViewSvrs.SelectedIndexChanged
        On Error Resume Next
    End Sub

    Private Sub btnEditSvr_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnEditSvr.ItemClick
        If lstViewSvrs.SelectedItems.Count = 0 Then
            MsgBox("Select Server before Edit")
            Exit Sub
        End If
        Dim frmSC As New frmSvrConfig
        frmSC.frmSvrID = lstViewSvrs.SelectedItems(0).SubItems(1).Text
        frmSC.frmADNMode = False
        frmSC.ShowDialog()
        RefreshData()
    End Sub

    Private Sub btnDelSvr_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDelSvr.ItemClick
        Try
            If lstViewSvrs.SelectedItems.Count = 0 Then
                MsgBox("Select Server before Delete")
                Exit Sub
            End If
            Dim SvrID As Integer
            Dim MSGBXResp As Integer
            ' Under Option Strict Off the column text is turned into an Integer implicitly.
            SvrID = lstViewSvrs.SelectedItems(0).SubItems(1).Text
            MSGBXResp = MessageBox.Show("Do you wish to Delete Server...?", "Data Server", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If MSGBXResp = vbYes Then
                goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "<db-password>", Nothing, Nothing)
                ' The row leaves the list view only after the DELETE has run, and RefreshData runs
                ' whether or not the user confirmed.
                sStr = "DELETE From DataServer WHERE ServerID = " & SvrID
                Dim mCmd As New OleDbCommand(sStr, mCn)
                mCmd.ExecuteNonQuery()
                CloseConnection(mCn)
                lstViewSvrs.SelectedItems(0).Remove()
            End If
            RefreshData()
        Catch ex As OleDbException
            CloseConnection(mCn)
            ' SQLSTATE class "23" means an integrity constraint was broken, so here a row that
            ' refers to this server has blocked the delete.
            If ex.Errors.Count > 0 AndAlso ex.Errors(0).SQLState IsNot Nothing AndAlso ex.Errors(0).SQLState.StartsWith("23") Then
                MessageBox.Show("This server is associated with Queries, so can not be deleted...!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(ex.Message, "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    Private Sub btnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnExit.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps the selected domain id and reloads the domains through InitData, which clears the
    ''' selection. Setting SelectedValue back then raises SelectedIndexChanged and reloads that
    ''' domain's servers.
    ''' </summary>
    Private Sub RefreshData()
        Dim iIDX As Integer = lstDomains.SelectedValue
        lstDomains.Items.Clear()
        dsMain.Tables("DomainMaster").Clear()
        InitData()
        lstDomains.SelectedValue = iIDX


    End Sub

End Class
