' Saves the report definition held in the form's shared DataSet ds1 back to the database, one
' table at a time, and settles optimistic-concurrency conflicts with the user. SaveDetails sends
' each report table through goCn.DSUpdate over the shared connection mCn and passes a
' DBConcurrencyException to createMessage. createMessage reloads the conflicting row into its own
' DataSet, shows the original, database and proposed values, and hands the user's answer to
' processResponse, which merges or rolls back. The save button reloads comments and MIS summary
' only when no changes remain. The other handlers open the query editor on ds1 and fill a popup
' checklist with the column field names used for key selection.
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmReports

    ''' <summary>
    ''' Runs one DSUpdate per table: main, level, column, band, parameter, style conditions, rights,
    ''' comments, then MIS summary. It keeps each table's affected-row count for the closing
    ''' summary. A result of -1 restores the arrow cursor, reports failure and leaves at once,
    ''' skipping the later tables, the summary and CloseConnection. An exception on one table is
    ''' reported and the next table is still attempted.
    ''' </summary>
    Private Sub SaveDetails()
        'Update sequence may Vary as per Foriegn Key relations.
        Dim intNoOfRows_main, intNoOfRows_level, intNoOfRows_col, intNoOfRows_band, intNoOfRows_para As Integer
        ' These counters start at 0 and the catch blocks assign nothing, so a table whose update
        ' threw is listed with 0 rows in the summary.
        Dim intNoOfRows_SC As Integer
        Dim intNoOfRows_Comments As Integer
        Dim intNoOfRows_MIS As Integer
        ' Ends the grid's pending edit so the value being typed reaches its DataRow before
        ' DSUpdate reads the row states.
        GridControl1.EmbeddedNavigator.Buttons.EndEdit.DoClick()
        Me.Cursor = Cursors.WaitCursor
        mViewMode = ViewMode.View
        ' Sets mCn to the data path and server with the Admin login; every DSUpdate below and the
        ' reload in createMessage use this same connection.
        goCn.SetConnectionProperties(mCn, goSvr.DataPath, CType(gSvr, clsServer.svrServerName), "Admin", KeyPass, Nothing, Nothing)
        Dim intNoOfRows_URights As Integer
        Try
            ' DSUpdate gets ds1, the connection, a select statement for the table and the name of
            ' the DataTable in ds1; a return of -1 is treated as failure.
            intNoOfRows_main = goCn.DSUpdate(ds1, mCn, "Select * from RptMain", "RptMain")
            If intNoOfRows_main = -1 Then
                Me.Cursor = Cursors.Arrow
                MessageBox.Show("Save Failed!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Catch eddcx As DBConcurrencyException
            ' A concurrency conflict is resolved with the user one row at a time; after that the
            ' save goes on to the next table.
            createMessage(eddcx)
        Catch ex As OleDb.OleDbException
            ' A provider error is only shown; the save still moves on to the next table.
            MessageBox.Show("Save Failed..." & vbCrLf & "Error Message: " & ex.Message, "Saving Report Details", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        ''Version 4.0.14.7
        Try
            intNoOfRows_level = goCn.DSUpdate(ds1, mCn, "Select * from RptLevel", "RptLevel")
            If intNoOfRows_level = -1 Then
                Me.Cursor = Cursors.Arrow
                MessageBox.Show("Save Failed!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Catch eddcx As DBConcurrencyException
            createMessage(eddcx)
        Catch ex As OleDb.OleDbException
            MessageBox.Show("Save Failed..." & vbCrLf & "Error Message: " & ex.Message, "Saving Report Details", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Try
            intNoOfRows_col = goCn.DSUpdate(ds1, mCn, "Select * from RptColumn", "RptColumn")
            If intNoOfRows_col = -1 Then
                Me.Cursor = Cursors.Arrow
                MessageBox.Show("Save Failed!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Catch eddcx As DBConcurrencyException
            createMessage(eddcx)
        Catch ex As OleDb.OleDbException
            MessageBox.Show("Save Failed..." & vbCrLf & "Error Message: " & ex.Message, "Saving Report Details", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Try
            intNoOfRows_band = goCn.DSUpdate(ds1, mCn, "Select * from RptBand", "RptBand")
            If intNoOfRows_band = -1 Then
                Me.Cursor = Cursors.Arrow
                MessageBox.Show("Save Failed!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Catch eddcx As DBConcurrencyException
            createMessage(eddcx)
        Catch ex As OleDb.OleDbException
            MessageBox.Show("Save Failed..." & vbCrLf & "Error Message: " & ex.Message, "Saving Report Details", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' Finally also runs when the Try exits through Exit Sub, so the cursor is reset on
            ' that path too.
            Me.Cursor = Cursors.Default
        End Try
        Try
            intNoOfRows_para = goCn.DSUpdate(ds1, mCn, "Select *from RptPara", "RptPara")
            If intNoOfRows_para = -1 Then
                Me.Cursor = Cursors.Arrow
                MessageBox.Show("Save Failed!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Catch eddcx As DBConcurrencyException
            createMessage(eddcx)
        Catch ex As OleDb.OleDbException
            MessageBox.Show("Save Failed..." & vbCrLf & "Error Message: " & ex.Message, "Saving Report Parameters", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
        ''Version 4.0.14.7
        Try
            ' From this table on only OleDbException is caught, so a concurrency exception here is
            ' not passed to createMessage.
            intNoOfRows_SC = goCn.DSUpdate(ds1, mCn, "Select *from RptStyleConditions", "RptStyleConditions")
            If intNoOfRows_SC = -1 Then
                Me.Cursor = Cursors.Arrow
                MessageBox.Show("Save Failed!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Catch ex As OleDb.OleDbException
            MessageBox.Show("Save Failed..." & vbCrLf & "Error Message: " & ex.Message, "Saving Style Conditions", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
        Try
            intNoOfRows_URights = goCn.DSUpdate(ds1, mCn, "Select *from RptURights", "RptURights")
            If intNoOfRows_URights = -1 Then
                Me.Cursor = Cursors.Arrow
                MessageBox.Show("Save Failed!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Catch ex As OleDb.OleDbException
            MessageBox.Show("Save Failed..." & vbCrLf & "Error Message: " & ex.Message, "Saving Report Default Rights", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
        Try
            intNoOfRows_Comments = goCn.DSUpdate(ds1, mCn, "Select *from RptComments", "RptComments")
            If intNoOfRows_Comments = -1 Then
                Me.Cursor = Cursors.Arrow
                MessageBox.Show("Save Failed!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Catch ex As OleDb.OleDbException
            MessageBox.Show("Save Failed..." & vbCrLf & "Error Message: " & ex.Message, "Saving Report Comments", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
        Try
            intNoOfRows_MIS = goCn.DSUpdate(ds1, mCn, "Select *from RptMIS_Summary", "RptMIS_Summary")
            If intNoOfRows_MIS = -1 Then
                Me.Cursor = Cursors.Arrow
                MessageBox.Show("Save Failed!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Catch ex As OleDb.OleDbException
            MessageBox.Show("Save Failed..." & vbCrLf & "Error Message: " & ex.Message, "Saving Report MIS Summary", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
        ' Summary of affected rows per table, shown only when no table returned -1.
        MessageBox.Show("Rows Affected" & vbCrLf & _
                 "Main : " & intNoOfRows_main.ToString & vbCrLf & _
                 "Comments : " & intNoOfRows_Comments.ToString & vbCrLf & _
                 "Level : " & intNoOfRows_level.ToString & vbCrLf & _
                 "Columns : " & intNoOfRows_col.ToString & vbCrLf & _
                 "Band : " & intNoOfRows_band.ToString & vbCrLf & _
                 "Style Conditions : " & intNoOfRows_SC.ToString & vbCrLf & _
                 "MIS Summary : " & intNoOfRows_MIS.ToString & vbCrLf & _
                 "Parameter : " & intNoOfRows_para.ToString, _
                 "Saving Report Details", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Reached only after every table has been attempted without a -1 result.
        CloseConnection(mCn)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds a comparison for the row named in the concurrency exception by reading that row again
    ''' from the database with its key values. The reloaded copy lives in dsReload so ds1 is
    ''' untouched until processResponse merges it.
    ''' </summary>
    Private Sub createMessage(ByVal dbcx As DBConcurrencyException)
        Dim strSQLCmd As String
        Dim dsReload As New DataSet
        Dim intIndex As Integer
        Dim mStr_oi As String = "Original record in DataSet:" & vbCrLf
        Dim mStr_ci As String = "Current record in Database:" & vbCrLf
        Dim mStr_oc As String = "Proposed change:" & vbCrLf
        Dim strResponseText As String = "Do you want to overwrite the current record in the database with the proposed change?" & vbCrLf
        Dim strMessageText As String

        Dim dr As DataRow = Nothing
        Dim response As DialogResult
        ' A row deleted here is read with its values back in place and deleted again below.
        Dim deletedHere As Boolean = dbcx.Row.RowState = DataRowState.Deleted
        If deletedHere Then dbcx.Row.RejectChanges()

        ' Each case builds its query from the failed row's key values, doubling single quotes in
        ' string keys, so RptId O'Neil becomes 'O''Neil'. Numeric keys are appended without
        ' quotes. A table with no case here leaves dr as Nothing and gets the "no longer exists"
        ' message.
        Select Case dbcx.Row.Table.TableName
            Case "RptMain"
                ' RptMain is keyed by DomainID and RptID; the first returned row is used.
                strSQLCmd = "Select * From " & dbcx.Row.Table.TableName & " Where DomainID = " & dbcx.Row("DomainId") & " and RptID = '" & dbcx.Row("RptId").ToString.Replace("'", "''") & "'"
                goCn.OpenRecordsetEditable(dsReload, strSQLCmd, mCn, "RptMain")
                If dsReload.Tables("RptMain").Rows.Count > 0 Then dr = dsReload.Tables("RptMain").Rows(0)
            Case "RptLevel"
                strSQLCmd = "Select * from " & dbcx.Row.Table.TableName & " Where RptID = '" & dbcx.Row("RptId").ToString.Replace("'", "''") & "' and RptLevelID = '" & dbcx.Row("RptLevelId").ToString.Replace("'", "''") & "'"
                goCn.OpenRecordsetEditable(dsReload, strSQLCmd, mCn, "RptLevel")
                ' Two slots, index 0 and 1, matching the two key columns.
                Dim keyFields(1) As Object
                keyFields(0) = dbcx.Row("RptId")
                keyFields(1) = dbcx.Row("RptLevelId")
                ' Find needs a primary key on the reloaded table over these columns, in this
                ' order; it returns Nothing when no row matches.
                dr = dsReload.Tables(dbcx.Row.Table.TableName).Rows.Find(keyFields)
            Case "RptColumn"
                strSQLCmd = "Select * from " & dbcx.Row.Table.TableName & " Where RptID = '" & dbcx.Row("RptId").ToString.Replace("'", "''") & "' and RptLevelID = '" & dbcx.Row("RptLevelId").ToString.Replace("'", "''") & "' and RptColId = " & dbcx.Row("RptColId")
                goCn.OpenRecordsetEditable(dsReload, strSQLCmd, mCn, "RptColumn")
                Dim keyFields(2) As Object
                keyFields(0) = dbcx.Row("RptId")
                keyFields(1) = dbcx.Row("RptLevelId")
                keyFields(2) = dbcx.Row("RptColId")
                Dim filterstring As String
                filterstring = "RptId = '" & keyFields(0) & "' and  RptLevelId  = '" & keyFields(1) & "' and RptColId = " & keyFields(2)
                ' For Each with an immediate Exit For takes the first match. When Select returns
                ' an empty array, dr keeps its earlier Nothing.
                For Each dr In dsReload.Tables(dbcx.Row.Table.TableName).Select(filterstring, "") : Exit For : Next
            Case "RptBand"
                strSQLCmd = "Select * from " & dbcx.Row.Table.TableName & " Where RptID = '" & dbcx.Row("RptId").ToString.Replace("'", "''") & "' and RptLevelID = '" & dbcx.Row("RptLevelId").ToString.Replace("'", "''") & "' and RptBandId = " & dbcx.Row("RptBandId")
                goCn.OpenRecordsetEditable(dsReload, strSQLCmd, mCn, "RptBand")
                Dim keyFields(2) As Object
                keyFields(0) = dbcx.Row("RptId")
                keyFields(1) = dbcx.Row("RptLevelId")
                keyFields(2) = dbcx.Row("RptBandId")
                dr = dsReload.Tables(dbcx.Row.Table.TableName).Rows.Find(keyFields)
            Case "RptPara"
                ' Loads every parameter of the report, then picks the one with the matching
                ' ParaName in memory.
                strSQLCmd = "Select *from " & dbcx.Row.Table.TableName & " Where RptID = '" & dbcx.Row("RptId").ToString.Replace("'", "''") & "'"
                goCn.OpenRecordsetEditable(dsReload, strSQLCmd, mCn, "RptPara")
                Dim keyFields(2) As Object
                keyFields(0) = dbcx.Row("RptId")
                keyFields(1) = dbcx.Row("ParaName")
                Dim filterstring As String
                filterstring = "RptId = '" & keyFields(0) & "' and ParaName = '" & keyFields(1) & "'"
                For Each dr In dsReload.Tables(dbcx.Row.Table.TableName).Select(filterstring) : Exit For : Next
            Case "RptStyleConditions"
                ' Loads all style conditions of the report and filters by StyleID and RptColID in
                ' memory; those two keys are written unquoted in the filter.
                strSQLCmd = "Select *from " & dbcx.Row.Table.TableName & " Where RptID= '" & dbcx.Row("RptID").ToString.Replace("'", "''") & "'"
                goCn.OpenRecordsetEditable(dsReload, strSQLCmd, mCn, "RptStyleConditions")
                Dim keyFields(2) As Object
                keyFields(0) = dbcx.Row("RptID")
                keyFields(1) = dbcx.Row("StyleID")
                keyFields(2) = dbcx.Row("RptColID")
                Dim filterstring As String
                filterstring = "RptID = '" & keyFields(0) & "' and StyleID = " & keyFields(1) & " and RptColID = " & keyFields(2)
                For Each dr In dsReload.Tables(dbcx.Row.Table.TableName).Select(filterstring) : Exit For : Next
        End Select
        If dr Is Nothing Then
            ' The row is deleted again so its pending deletion stays in ds1 before returning, and
            ' processResponse is not called.
            If deletedHere Then dbcx.Row.Delete()
            Me.Cursor = Cursors.Default
            MessageBox.Show("The record no longer exists in the database.", dbcx.Message)
            Return
        End If
        ' Builds three tab-separated lines by column position, so the reloaded table must have the
        ' same column order as the table in ds1.
        For intIndex = 0 To dbcx.Row.ItemArray.Length - 1
            mStr_oi &= dbcx.Row(intIndex, DataRowVersion.Original) & vbTab
            mStr_ci &= dr(intIndex, DataRowVersion.Current) & vbTab
            mStr_oc &= dbcx.Row(intIndex, DataRowVersion.Current) & vbTab
        Next
        ' Puts a row restored above back into the Deleted state once its values have been read.
        If deletedHere Then dbcx.Row.Delete()
        strMessageText = mStr_oi & vbCrLf
        strMessageText &= mStr_ci & vbCrLf
        strMessageText &= mStr_oc & vbCrLf
        strMessageText &= strResponseText

        Me.Cursor = Cursors.Default
        ' Yes, No and Cancel are passed on unchanged; closing the box counts as Cancel.
        response = MessageBox.Show(strMessageText, dbcx.Message, MessageBoxButtons.YesNoCancel)
        processResponse(response, dsReload, dbcx.Row)
    End Sub

    ''' <summary>
    ''' Merge matches rows between the two DataSets by primary key. Yes merges with preserveChanges
    ''' True: ds1 keeps the proposed values and takes the database values as originals, so the next
    ''' DSUpdate's check matches the stored row and the change overwrites it. No merges without
    ''' preserving changes, so the database values replace the local edit.
    ''' </summary>
    Private Sub processResponse(ByVal response As DialogResult, ByVal dsdb As DataSet, ByVal row As DataRow)
        Select Case response
            Case DialogResult.Yes
                ds1.Merge(dsdb, True)
                ' Sends the whole table again; the returned count is not used here.
                goCn.DSUpdate(ds1, mCn, "Select * from " & row.Table.TableName, row.Table.TableName)
            Case DialogResult.No
                ds1.Merge(dsdb)
            Case DialogResult.Cancel
                ' Puts the row back to its original values and state, dropping the edit without
                ' touching the database.
                row.RejectChanges()
        End Select
    End Sub

    Private Sub btnSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSave.ItemClick
        SaveDetails()
        ' Rows that could not be saved keep their edits; the reload below would replace them.
        If ds1.HasChanges() Then Exit Sub
        ' SaveDetails may have closed mCn, so the connection is set up again before reloading.
        goCn.SetConnectionProperties(mCn, goSvr.DataPath, CType(gSvr, clsServer.svrServerName), "Admin", KeyPass, Nothing, Nothing)
        Dim tempq As String
        ' The domain ID is appended as a number, without quotes.
        tempq = "Select *From RptComments WHERE DomainID = " & u_dDomainId
        If ds1.Tables.Contains("RptComments") Then
            ' Clears the table so the reload starts empty instead of adding to rows already there.
            ds1.Tables("RptComments").Clear()
        End If
        goCn.OpenRecordsetEditable(ds1, tempq, mCn, "RptComments")
        tempq = "Select *From RptMIS_Summary WHERE DomainID = " & u_dDomainId
        If ds1.Tables.Contains("RptMIS_Summary") Then
            ds1.Tables("RptMIS_Summary").Clear()
        End If
        goCn.OpenRecordsetEditable(ds1, tempq, mCn, "RptMIS_Summary")
        CloseConnection(mCn)
    End Sub

    ''' <summary>
    ''' Applies the level edits first so CurrentDataRow holds the current report and level. The
    ''' query editor receives ds1 itself. The card caption combo is refilled after the modal dialog
    ''' closes so it reflects ds1 as the dialog left it.
    ''' </summary>
    Private Sub btnGenCols_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenCols.Click
        Dim Query As New frmQueryEdit
        btnLevelApply_Click(sender, e)
        Query.QEqueryID = cboQueryID.SelectedValue
        Query.QEDomainID = cboDomainID.SelectedValue
        Query.QERptID = CurrentDataRow("RptID")
        Query.QELevelID = CurrentDataRow("RptLevelID")
        Query.dsQuery = ds1
        Query.ShowDialog()
        FillCardCaptionCombo()

    End Sub

    ''' <summary>
    ''' Builds a new checklist each time the popup opens. For txtParentKeys it lists the field names
    ''' of the parent level typed in txtParentLevelID; for any other sender it lists the fields of
    ''' the current level. Items named in the comma-separated EditValue are then checked: "A,B"
    ''' checks A and B. Entries are compared exactly, so a space after a comma leaves that item
    ''' unchecked.
    ''' </summary>
    Private Sub txtParentKeys_QueryPopUp(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtParentKeys.QueryPopUp
        Dim edit As DevExpress.XtraEditors.BaseEdit
        Dim pcc As DevExpress.XtraEditors.PopupContainerControl
        Dim rowColumn As System.Data.DataRow
        Dim rowsColumn() As DataRow
        Dim filterstring As String
        Dim rowsEachColumn() As DataRow
        Dim EachColumn As DataRow
        Dim chkItem As CheckedListBoxItem
        Dim arrSubItem_Code As String()
        ' chklbox is a form field, so the list built here can still be reached after this handler
        ' returns.
        chklbox = New CheckedListBoxControl()
        chklbox.Items.Clear()
        If CType(sender, System.Windows.Forms.Control).Name = "txtParentKeys" Then
            If txtParentLevelID.Text.Length > 0 Then
                ' The current report ID and the typed parent level ID go into the filter as quoted
                ' strings.
                rowsColumn = ds1.Tables("RptColumn").Select("RptId = '" & CurrentDataRow("RptId") & "' and RptLevelID = '" & txtParentLevelID.Text & "'", "")
                For Each rowColumn In rowsColumn
                    chklbox.Items.Add(New CheckedListBoxItem(rowColumn("FieldName")))
                Next
            Else
                MessageBox.Show("Please Enter ParentLevel ID", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Else
            filterstring = "RptId = '" & TCN(CurrentDataRow("RptId"), False) & "' and RptLevelID = '" & TCN(CurrentDataRow("RptLevelId"), False) & "'"
            rowsEachColumn = ds1.Tables("RptColumn").Select(filterstring)
            If rowsEachColumn.Length > 0 Then
                For Each EachColumn In rowsEachColumn
                    chklbox.Items.Add(New CheckedListBoxItem(EachColumn("FieldName")))
                Next
            Else
                MessageBox.Show("Column Details Not Found", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If
        chklbox.Dock = DockStyle.Fill
        pcc = New PopupContainerControl()
        pcc.Controls.Add(chklbox)
        ' Attaches the new container to the editor that raised the event, replacing the popup
        ' built on an earlier opening.
        CType(sender, PopupContainerEdit).Properties.PopupControl = pcc
        edit = CType(sender, BaseEdit)
        If CType(sender, System.Windows.Forms.Control).Text.ToString.Length > 0 Then
            arrSubItem_Code = CStr(edit.EditValue).Split(New Char() {","c})
            For Each chkItem In chklbox.Items
                chkItem.CheckState = IIf(Array.IndexOf(arrSubItem_Code, CStr(chkItem.Value)) > -1, CheckState.Checked, CheckState.Unchecked)
            Next
        End If
        ' Selects the first entry so the list opens with an item highlighted.
        chklbox.SelectedIndex = 0
    End Sub


End Class
