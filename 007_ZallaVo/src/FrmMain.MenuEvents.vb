Option Strict Off
Option Explicit On

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " Menu and form events "

    ' Releases the system connection and the level connections.
    Private Sub FrmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Dim mCnt As Integer
        If Not contmp Is Nothing Then
            ' The loop bound is inclusive, so contmp needs ConCnt + 1 entries, from contmp(0) to
            ' contmp(ConCnt). The Nothing check guards only the array, not its elements.
            For mCnt = 0 To ConCnt
                MyMain.CloseConnection(contmp(mCnt))
            Next
        End If
        MyMain.CloseConnection(mCn)
        MyMain.CloseConnection(TmpCon)
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' One handler serves every toolbar button. The button's Tag tells them apart, and Pushed
        ' gives a toggle button's state after the click.
        GridProperties(e.Button.Tag, e.Button.Pushed)
    End Sub

    ' Opens the same report in Cube; [instance=true] hides Cube's way back.
    Private Sub btnToggleToCube_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnToggleToCube.ItemClick
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Shell starts Cube.exe from the application folder and returns without waiting for it.
        ' The report and user are passed as bracketed arguments built from goSvr values.
        Shell(IO.Path.Combine(Application.StartupPath, "Cube.exe") & " [BackEnd=9][Path=" & goSvr.dboSystem & "][ExSvrName=" & goSvr.ExSvrName & "][RptId=" & goSvr.RptId & "][UserName=" & goSvr.UserName & "][DomainId=" & goSvr.DomainID & "][instance=true]", AppWinStyle.MinimizedFocus)
    End Sub

    Private Sub mnuexportrows_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuexportrows.Click
        MultiSelectRows()
    End Sub

    Private Sub mnurptexport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptexport.ItemClick
        ExportReport()
    End Sub

    Private Sub mnurptimport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptimport.ItemClick
        ImportReport()
    End Sub

    ' Asks for a search text and column, then filters the current view by it.
    Private Sub mnusearch_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnusearch.ItemClick
        Dim i As Integer
        Dim frm As New FrmSearch
        ' FieldName is listed for every column of CurrentView, whether or not the column is
        ' visible.
        For i = 0 To CurrentView.Columns.Count - 1
            frm.cbocolumnname.Items.Add(CurrentView.Columns(i).FieldName)
        Next
        ' Index 0 is selected only when the list has items, since a view with no columns has
        ' nothing to select.
        If frm.cbocolumnname.Items.Count > 0 Then frm.cbocolumnname.SelectedIndex = 0
        ' Both OK and Yes count as confirming the search. Any other result leaves the view
        ' unfiltered.
        If frm.ShowDialog(Me) = DialogResult.OK Or frm.DialogResult = DialogResult.Yes Then
            Search(True)
        End If
    End Sub

    ' Stores the columns' widths, order, visibility, grouping and summaries for the report.
    Private Sub tbrsavelayout_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbrsavelayout.ItemClick
        SaveLayout()
        ' SaveLayoutToDb writes the widths, order, grouping and summaries into the current
        ' report's column rows that already exist. It runs after SaveLayout.
        SaveLayoutToDb()
    End Sub

#End Region

End Class
