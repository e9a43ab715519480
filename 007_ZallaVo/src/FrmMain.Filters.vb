' Toolbar and editor handlers on the main form that change filtering on the current grid. The
' remove and show-all handlers work on either a card view or a grid view and cast to whichever
' type the view reports. Removing filters acts on the column whose field name the search dialog
' stored in Constant.ColName.
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports System.Windows.Forms
Imports common
Imports System
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    Private Sub btnremovefilter_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

        clearFilters()
        ' The check compares the full type name as a string, so any view that is not exactly a
        ' CardView is cast to GridView.
        If CurrentView.GetType().ToString = "DevExpress.XtraGrid.Views.Card.CardView" Then
            ' This runs after clearFilters, so the column filter is cleared on top of whatever
            ' that routine resets; ColumnByFieldName relies on Constant.ColName naming a column in
            ' this view.
            DirectCast(CurrentView, DevExpress.XtraGrid.Views.Card.CardView).Columns.ColumnByFieldName(Constant.ColName).ClearFilter()
        Else
            DirectCast(CurrentView, DevExpress.XtraGrid.Views.Grid.GridView).Columns.ColumnByFieldName(Constant.ColName).ClearFilter()

        End If
    End Sub

    Private Sub btnShowAll_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnShowAll.ItemClick
        If CurrentView.GetType().ToString = "DevExpress.XtraGrid.Views.Card.CardView" Then
            ' Turning off ActiveFilterEnabled shows every row but leaves the filter criteria
            ' defined.
            DirectCast(CurrentView, DevExpress.XtraGrid.Views.Card.CardView).ActiveFilterEnabled = False
        Else
            DirectCast(CurrentView, DevExpress.XtraGrid.Views.Grid.GridView).ActiveFilterEnabled = False


        End If
    End Sub

    Private Sub btnClose1_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnClose1.ItemClick
        Me.Close()
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click

    End Sub

    Private Sub cboLevelFormulaColumn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLevelFormulaColumn.SelectedIndexChanged
        ' While levelSelectflag is set, the column choice must match tboLevelNames.
        If levelSelectflag = True And cboLevelFormulaColumn.EditValue <> tboLevelNames.EditValue Then
            MsgBox("First select All Levels")
            ' Putting the old value back makes the two values equal, so if this change raises the
            ' event again, the check passes.
            cboLevelFormulaColumn.EditValue = tboLevelNames.EditValue
        Else

        End If
    End Sub
End Class
