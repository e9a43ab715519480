''' <summary>
''' Lets the user pick a domain and then list, add, edit or delete the parameters that belong to it.
''' On load, InitData fills the domain list box from DomainMaster through the shared dsMain DataSet.
''' Choosing a domain loads its Para_Master rows into the list view, one row per parameter, with the
''' ParameterID in the second column. Add and edit open frmPara modally, and delete runs its own
''' command; after each of these, RefreshData reloads the domains and reselects the previous one,
''' which rebuilds the list view. IsFrmLoaded stays False until InitData has finished, so selection
''' events raised while the list box is being bound do not query parameters.
''' </summary>
Public Class frmParamManager
    ''' <summary>
    ''' Holds the DomainMaster table and the parameter table by name; callers clear and refill these
    ''' tables rather than creating new ones.
    ''' </summary>
    Dim dsMain As New DataSet
    Dim sStr As String
    Dim imgNo As Integer = 0
    ''' <summary>
    ''' Set only after the first InitData call, so the SelectedIndexChanged handlers ignore events
    ''' raised while the list box is being bound.
    ''' </summary>
    Dim IsFrmLoaded As Boolean = False

    Private Sub frmParamManager_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub


    Private Sub frmParamManager_Load(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles MyBase.Load

        InitData()
        IsFrmLoaded = True ' prohibit selected index change on load up evens fire up before window has been initialised.


    End Sub

    Private Sub InitData()

        goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "<password>")
        ' Both filters apply, so the list box shows only rows with the current u_dDomainId and a
        ' non-zero DomainType.
        sStr = "Select * from DomainMaster WHERE DomainType <> 0 AND DomainID = " & u_dDomainId

        ' The last argument names the table inside dsMain, and later code looks the table up by
        ' that name.
        goCn.OpenRecordsetEditable(dsMain, sStr, mCn, "DomainMaster")

        ' Fill up the list Box with the Domains
        lstDomains.DataSource = dsMain.Tables("DomainMaster")

        ' With DomainID as the value member, SelectedValue gives the ID that the parameter query
        ' uses and that is passed to frmPara.
        lstDomains.ValueMember = "DomainID"
        lstDomains.DisplayMember = "DomainName"
        lstDomains.SelectedIndex = -1  ' set to nothing
        CloseConnection(mCn)
    End Sub

    ''' <summary>
    ''' Adds one row: item_title fills the first column and each later argument fills the next
    ''' column in order, so ("Speed", "12") gives a row whose SubItems(1).Text is "12".
    ''' </summary>
    Private Sub ListViewMakeRow(ByVal lvw As ListView, _
   ByVal item_title As String, ByVal ParamArray subitem_titles() As String)
        ' Add the row.
        Dim new_item As ListViewItem = lvw.Items.Add(item_title)


        ' Add the subitems.
        Dim i As Integer
        For i = subitem_titles.GetLowerBound(0) To _
            subitem_titles.GetUpperBound(0)
            new_item.SubItems.Add(subitem_titles(i))
        Next i
    End Sub

    Private Sub lstDomains_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDomains.SelectedIndexChanged

        Dim drw As DataRow

        ' stoops the action of list box as VB will fire list index on loading up

        If IsFrmLoaded = True Then

            If Not lstViewPara.Items.Count = 0 Then lstViewPara.Items.Clear()

            ' clear the data set of the record from previous selection
            If dsMain.Tables.Contains("Para_Master") = True Then
                ' Clearing stops the previous domain's rows from piling up, because the reload
                ' fills the same named table.
                dsMain.Tables("Para_Master").Clear()
            End If

            goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "<password>")
            ' With no domain selected, the handler returns here and leaves the list view empty.
            If lstDomains.SelectedIndices.Count = 0 Then
                Exit Sub
            Else
                sStr = "Select *from Para_Master WHERE DomainID = " & lstDomains.SelectedValue
                goCn.OpenRecordsetEditable(dsMain, sStr, mCn, "Para_Master")
                If Not dsMain.Tables("Para_Master").Rows.Count = 0 Then
                    For Each drw In dsMain.Tables("Para_Master").Rows
                        ' The ParameterID becomes the second column, and the edit and delete
                        ' handlers later read it back from SubItems(1).
                        ListViewMakeRow(lstViewPara, _
                                        Trim(drw("ParamName")), _
                                        drw("ParameterID"))

                    Next drw

                End If
            End If
        End If

        ' Edit and Delete are enabled only while at least one parameter is listed.
        If lstViewPara.Items.Count = 0 Then
            ' disable Edit and Delete Contact
            btnEditPara.Enabled = False
            btnDelPara.Enabled = False
        Else
            btnEditPara.Enabled = True
            btnDelPara.Enabled = True

        End If

        CloseConnection(mCn)
    End Sub

    Private Sub btnClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnClose.ItemClick
        Me.Close()
    End Sub

    Private Sub btnEditPara_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnEditPara.ItemClick

        If lstViewPara.SelectedItems.Count = 0 Then

            MsgBox("Select Parameter before Edit")
        Else
            Dim Client As frmPara = New frmPara

            ' open up the frm PARA window and propagate the infor on this

            Client.dID = lstDomains.SelectedValue
            ' The second column holds the ParameterID written by ListViewMakeRow.
            Client.ParaID = CInt(lstViewPara.SelectedItems(0).SubItems(1).Text)
            Client.addMode = False
            ' ShowDialog blocks until frmPara closes, so the refresh below picks up whatever that
            ' form saved.
            Client.ShowDialog()

            RefreshData()

        End If
    End Sub

    ''' <summary>
    ''' Reloads the domain list and then restores the current selection, so the parameter list is
    ''' rebuilt from the database.
    ''' </summary>
    Private Sub RefreshData()
        Dim Result As Integer

        ' first save the selected domain before refreshing
        Result = lstDomains.SelectedValue

        lstViewPara.Items.Clear()
        dsMain.Tables("para_master").Clear()
        dsMain.Tables("DomainMaster").Clear()

        InitData()
        ' Setting SelectedValue raises SelectedIndexChanged. Because IsFrmLoaded is already True,
        ' this reloads the parameters for the saved domain.
        lstDomains.SelectedValue = Result  ' select the one which was saved before refresh.

    End Sub

    Private Sub btnAddPara_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnAddPara.ItemClick

        ' Adding needs a domain, because its ID is handed to frmPara as dID.
        If Not lstDomains.SelectedValue = Nothing Then
            Dim Client As frmPara = New frmPara

            Client.dID = lstDomains.SelectedValue ' give it the current selected bdomainID
            Client.addMode = True
            Client.ShowDialog()

            RefreshData()

        Else

            MessageBox.Show("Please selected the Domain First", "TELLEDOR")

        End If



    End Sub

    Private Sub btnDelPara_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDelPara.ItemClick
        Try
            Dim Result As Integer
            Dim Outcome As Integer
            If lstViewPara.SelectedItems.Count = 0 Then

                MsgBox("Select Parameter before Delete")
            Else
                ' The ID text from the second column is converted implicitly to an Integer.
                Result = lstViewPara.SelectedItems(0).SubItems(1).Text


                Outcome = MessageBox.Show("Do you wish to Delete Parameter...?", "Data Server", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If Outcome = vbYes Then
                    goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "<password>")
                    ' OleDb matches the ? placeholder by position, so the order in which
                    ' parameters are added matters, not their names.
                    sStr = "DELETE From para_master WHERE ParameterID = ?"

                    Dim mCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(sStr, mCn)
                    mCmd.Parameters.AddWithValue("ParameterID", Result)
                    Try
                        mCmd.ExecuteNonQuery()
                    Finally
                        CloseConnection(mCn)
                    End Try
                    ' retract it from the Listbox
                    lstViewPara.SelectedItems(0).Remove()
                End If

                ' The refresh runs whether the user answered Yes or No.
                RefreshData()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try


    End Sub

    ''' <summary>
    ''' Handles the same event as the handler above and repeats its parameter load, but does not
    ''' change the button states.
    ''' </summary>
    Private Sub lstDomains_SelectedIndexChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDomains.SelectedIndexChanged

        Dim drw As DataRow

        ' stoops the action of list box as VB will fire list index on loading up

        If IsFrmLoaded = True Then

            If Not lstViewPara.Items.Count = 0 Then lstViewPara.Items.Clear()

            If dsMain.Tables.Contains("para_master") = True Then
                dsMain.Tables("para_master").Clear()
            End If

            goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "<password>")
            If lstDomains.SelectedIndices.Count = 0 Then
                Exit Sub
            Else
                sStr = "Select *from para_master WHERE DomainID = " & lstDomains.SelectedValue
                goCn.OpenRecordsetEditable(dsMain, sStr, mCn, "para_master")
                If Not dsMain.Tables("para_master").Rows.Count = 0 Then
                    For Each drw In dsMain.Tables("para_master").Rows
                        ListViewMakeRow(lstViewPara, _
                                        Trim(drw("ParamName")), _
                                        drw("ParameterID"))

                    Next drw

                End If
            End If
        End If


        CloseConnection(mCn)
    End Sub
End Class
