' Style conditions of one report column (frmReports.btnSetConditions): lists, adds, edits and
' deletes the RptStyleConditions rows of dsStyle for the column stcRptColID of level
' stcRptLevelID, report stcRptID, domain stcDomainID. OK keeps the edits in dsStyle (saved with
' the report); Cancel undoes them.
Public Class frmStyleConditions
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The caller sets dsStyle and the four key strings before the form loads, because Load builds
    ''' its filter from them.
    ''' </summary>
    Public dsStyle As DataSet
    Public stcRptID, stcRptColID, stcDomainID, stcRptLevelID As String
    ''' <summary>
    ''' This view's RowFilter is reused by Add, to number new rows, and by Cancel, to find rows to
    ''' undo, so both touch only the conditions of this one column.
    ''' </summary>
    Private dvCond As DataView
    Friend WithEvents grdConditions As New DataGridView With {.Location = New Point(8, 8), .Size = New Size(620, 220), .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right, .AllowUserToAddRows = False}
    Friend WithEvents btnAdd As New Button With {.Text = "Add", .Location = New Point(8, 238), .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left}
    Friend WithEvents btnDelete As New Button With {.Text = "Delete", .Location = New Point(89, 238), .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left}
    Friend WithEvents btnOk As New Button With {.Text = "OK", .Location = New Point(472, 238), .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .Location = New Point(553, 238), .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right}

    Public Sub New()
        Me.Text = "Style Conditions"
        Me.ClientSize = New Size(636, 270)
        Me.Controls.AddRange(New Control() {grdConditions, btnAdd, btnDelete, btnOk, btnCancel})
        Me.CancelButton = btnCancel
    End Sub

    Private Sub frmStyleConditions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' RptId and RptLevelId are quoted in the filter while RptColId and DomainID are not, so
        ' the latter two must be numeric text. CurrentRows keeps deleted rows out of the grid, and
        ' sorting by StyleId lists conditions in numbering order.
        dvCond = New DataView(dsStyle.Tables("RptStyleConditions"), "RptId = '" & stcRptID & "' and RptColId = " & stcRptColID & " and DomainID = " & stcDomainID & " and RptLevelId = '" & stcRptLevelID & "'", "StyleId", DataViewRowState.CurrentRows)
        grdConditions.DataSource = dvCond
        ' The grid generates its columns from the view, so these key columns exist by name. They
        ' are hidden because every row shares the same values.
        For Each c As String In New String() {"RptId", "RptColId", "DomainID", "RptLevelId"}
            grdConditions.Columns(c).Visible = False
        Next
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim dr As DataRow = dsStyle.Tables("RptStyleConditions").NewRow
        dr("RptId") = stcRptID
        dr("RptColId") = stcRptColID
        dr("DomainID") = stcDomainID
        dr("RptLevelId") = stcRptLevelID
        ' StyleId restarts within each column: it is the maximum under this filter plus one. If
        ' this column holds StyleId 1 and 3, the new row gets 4 whatever other columns use.
        dr("StyleId") = CLng(TCN(dsStyle.Tables("RptStyleConditions").Compute("Max(StyleId)", dvCond.RowFilter), True)) + 1
        dr("IsCell") = True
        ' The row appears in the grid at once because its key fields match the view's filter.
        dsStyle.Tables("RptStyleConditions").Rows.Add(dr)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Delete only marks the row Deleted, so Cancel can still restore it with RejectChanges.
        If grdConditions.CurrentRow IsNot Nothing Then CType(grdConditions.CurrentRow.DataBoundItem, DataRowView).Row.Delete()
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Ending the cell edit and the binding edit first makes the last typed value reach the row
        ' before the dialog closes.
        grdConditions.EndEdit()
        Me.BindingContext(dvCond).EndCurrentEdit()
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        grdConditions.CancelEdit()
        ' RejectChanges reverts each row to its last accepted state. Added rows vanish, edits are
        ' undone and deleted rows return, and this also covers changes kept by an earlier OK that
        ' have not been accepted since.
        For Each dr As DataRow In dsStyle.Tables("RptStyleConditions").Select(dvCond.RowFilter, "", DataViewRowState.Added Or DataViewRowState.ModifiedCurrent Or DataViewRowState.Deleted)
            dr.RejectChanges()
        Next
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
